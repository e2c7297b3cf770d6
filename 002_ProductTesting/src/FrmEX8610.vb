' Declares the controls, timers and shared state of a Windows Forms window as one part of the
' partial class FrmEX8610. The control fields are Friend WithEvents, so any handler attached with
' a Handles clause follows whatever instance is later assigned to the field. The other fields hold
' the state those handlers share: Boolean flags, UDP and TCP server references, a search address
' range with a current position, two worker threads and a ManualResetEvent, and several further
' object fields. Apart from IsStopReadYaoXin, which starts True, every field begins at its type's
' default, so the servers, threads and wait handle are Nothing until assigned.
#Region " 引入命名空间 "
Imports System.IO.Ports
Imports System.Threading
Imports System.Web.Services.Protocols
Imports System.Web
Imports System.Web.SessionState
Imports System.Runtime.Serialization.Formatters.Binary
Imports Header0104
Imports ProductTesting.Win8610
Imports ProductTesting.ProductInfo
Imports Aspose.Cells
Imports ProductTesting.ComServer
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmEX8610
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for non-control components. Anything added to it can be disposed as one group
    ''' through this single reference.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents on these fields means Handles-clause handlers are detached from the old object
    ''' and attached to the new one whenever the field is reassigned. Replacing a control instance
    ''' therefore moves its handlers with it.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents LblModName As System.Windows.Forms.Label
    Friend WithEvents GSingle As System.Windows.Forms.GroupBox
    Friend WithEvents PModType As System.Windows.Forms.Panel
    Friend WithEvents LblModType As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents PUI As System.Windows.Forms.Panel
    Friend WithEvents TxtIbb As System.Windows.Forms.TextBox
    Friend WithEvents LblIbb As System.Windows.Forms.Label
    Friend WithEvents TxtI0 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtUbb As System.Windows.Forms.TextBox
    Friend WithEvents LblUbb As System.Windows.Forms.Label
    Friend WithEvents TxtU0 As System.Windows.Forms.TextBox
    Friend WithEvents LblI0 As System.Windows.Forms.Label
    Friend WithEvents PAddr As System.Windows.Forms.Panel
    Friend WithEvents TxtAddr As System.Windows.Forms.TextBox
    Friend WithEvents LblAddr As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Lblinf As System.Windows.Forms.Label
    Friend WithEvents BtnStopZNJC As System.Windows.Forms.Button
    Friend WithEvents BtnZNJC As System.Windows.Forms.Button
    Friend WithEvents GMax As System.Windows.Forms.GroupBox
    Friend WithEvents LVAddr As System.Windows.Forms.ListView
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LblSearchAddr As System.Windows.Forms.Label
    Friend WithEvents BtnStopSearch As System.Windows.Forms.Button
    Friend WithEvents BtnStartSearch As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtStopAddr As System.Windows.Forms.TextBox
    Friend WithEvents TxtStartAddr As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Despite the Btn prefix this is a LinkLabel. Besides Click it raises LinkClicked, so a
    ''' handler must use whichever of the two events the form actually wires.
    ''' </summary>
    Friend WithEvents BtnQuery As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnManual As System.Windows.Forms.Button
    Friend WithEvents GSave As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSet As System.Windows.Forms.Button
    Friend WithEvents TxtSaveSpan As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents RbtnMinute As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnHour As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ChkSave As System.Windows.Forms.CheckBox
    Friend WithEvents BtnStopGather As System.Windows.Forms.Button
    Friend WithEvents BtnStartGather As System.Windows.Forms.Button
    Friend WithEvents LblDCS As System.Windows.Forms.Label
    Friend WithEvents LVDCS As System.Windows.Forms.ListView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Gpara As System.Windows.Forms.GroupBox
    Friend WithEvents TxtBGLight As System.Windows.Forms.TextBox
    Friend WithEvents LblBG As System.Windows.Forms.Label
    Friend WithEvents TxtSetIbb As System.Windows.Forms.TextBox
    Friend WithEvents LblSetIB As System.Windows.Forms.Label
    Friend WithEvents TxtSetUbb As System.Windows.Forms.TextBox
    Friend WithEvents LblSetUbb As System.Windows.Forms.Label
    Friend WithEvents CmbSetVerfy As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetVerfy As System.Windows.Forms.Label
    Friend WithEvents CmbSetBTL As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetBTL As System.Windows.Forms.Label
    Friend WithEvents TxtSetAddr As System.Windows.Forms.TextBox
    Friend WithEvents LblSetAddr As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents GKG As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GKGOut As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' PictureBoxes come in On/Off pairs for the same index: outputs 0 and 1, inputs 0 to 3. Any
    ''' code that shows one image of a pair usually has to hide the other, or both states appear at
    ''' once.
    ''' </summary>
    Friend WithEvents POutOn0 As System.Windows.Forms.PictureBox
    Friend WithEvents POutOff1 As System.Windows.Forms.PictureBox
    Friend WithEvents POutOn1 As System.Windows.Forms.PictureBox
    Friend WithEvents POutOff0 As System.Windows.Forms.PictureBox
    Friend WithEvents GKGIN As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents PINOff3 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOff2 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOff1 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOn0 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOn3 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOn2 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOn1 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOff0 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents CheckXunHuan As System.Windows.Forms.CheckBox
    Friend WithEvents CmbDtAddr As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread and only while Enabled is True. Handlers
    ''' may touch controls directly, but a slow Tick handler blocks the window until it returns.
    ''' </summary>
    Friend WithEvents TimSearchData As System.Windows.Forms.Timer
    Friend WithEvents TimReadData As System.Windows.Forms.Timer
    Friend WithEvents CmbCommModel As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Interval is in milliseconds. A Tick that arrives while the previous handler still runs is
    ''' not queued a second time, because Windows Forms timer messages do not stack.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TxtPort As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ToolStripStatusLabel items are not controls and have no Invoke of their own. An update from
    ''' a worker thread has to be marshalled through the form or the strip that owns them.
    ''' </summary>
    Friend WithEvents TL3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TvwGPRS As System.Windows.Forms.TreeView
    Friend WithEvents ButnStop As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtPause As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButnStartServe As System.Windows.Forms.Button
    Friend WithEvents SkinEngine1 As Sunisoft.IrisSkin.SkinEngine
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TL1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TL2 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Like BtnQuery, this is a LinkLabel rather than a Button, so a click may be handled through
    ''' LinkClicked.
    ''' </summary>
    Friend WithEvents BtnPort As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Same UI-thread Tick behaviour as the other Forms timers. Its period comes from its Interval
    ''' in milliseconds.
    ''' </summary>
    Friend WithEvents TimerSave As System.Windows.Forms.Timer
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtServerIP As System.Windows.Forms.TextBox
    Friend WithEvents Pbbh As System.Windows.Forms.Panel
    Friend WithEvents LblVersion As System.Windows.Forms.Label
    Friend WithEvents LblBBH As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents LVXBU1 As System.Windows.Forms.ListView
    Friend WithEvents Lblxb2 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Lblxb1 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Lblxb0 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Lblxb5 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Lblxb4 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Lblxb3 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents LVMin As System.Windows.Forms.ListView
    ''' <summary>
    ''' The checkbox names carry a register label and a bit index: Reg30 bits 4 to 15 and Reg2F bits
    ''' 0 to 7 are all declared. Code that maps bits to boxes by name depends on this exact set.
    ''' </summary>
    Friend WithEvents Reg30Bit4 As System.Windows.Forms.CheckBox
    Friend WithEvents fraRelay10 As System.Windows.Forms.GroupBox
    Friend WithEvents Reg30Bit5 As System.Windows.Forms.CheckBox
    Friend WithEvents Reg30Bit6 As System.Windows.Forms.CheckBox
    Friend WithEvents Reg30Bit7 As System.Windows.Forms.CheckBox
    Friend WithEvents Reg30Bit8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox24 As System.Windows.Forms.CheckBox
    Friend WithEvents Reg2FBit0 As System.Windows.Forms.CheckBox
    Friend WithEvents fraRelay9 As System.Windows.Forms.GroupBox
    Friend WithEvents Reg30Bit9 As System.Windows.Forms.CheckBox
    Friend WithEvents Reg30Bit10 As System.Windows.Forms.CheckBox
    Friend WithEvents Reg30Bit11 As System.Windows.Forms.CheckBox
    Friend WithEvents Reg30Bit12 As System.Windows.Forms.CheckBox
    Friend WithEvents Reg30Bit13 As System.Windows.Forms.CheckBox
    Friend WithEvents Reg30Bit14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents Reg30Bit15 As System.Windows.Forms.CheckBox
    Friend WithEvents fraRelay8 As System.Windows.Forms.GroupBox
    Friend WithEvents Reg2FBit1 As System.Windows.Forms.CheckBox
    Friend WithEvents fraRelay7 As System.Windows.Forms.GroupBox
    Friend WithEvents Reg2FBit2 As System.Windows.Forms.CheckBox
    Friend WithEvents Reg2FBit3 As System.Windows.Forms.CheckBox
    Friend WithEvents Reg2FBit4 As System.Windows.Forms.CheckBox
    Friend WithEvents fraRelay6 As System.Windows.Forms.GroupBox
    Friend WithEvents Reg2FBit5 As System.Windows.Forms.CheckBox
    Friend WithEvents Reg2FBit6 As System.Windows.Forms.CheckBox
    Friend WithEvents Reg2FBit7 As System.Windows.Forms.CheckBox
    Friend WithEvents fraRelay4 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtFWtimer0 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents fraRelay3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtCFtimer0 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents fraRelay2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons that share a parent container exclude each other automatically. Their placement
    ''' among the fraRelay group boxes therefore decides which buttons act as one choice;
    ''' radRelevancy has three options (0 to 2) while radState and radRelay have two each.
    ''' </summary>
    Friend WithEvents radRelevancy0 As System.Windows.Forms.RadioButton
    Friend WithEvents radRelevancy1 As System.Windows.Forms.RadioButton
    Friend WithEvents fraRelay1 As System.Windows.Forms.GroupBox
    Friend WithEvents radState0 As System.Windows.Forms.RadioButton
    Friend WithEvents radState1 As System.Windows.Forms.RadioButton
    Friend WithEvents fraRelay0 As System.Windows.Forms.GroupBox
    Friend WithEvents radRelay1 As System.Windows.Forms.RadioButton
    Friend WithEvents radRelay0 As System.Windows.Forms.RadioButton
    Friend WithEvents radRelevancy2 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAnalog5 As System.Windows.Forms.Label
    Friend WithEvents txtAnalog5 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnalog4 As System.Windows.Forms.TextBox
    Friend WithEvents lblAnalog4 As System.Windows.Forms.Label
    Friend WithEvents txtAnalog3 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents lblAnalog3 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents lblAnalog2 As System.Windows.Forms.Label
    Friend WithEvents txtAnalog2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnalog1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAnalog1 As System.Windows.Forms.Label
    Friend WithEvents txtAnalog0 As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents lblAnalog0 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    ''' <summary>
    ''' Button declared after the analog text boxes 0 to 5. Each text box has a matching lblAnalog
    ''' label with the same index.
    ''' </summary>
    Friend WithEvents cmdAnalog As System.Windows.Forms.Button

#Region "变量定义"
    ''' <summary>
    ''' Boolean fields start False, so both flags are off until code sets them.
    ''' </summary>
    Dim ISzxPara As Boolean                         '定值参数
    Dim ISzxDl As Boolean                           '定值电量
    ''' <summary>
    ''' A Private event can be raised and handled only inside this class. Its handler signature is
    ''' fixed by the ReceiveDEventHandler delegate type. RaiseEvent with no handler attached does
    ''' nothing, so raising it before any handler is added loses that notification silently.
    ''' </summary>
    Private Event ReceiveD As ReceiveDEventHandler  '接收完帧后触发此事件
    ''' <summary>
    ''' Starts False. Code that creates or disposes UDP and TCP is expected to keep this flag in
    ''' step with whether they exist.
    ''' </summary>
    Dim ServerStarted As Boolean                    '服务是否启动
    ''' <summary>
    ''' Not declared WithEvents, so any events these server objects expose have to be wired with
    ''' AddHandler and removed with RemoveHandler. Both references are Nothing until assigned, so
    ''' calls on them must follow construction.
    ''' </summary>
    Private UDP As UDPServer                        '上位机服务器
    Private TCP As TCPServer
    ''' <summary>
    ''' Starts as Nothing rather than a text value, so comparisons or string calls on it before the
    ''' first assignment must allow for Nothing.
    ''' </summary>
    Dim SelectedID As String                        '当前连接设备ID
#End Region

#Region "模块设置变量"
#End Region

#Region "搜索模块"
    ''' <summary>
    ''' All three Integers start at 0. SearchAddr is the position that moves between StartAddr and
    ''' StopAddr, so the two bounds have to be set before it is used.
    ''' </summary>
    Dim StartAddr As Integer                                '搜索起始地址
    Dim StopAddr As Integer                                 '搜索停止地址
    Dim SearchAddr As Integer                               '当前搜索的地址
#End Region

#Region "数据采集"
    ''' <summary>
    ''' Code running on this thread must not touch form controls directly. Control access from here
    ''' has to go through Invoke or BeginInvoke on the UI thread.
    ''' </summary>
    Dim ComPortThread As Thread                             '串口数据处理线程
    ''' <summary>
    ''' Once Set, a ManualResetEvent stays signalled and releases every waiting thread until Reset
    ''' is called. A waiting thread therefore keeps running past WaitOne until something calls
    ''' Reset. The field is Nothing until an instance is created.
    ''' </summary>
    Dim ManualReset As ManualResetEvent                     '手动控制事件在分钟实时队列中发出信号
    ''' <summary>
    ''' Same cross-thread rule as ComPortThread. The Thread object, once started, cannot be
    ''' restarted, so a new collection run needs a new Thread instance.
    ''' </summary>
    Dim CollectThread As Thread                             '定时采取线程

#End Region
    ''' <summary>
    ''' Class-level Dim makes this and the fields below Private to the form. Each holds its type's
    ''' default until assigned.
    ''' </summary>
    Dim mShowMsgStr As ShowMsgStr

    ''' <summary>
    ''' The only field here with an explicit initializer. It starts True, so the stopped state holds
    ''' from the moment the form is constructed until code clears it.
    ''' </summary>
    Dim IsStopReadYaoXin As Boolean = True                  '是否停止定时读遥信开关量

    ''' <summary>
    ''' Private per-form reference, like the other m-prefixed fields. It keeps its default until
    ''' assigned.
    ''' </summary>
    Dim mChangeText As ChangeText

    Dim mChangeTab As ChangeTab

    ''' <summary>
    ''' Private to this form instance, so each open FrmEX8610 keeps its own value.
    ''' </summary>
    Dim mAddXB As AddXB

    Dim mAddmax2 As AddMAX2

    Dim mAddMAX4 As AddMAX4

    ''' <summary>
    ''' Last of the m-prefixed fields. Like the others, it is never set in these declarations, so
    ''' assignment must happen before its first use.
    ''' </summary>
    Dim mAddWarn As AddWarn

End Class
