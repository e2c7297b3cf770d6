' Declares the designer half of a Windows Forms window that combines a set of input controls and
' timers with the shared state for a UDP/TCP data-collection server. The control fields are
' assigned in InitializeComponent, which the constructor calls, and Dispose releases the
' designer's component container before the base form cleans up. The data-collection fields hold
' state that the rest of the class shares: the server objects, online and offline lists, an
' address search range, a queue for incoming data, and two worker threads coordinated through a
' ManualResetEvent. The Threading import supplies the Thread and ManualResetEvent types those
' fields use.
Imports System.Threading  ' 引用线程命名空间 

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmEX8015
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' base form's resources are still released.
        Try
            ' When disposing is False the call comes from finalization, and managed components are
            ' left alone; the Nothing check covers a container that was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents control field stays Nothing until InitializeComponent assigns it, so no code
    ''' may touch these controls before the constructor's call returns.
    ''' </summary>
    Friend WithEvents LblSetUbb As System.Windows.Forms.Label
    Friend WithEvents CmbSetVerfy As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetVerfy As System.Windows.Forms.Label
    Friend WithEvents CmbSetBTL As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetBTL As System.Windows.Forms.Label
    Friend WithEvents TxtSetAddr As System.Windows.Forms.TextBox
    Friend WithEvents LblSetAddr As System.Windows.Forms.Label
    Friend WithEvents TxtBGLight As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TL3 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' All five Timer fields are Windows Forms timers, which raise Tick on the UI thread, unlike
    ''' the worker threads declared below, so their handlers can update controls directly.
    ''' </summary>
    Friend WithEvents TimReadData As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CmbCommModel As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtPause As System.Windows.Forms.TextBox
    Friend WithEvents TimerSave As System.Windows.Forms.Timer
    Friend WithEvents TxtPort As System.Windows.Forms.TextBox
    Friend WithEvents SkinEngine1 As Sunisoft.IrisSkin.SkinEngine
    Friend WithEvents TL1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TL2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BtnPort As System.Windows.Forms.LinkLabel
    Friend WithEvents TvwGPRS As System.Windows.Forms.TreeView
    Friend WithEvents TimSearchData As System.Windows.Forms.Timer
    Friend WithEvents ButnStartServe As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ButnStop As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents TxtServerIP As System.Windows.Forms.TextBox
    Friend WithEvents CmbDtAddr As System.Windows.Forms.ComboBox
    Friend WithEvents CheckXunHuan As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents CmbReadLS As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnSetElec0 As System.Windows.Forms.Button
    Friend WithEvents CmbDNLS As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BtnReadDND As System.Windows.Forms.Button
    Friend WithEvents TxtSetDND0 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDND3 As System.Windows.Forms.TextBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDND2 As System.Windows.Forms.TextBox
    Friend WithEvents LblDN0 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDND1 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents LblDN1 As System.Windows.Forms.Label
    Friend WithEvents LblDN3 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents LblDN2 As System.Windows.Forms.Label
    Friend WithEvents BtnSetPWD As System.Windows.Forms.Button
    Friend WithEvents TxtPWD As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblDemandMeterTime As System.Windows.Forms.Label
    Friend WithEvents TxtSetDND5 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDND4 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents BtnSetElec3 As System.Windows.Forms.Button
    Friend WithEvents BtnSetElec2 As System.Windows.Forms.Button
    Friend WithEvents BtnSetElec1 As System.Windows.Forms.Button

    ''' <summary>
    ''' Created by a field initializer, so this object already exists when the constructor calls
    ''' InitializeComponent.
    ''' </summary>
    Private Logic As New WorkLogicTest()
    Private isFirstRun As Boolean = True
    Private mIsUpLoad As Boolean = True

    ''' <summary>
    ''' Handlers must match the ReceiveDEventHandler delegate signature; in Visual Basic, RaiseEvent
    ''' with no handlers attached does nothing.
    ''' </summary>
    Public Event ReceiveD As ReceiveDEventHandler    '收到数据,2014年6月24日

#Region "数据采集变量"

    ''' <summary>
    ''' ServerStarted starts False, and the UDP and TCP server fields stay Nothing here until
    ''' something assigns them.
    ''' </summary>
    Private ServerStarted As Boolean
    Private UDP As UDPServer
    Private TCP As TCPServer
    Private SelectedID As String
    Private GPRSOnLineList As New ArrayList
    Private GPRSOffLineList As New ArrayList
    ''' <summary>
    ''' Stored as a Double, so the wait can be set to a fractional value; it starts at 2.
    ''' </summary>
    Private mWaitValue As Double = 2                                ' 发送指令后，等待时间
    Private mSendLength As Long = 8                                 ' 发送命令长度
    Private IsFindMod As Boolean = False                            '是否搜到终端，2017年9月1日
    ''' <summary>
    ''' StartAddr, StopAddr and SearchAddr are all 0 until assigned, because they have no
    ''' initializer.
    ''' </summary>
    Private StartAddr As Integer                                    '起始地址，2017年9月1日
    Private StopAddr As Integer                                     '终止地址，2017年9月1日
    Private SearchAddr As Integer                                   '搜索地址，2017年9月1日
    Private IsStopSingleSearch As Boolean = False                   '是否停止单个地址搜索，2017年9月1日
    Private LoopModNum As Integer = 0                               '0:默认模式；1：2400波特率
    ''' <summary>
    ''' IsStopGather starts True, the stopped state, while IsStopSingleSearch above starts False.
    ''' </summary>
    Private IsStopGather As Boolean = True                          '是否停止数据采集，2017年9月7日
    ''' <summary>
    ''' A non-generic Queue stores items as Object, so readers must cast. A Queue is not thread-safe
    ''' by itself, which matters when the port thread, the collection thread and the UI all reach
    ''' it.
    ''' </summary>
    Private RealDataQueue As Queue = New Queue                      '实时数据队列，2017年9月8日
    Private ComPortThread As Thread                                 '串口线程，2017年9月8日
    ''' <summary>
    ''' ManualReset is only declared here. A ManualResetEvent stays signaled until Reset is called
    ''' and releases every waiting thread at once.
    ''' </summary>
    Private ManualReset As ManualResetEvent                         '线程等待信号，2017年9月8日
    Private CollectThread As Thread                                 '数据采集线程，2017年9月8日
    Private AcqInterval As Integer = 1                              '采集时间间隔，2017年9月8日
    ''' <summary>
    ''' Dim at class level declares a Private field. Both delegate fields stay Nothing until
    ''' assigned, and invoking one while it is Nothing throws NullReferenceException.
    ''' </summary>
    Dim mShowMsgStr As ShowMsgStr                                   '显示消息的委托，2017年9月9日
    Dim mChangeText As ChangeText                                   '显示消息的委托，2017年9月9日
    Private IsFirstSelectTab As Boolean = True                      '首次选择附加栏，2017年10月17日
#End Region '数据采集变量

    ''' <summary>
    ''' The field initializers above run before this body, so Logic and the lists exist before
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
