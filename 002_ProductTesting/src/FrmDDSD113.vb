' Holds the designer half of a partial Windows Forms class, together with the form's shared state.
' The Dispose override releases the component container and then always hands off to the base
' form. The control fields are declared WithEvents so that event handlers can bind to them with
' Handles clauses. The plain fields carry state that the form's event code shares: server objects,
' device lists, search bounds, a data queue, a worker thread and a wait event. The constructor
' runs InitializeComponent before any other code touches the controls.
Option Explicit On

Imports System
Imports System.Threading
Imports System.Net.Sockets
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmDDSD113
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the base
        ' form still frees its window handle.
        Try
            ' The container is released only on an explicit Dispose call (disposing True), never
            ' from the finalizer path. The Nothing check covers forms where no container was ever
            ' created.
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
    ''' WithEvents binds any Handles clauses to whatever instance this field holds. Assigning a new
    ''' control to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents TxtMinute As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtHour As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtDay As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TxtMonth As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtYear As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnReadPara As System.Windows.Forms.Button
    Friend WithEvents CmbSetVerfy As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetVerfy As System.Windows.Forms.Label
    Friend WithEvents CmbSetBTL As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetBTL As System.Windows.Forms.Label
    Friend WithEvents TxtSetAddr As System.Windows.Forms.TextBox
    Friend WithEvents LblSetAddr As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TL3 As System.Windows.Forms.ToolStripStatusLabel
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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetPWD As System.Windows.Forms.Button
    Friend WithEvents TxtPWD As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnSet0 As System.Windows.Forms.Button
    Friend WithEvents BtnSet2 As System.Windows.Forms.Button
    Friend WithEvents BtnSet3 As System.Windows.Forms.Button
    Friend WithEvents BtnSet4 As System.Windows.Forms.Button
    Friend WithEvents BtnSet6 As System.Windows.Forms.Button
    Friend WithEvents BtnSet7 As System.Windows.Forms.Button
    Friend WithEvents BtnSet8 As System.Windows.Forms.Button
    Friend WithEvents BtnSet1 As System.Windows.Forms.Button
    Friend WithEvents BtnSet5 As System.Windows.Forms.Button
    Friend WithEvents TxtWeek As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BtnClear10 As System.Windows.Forms.Button
    Friend WithEvents BtnClear06 As System.Windows.Forms.Button
    Friend WithEvents BtnReadTime0 As System.Windows.Forms.Button
    Friend WithEvents BtnReadTime1 As System.Windows.Forms.Button
    Friend WithEvents BtnReadTime2 As System.Windows.Forms.Button
    Friend WithEvents BtnReadTime3 As System.Windows.Forms.Button
    Friend WithEvents BtnReadTime4 As System.Windows.Forms.Button
    Friend WithEvents BtnReadTime5 As System.Windows.Forms.Button
    Friend WithEvents BtnReadTime6 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnReadDND As System.Windows.Forms.Button
    Friend WithEvents TxtSetDND0 As System.Windows.Forms.TextBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDND2 As System.Windows.Forms.TextBox
    Friend WithEvents LblDN0 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDND1 As System.Windows.Forms.TextBox
    Friend WithEvents LblDN1 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents LblDN2 As System.Windows.Forms.Label

    ''' <summary>
    ''' The field initializer runs when the form is constructed, before the body of New, so Logic
    ''' exists before InitializeComponent runs.
    ''' </summary>
    Dim Logic As WorkLogicTest = New WorkLogicTest
    Dim isFirstRun As Boolean = True 'ADD 2012.8.2 从D11升级到D12版本之后，在D12中打开后，需要主动选择编号，再进行其他操作，问题严重，故在此处修改
    Dim mIsUpLoad As Boolean = True
    Dim ServerStarted As Boolean
    ''' <summary>
    ''' UDP and TCP are declared without New, so both stay Nothing until code assigns them. Any use
    ''' has to allow for the unassigned case.
    ''' </summary>
    Dim UDP As UDPServer
    Dim TCP As TCPServer

    Dim SelectedID As String
    ''' <summary>
    ''' The non-generic ArrayList stores items as Object, so readers must cast them. Both lists
    ''' start empty rather than Nothing.
    ''' </summary>
    Dim GPRSOnLineList As ArrayList = New ArrayList
    Dim GPRSOffLineList As ArrayList = New ArrayList
    ''' <summary>
    ''' Being a Double, the wait may be a fractional number of seconds.
    ''' </summary>
    Private mWaitValue As Double = 2 '默认为2秒，读取低压56一帧数据所需时间
    Private mSendLength As Long = 8


    Dim IsFindMod As Boolean = False
    ''' <summary>
    ''' These Integer bounds default to 0 until set, so a range read before assignment is 0 to 0.
    ''' </summary>
    Dim StartAddr As Integer
    Dim StopAddr As Integer
    Dim SearchAddr As Integer
    Dim IsStopSingleSearch As Boolean = False
    Dim LoopModNum As Integer = 0

    '实时数据
    Dim IsStopGather As Boolean = True
    ''' <summary>
    ''' The non-generic Queue is not synchronized. If one thread fills it while another drains it,
    ''' access must be locked or wrapped with Queue.Synchronized.
    ''' </summary>
    Dim RealDataQueue As Queue = New Queue
    Dim ComPortThread As Thread

    ''' <summary>
    ''' Nothing until created. Once Set, a ManualResetEvent stays signaled and releases every waiter
    ''' until Reset is called.
    ''' </summary>
    Dim ManualReset As ManualResetEvent
    Dim CollectThread As Thread
    Dim AcqInterval As Integer = 1


    Dim mShowMsgStr As ShowMsgStr
    Dim mChangeText As ChangeText

    ''' <summary>
    ''' 第一次点击不同Tab时，跳出问题
    ''' </summary>
    Dim IsFirstSelectTab As Boolean = True

    ''' <summary>
    ''' InitializeComponent must run before any code that reads or writes the WithEvents control
    ''' fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
