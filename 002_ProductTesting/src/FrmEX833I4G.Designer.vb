<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEX833I4G
    Inherits System.Windows.Forms.Form

    Private Logic As New WorkLogicTest()
    Private isFirstRun As Boolean = True
    Private mIsUpLoad As Boolean = True
    Public Event ReceiveD As ReceiveDEventHandler
    Private ServerStarted As Boolean
    Private UDP As UDPServer
    Private TCP As TCPServer
    Private SelectedID As String
    Private GPRSOnLineList As New ArrayList()
    Private GPRSOffLineList As New ArrayList()
    Private mWaitValue As Double = 2
    Private mSendLength As Long = 8
    Private IsFindMod As Boolean = False
    Private StartAddr As Integer
    Private StopAddr As Integer
    Private SearchAddr As Integer
    Private IsStopSingleSearch As Boolean = False
    Private LoopModNum As Integer = 0
    Private IsStopGather As Boolean = True
    Private RealDataQueue As New Queue()
    Private ComPortThread As System.Threading.Thread
    Private ManualReset As System.Threading.ManualResetEvent
    Private CollectThread As System.Threading.Thread
    Private AcqInterval As Integer = 1
    Private mShowMsgStr As ShowMsgStr
    Private mChangeText As ChangeText
    Private IsFirstSelectTab As Boolean = True
    Private mDealTab As DealTab

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Private WithEvents LblModName As System.Windows.Forms.Label
    Private WithEvents GSingle As System.Windows.Forms.GroupBox
    Private WithEvents PModType As System.Windows.Forms.Panel
    Private WithEvents LblModType As System.Windows.Forms.Label
    Private WithEvents Label35 As System.Windows.Forms.Label
    Private WithEvents PUI As System.Windows.Forms.Panel
    Private WithEvents TxtIbb As System.Windows.Forms.TextBox
    Friend WithEvents LblIbb As System.Windows.Forms.Label
    Private WithEvents TxtI0 As System.Windows.Forms.TextBox
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents TxtUbb As System.Windows.Forms.TextBox
    Private WithEvents LblUbb As System.Windows.Forms.Label
    Private WithEvents TxtU0 As System.Windows.Forms.TextBox
    Private WithEvents LblI0 As System.Windows.Forms.Label
    Private WithEvents PAddr As System.Windows.Forms.Panel
    Friend WithEvents TxtAddr As System.Windows.Forms.TextBox
    Private WithEvents LblAddr As System.Windows.Forms.Label
    Private WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents Label14 As System.Windows.Forms.Label
    Private WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents Lblinf As System.Windows.Forms.Label
    Private WithEvents BtnStopZNJC As System.Windows.Forms.Button
    Private WithEvents BtnZNJC As System.Windows.Forms.Button
    Private WithEvents GMax As System.Windows.Forms.GroupBox
    Private WithEvents LVAddr As System.Windows.Forms.ListView
    Private WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents LblSearchAddr As System.Windows.Forms.Label
    Private WithEvents BtnStopSearch As System.Windows.Forms.Button
    Private WithEvents BtnStartSearch As System.Windows.Forms.Button
    Private WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents TxtStopAddr As System.Windows.Forms.TextBox
    Private WithEvents TxtStartAddr As System.Windows.Forms.TextBox
    Private WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Private WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents BtnQuery As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnManual As System.Windows.Forms.Button
    Private WithEvents GSave As System.Windows.Forms.GroupBox
    Private WithEvents BtnSet As System.Windows.Forms.Button
    Private WithEvents TxtSaveSpan As System.Windows.Forms.TextBox
    Private WithEvents Label50 As System.Windows.Forms.Label
    Private WithEvents RbtnMinute As System.Windows.Forms.RadioButton
    Private WithEvents RbtnHour As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents ChkSave As System.Windows.Forms.CheckBox
    Private WithEvents BtnStopGather As System.Windows.Forms.Button
    Private WithEvents BtnStartGather As System.Windows.Forms.Button
    Private WithEvents LblDCS As System.Windows.Forms.Label
    Private WithEvents LVDCS As System.Windows.Forms.ListView
    Private WithEvents CheckXunHuan As System.Windows.Forms.CheckBox
    Private WithEvents CmbDtAddr As System.Windows.Forms.ComboBox
    Private WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents TimSearchData As System.Windows.Forms.Timer
    Private WithEvents TimReadData As System.Windows.Forms.Timer
    Private WithEvents CmbCommModel As System.Windows.Forms.ComboBox
    Private WithEvents Timer1 As System.Windows.Forms.Timer
    Private WithEvents TL3 As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents TxtPort As System.Windows.Forms.TextBox
    Private WithEvents TvwGPRS As System.Windows.Forms.TreeView
    Private WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Private WithEvents BtnPort As System.Windows.Forms.LinkLabel
    Private WithEvents ButnStop As System.Windows.Forms.Button
    Private WithEvents ButnStartServe As System.Windows.Forms.Button
    Private WithEvents Label51 As System.Windows.Forms.Label
    Private WithEvents Label52 As System.Windows.Forms.Label
    Private WithEvents TxtServerIP As System.Windows.Forms.TextBox
    Private WithEvents TL2 As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents SkinEngine1 As Sunisoft.IrisSkin.SkinEngine
    Private WithEvents TimerSave As System.Windows.Forms.Timer
    Private WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Private WithEvents TL1 As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Private WithEvents TxtPause As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Panel8 As System.Windows.Forms.Panel
    Private WithEvents BtnSetType As System.Windows.Forms.Button
    Private WithEvents BtnReadType As System.Windows.Forms.Button
    Private WithEvents CmbWorkType As System.Windows.Forms.ComboBox
    Private WithEvents Label75 As System.Windows.Forms.Label
    Private WithEvents CmbGNM As System.Windows.Forms.ComboBox
    Private WithEvents Label77 As System.Windows.Forms.Label
    Private WithEvents TabPage9 As System.Windows.Forms.TabPage
    Private WithEvents GDN As System.Windows.Forms.GroupBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents BtnClearDN As System.Windows.Forms.Button
    Private WithEvents TxtSetDND2 As System.Windows.Forms.TextBox
    Private WithEvents LblDN2 As System.Windows.Forms.Label
    Private WithEvents TxtSetDND1 As System.Windows.Forms.TextBox
    Private WithEvents LblDN1 As System.Windows.Forms.Label
    Private WithEvents BtnReadDND As System.Windows.Forms.Button
    Private WithEvents TxtSetDND0 As System.Windows.Forms.TextBox
    Private WithEvents LblDN0 As System.Windows.Forms.Label
    Private WithEvents BtnSetPWD As System.Windows.Forms.Button
    Private WithEvents TxtPWD As System.Windows.Forms.TextBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Gpara As System.Windows.Forms.GroupBox
    Private WithEvents GI As System.Windows.Forms.GroupBox
    Private WithEvents Panel3 As System.Windows.Forms.Panel
    Private WithEvents RC1 As System.Windows.Forms.RadioButton
    Private WithEvents RC0 As System.Windows.Forms.RadioButton
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents RB1 As System.Windows.Forms.RadioButton
    Private WithEvents RB0 As System.Windows.Forms.RadioButton
    Private WithEvents Panel4 As System.Windows.Forms.Panel
    Private WithEvents RA1 As System.Windows.Forms.RadioButton
    Private WithEvents RA0 As System.Windows.Forms.RadioButton
    Private WithEvents BtnSetPara As System.Windows.Forms.Button
    Private WithEvents BtnReadPara As System.Windows.Forms.Button
    Private WithEvents TxtBGLight As System.Windows.Forms.TextBox
    Private WithEvents LblBG As System.Windows.Forms.Label
    Private WithEvents TxtUpdateTime As System.Windows.Forms.TextBox
    Private WithEvents LblSetMC As System.Windows.Forms.Label
    Private WithEvents TxtSetIbb As System.Windows.Forms.TextBox
    Private WithEvents LblSetIB As System.Windows.Forms.Label
    Private WithEvents TxtSetUbb As System.Windows.Forms.TextBox
    Private WithEvents LblSetUbb As System.Windows.Forms.Label
    Private WithEvents CmbSetVerfy As System.Windows.Forms.ComboBox
    Private WithEvents LblSetVerfy As System.Windows.Forms.Label
    Private WithEvents CmbSetBTL As System.Windows.Forms.ComboBox
    Private WithEvents LblSetBTL As System.Windows.Forms.Label
    Private WithEvents TxtSetAddr As System.Windows.Forms.TextBox
    Private WithEvents LblSetAddr As System.Windows.Forms.Label
    Private WithEvents GBJ As System.Windows.Forms.GroupBox
    Private WithEvents Panel5 As System.Windows.Forms.Panel
    Private WithEvents Label33 As System.Windows.Forms.Label
    Private WithEvents BtnReadIWarn As System.Windows.Forms.Button
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents P5 As System.Windows.Forms.Panel
    Private WithEvents P4 As System.Windows.Forms.Panel
    Private WithEvents P3 As System.Windows.Forms.Panel
    Private WithEvents P2 As System.Windows.Forms.Panel
    Private WithEvents P1 As System.Windows.Forms.Panel
    Private WithEvents Label27 As System.Windows.Forms.Label
    Private WithEvents Label28 As System.Windows.Forms.Label
    Private WithEvents Label29 As System.Windows.Forms.Label
    Private WithEvents Label30 As System.Windows.Forms.Label
    Private WithEvents Label31 As System.Windows.Forms.Label
    Private WithEvents Label32 As System.Windows.Forms.Label
    Private WithEvents P0 As System.Windows.Forms.Panel
    Private WithEvents Panel6 As System.Windows.Forms.Panel
    Private WithEvents Label26 As System.Windows.Forms.Label
    Private WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Private WithEvents TxtI01 As System.Windows.Forms.TextBox
    Private WithEvents TxtUbb1 As System.Windows.Forms.TextBox
    Private WithEvents TxtIbb1 As System.Windows.Forms.TextBox
    Private WithEvents TxtU01 As System.Windows.Forms.TextBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents CmbReadBB As System.Windows.Forms.Button
End Class
