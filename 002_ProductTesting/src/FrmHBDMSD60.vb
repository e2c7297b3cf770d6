' Declares the controls and working state of a Windows Forms window: buttons, text boxes, labels,
' a ListView and link labels, plus fields for UDP and TCP server endpoints, online and offline
' terminal lists, a real-time data queue, worker threads and a reset event. The constructor builds
' the controls through InitializeComponent, and Dispose releases the component container before
' the base Form cleans up. Flags, counters and delays get fixed starting values where they are
' declared.
Imports System.Drawing
Imports System.Threading
Imports System
Imports System.Collections.Generic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmHBDMSD60
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every WithEvents control field below stays Nothing until InitializeComponent creates it, so
    ''' no code may touch the controls before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form's Dispose run even when disposing the container
        ' throws.
        Try
            ' Disposing is False on the finalizer path, where managed objects must not be touched;
            ' components can be Nothing when the window has no container-owned components.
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
    ''' WithEvents lets Handles clauses attach event handlers to each control, and rewires them when
    ''' a field is reassigned.
    ''' </summary>
    Friend WithEvents BtnSetUI208 As System.Windows.Forms.Button
    Friend WithEvents BtnReadUI208 As System.Windows.Forms.Button
    Friend WithEvents TxtSetI02 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtSetI01 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtSetI00 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtSetU0 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetPWD As System.Windows.Forms.Button
    Friend WithEvents TxtPWD As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LVElec As System.Windows.Forms.ListView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CmbClearElecLS As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents BtnReadType As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' 数据采集控制类
    ''' </summary>
    ''' <remarks></remarks>
    Private Logic As New WorkLogicTest

    '''是否第一次运行
    Dim isFirstRun As Boolean = True

    Private mIsUpLoad As Boolean = True

    ''' <summary>
    ''' As a Private event it can be raised and handled only inside this class.
    ''' </summary>
    Private Event ReceiveD As ReceiveDEventHandler

    Private ServerStarted As Boolean   '服务器开启状态  

    Private UDP As UDPServer              'UDP服务端口
    Private TCP As TCPServer              'TCP服务端口

    Private SelectedID As String            '当前选择的软件ID  
    ''' <summary>
    ''' An untyped ArrayList, so any object can be added and items must be cast when read back.
    ''' </summary>
    Private GPRSOnLineList As New ArrayList       '在线GPRS终端
    Private GPRSOffLineList As New ArrayList      '离线列表
    ''' <summary>
    ''' A Double, so fractional delays such as 0.5 can be held; it starts at 2.
    ''' </summary>
    Private mWaitValue As Double = 2      '延时时间

#Region "参数"


#Region "实时采集"

    Dim IsFindMod As Boolean = False

    ''' <summary>
    ''' Start and stop bound the address range for a single search; SearchAddr holds the address
    ''' currently being tried.
    ''' </summary>
    Private StartAddr As Integer  '单个寻表起始地址
    Private StopAddr As Integer  '单个寻表终止地址
    Private SearchAddr As Integer '单个寻表地址
    Dim IsStopSingleSearch As Boolean = False '停止按键按下

    ''' <summary>
    ''' Starts at 0 for every new instance of the form.
    ''' </summary>
    Private LoopModNum As Integer = 0

    ''用于实时采集  每次点击停止采集 按钮时才停止采集

    Dim IsStopGather As Boolean = True
    ''' <summary>
    ''' 实时数据集合 数据是哪个控制器传来的 
    ''' </summary>
    ''' <remarks></remarks>
    Dim RealDataQueue As Queue = New Queue()

    ''' <summary>
    ''' 实时数据采集线程
    ''' </summary>
    ''' <remarks></remarks>
    ''' 
    Dim ComPortThread As Thread

    ''' <summary>
    ''' 数据保存线程
    ''' </summary>
    ''' <remarks></remarks>
    Dim ManualReset As ManualResetEvent

    ''' <summary>
    ''' 实时数据采集线程
    ''' </summary>
    ''' <remarks></remarks>
    Dim CollectThread As Thread

    ''' <summary>
    ''' 采集间隔
    ''' </summary>
    ''' <remarks></remarks>
    Dim AcqInterval As Integer = 1
    ''' <summary>
    ''' Holds Nothing until a ListView item is assigned to it.
    ''' </summary>
    Dim SelLItem As ListViewItem


    ''' <summary>
    ''' 显示信息委托
    ''' </summary>
    ''' <remarks></remarks>
    Private mShowMsgStr As ShowMsgStr
    ''' <summary>
    ''' A delegate field that is Nothing until assigned, so invoking it before that throws a
    ''' NullReferenceException.
    ''' </summary>
    Private mChangeText As ChangeText
    ''' <summary>
    ''' 数据保存是否为第一次选择
    ''' </summary>
    ''' <remarks></remarks>
    Dim IsFirstSelectTab As Boolean = True


#End Region

#End Region

End Class
