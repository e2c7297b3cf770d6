' Windows Forms form that holds the controls and working state for a communication tester over
' serial, TCP/UDP and GPRS links. The controls are declared WithEvents so that Handles clauses can
' bind to them. The plain fields hold shared state: the server objects, the online and offline
' device lists, the meter address scan range, the real-time data queue and the worker threads. The
' constructor builds the controls, and Dispose releases the component container before the base
' form cleans up.
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Threading
Imports ProductTesting.WorkLogicTest
Imports Sunisoft.IrisSkin
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm9033F
    Inherits System.Windows.Forms.Form

    '***********************************************************************************************
    '日期:   2016年03月14日
    '名称:   Frm_NULL.vb
    '描述:   仿由USR-IOT-DTU PRO 7710 IO 系列DTU
    '功能点：串口、网口、GPRS通信：485串口、网口、GPRS数据透传模式，收发485通信数据
    '2016年06月09日 起：（仿由 DLT645 多功能电能表故障模拟器）增加串口、网口、GPRS通信：
    '485串口、网口、GPRS数据透传模式，收发645通信数据，开始完成4个通信功能点：
    '查看或者设置通信参数、抄读数据、电能表设置、故障模拟（模拟故障、告警)
    '修改时间及描述:
    '***********************************************************************************************

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields are what let Handles clauses attach to these controls; assigning a new
    ''' control to a field moves its handlers to that control.
    ''' </summary>
    Friend WithEvents LblProtocol As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CmbSetVerfy As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetVerfy As System.Windows.Forms.Label
    Friend WithEvents CmbSetProtocol As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetProtocol As System.Windows.Forms.Label
    Friend WithEvents ChkGB As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GKG As System.Windows.Forms.GroupBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents GKGOut As System.Windows.Forms.GroupBox
    Friend WithEvents CmbTD As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents POutOn0 As System.Windows.Forms.PictureBox
    Friend WithEvents POutOff0 As System.Windows.Forms.PictureBox
    Friend WithEvents GKGIN As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents PINOff1 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOn0 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOn1 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOff0 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button

    Dim Logic As New WorkLogicTest '工作逻辑
    ''' <summary>
    ''' Starts True so that first-time setup can be told apart from later runs.
    ''' </summary>
    Dim isFirstRun As Boolean = True
    Dim mIsUpLoad As Boolean = True '是否需要升级
    '自定义事件
    Public Event ReceiveD As ReceiveDEventHandler
    ''' <summary>
    ''' Both events use delegate types declared outside this class, so every subscriber must match
    ''' those signatures.
    ''' </summary>
    Public Event ReceiveStr As ReceiveStrEventHandler
#Region "公共变量声明"
    '公共变量
    Dim ServerStarted As Boolean
    ''' <summary>
    ''' Neither server is created here, so both stay Nothing until assigned and any use before that
    ''' throws.
    ''' </summary>
    Dim UDP As UDPServer
    Dim TCP As TCPServer
    Dim SelectedID As String
    ''' <summary>
    ''' ArrayList is untyped, so items come back as Object and must be cast before use.
    ''' </summary>
    Dim GPRSOnLineList As New ArrayList
    Dim GPRSOffLineList As New ArrayList
    Dim mWaitValue As Double = 2
    Dim mSendLength As Long = 8
    Dim IsFindMod As Boolean = False '标识是否已找到表
#End Region

#Region "抄表相关声明"
    Dim StartAddr As Integer                     '起始地址
    Dim StopAddr As Integer                      '终止地址
    Dim SearchAddr As Integer                    '正在抄表地址
    Dim IsStopSingleSearch As Boolean = False    '是否停止搜索表
    Dim LoopModNum As Integer = 0                '循环抄表中的表数量
    Dim IsStopGather As Boolean = True           '是否停止采集
    ''' <summary>
    ''' This non-generic Queue is first-in first-out, so readings leave in the order they were
    ''' added.
    ''' </summary>
    Dim RealDataQueue As New Queue               '实时数抄读据队列

    '串口
    Dim ComPortThread As Thread
    ''' <summary>
    ''' Not created here, so it stays Nothing until assigned, and waiting on it before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim ManualReset As ManualResetEvent
    Dim CollectThread As Thread
    Dim AcqInterval As Integer = 1
    '连接代码：参考 K-40设置模块
    '. 1路RS485串口I/O ，串口参数：8位数据位，1位停止位，无校验
    'c. 4路开关量输入（支持NPN三极管/OC门开关信号 或者 无源触点开关信号== 信号上升沿或下降沿锁存(可配）；
    '2路继电器输出（3A/250VAC 常闭常开可配，可配延时）；
    'e. 通道初值可配； 2路0~20mA电流输入检测/ 2路0~5V电压输入检测
#End Region


#Region "委托 串口、网口、GPRS数据透传模式，接收数据and显示数据"
    '串口
    ' 委托，用来更新UI界面
    Private mShowMsgStr As ShowMsgStr
    '网口TCP接收客户端数据
    Private SelLItem As ListViewItem
    '委托，用来更新UI界面
    Private mShowMsgStrASC As ShowMsgStrASC
    '委托，用来更新UI界面
    Private mChangeText As ChangeText
    '首次选中tab页时，初始化UI
    Dim IsFirstSelectTab As Boolean = True
    '最近一次读到的四路电能(未经显示取整)，单路清零时写回其余通道
    Dim mDnArr As New ArrayList
#End Region

    ''' <summary>
    ''' Designer setup must run first so that every WithEvents control field is assigned before the
    ''' form is shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, when other managed objects
            ' may already be gone, so the container is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
