' Declares the controls and the per-instance state of a Windows Forms form: buttons, text boxes,
' combo boxes, check boxes, three data grids, a list view, four timers, status-strip labels, and
' fields for a UDP server, a TCP server, two worker threads, a reset event, a data table and four
' delegate instances. Every control is declared WithEvents, so handler methods elsewhere in the
' partial class can bind to its events with Handles clauses. The fields use Dim or Private, so
' only this class can reach them.
Imports System.Threading
Imports System.Net.Sockets
Imports System.Net.Dns
Imports System.IO.Ports
Imports System.ComponentModel.Container
Imports System.Threading.ThreadPool
''' <summary>
''' 48modbus
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmM48A
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on a field makes VB detach handlers from the old control and attach them to the
    ''' new one whenever the field is reassigned, so handlers survive when the control is replaced.
    ''' </summary>
    Friend WithEvents ButnStop As System.Windows.Forms.Button
    Friend WithEvents ButnStartServe As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents TxtServerIP As System.Windows.Forms.TextBox
    Friend WithEvents CmbDtAddr As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtPause As System.Windows.Forms.TextBox
    ''' <summary>
    ''' System.Windows.Forms.Timer raises Tick on the UI thread, so a Tick handler for this timer
    ''' can touch controls directly without marshalling.
    ''' </summary>
    Friend WithEvents TimerSave As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like TimerSave, this timer ticks on the UI thread, so a slow Tick handler here blocks
    ''' painting and input until it returns.
    ''' </summary>
    Friend WithEvents TimReadData As System.Windows.Forms.Timer
    ''' <summary>
    ''' TL1, TL2 and TL3 are separate ToolStripStatusLabel fields, so each can be given its own text
    ''' independently.
    ''' </summary>
    Friend WithEvents TL1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TL2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TL3 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Timer1 and TimSearchData are two more UI-thread timers, making four timers declared on this
    ''' form in all.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TimSearchData As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CmbParaType As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' TxtOutI, ChkAllI, BtnSetI, BtnReadI and DataGridView1 are declared in sequence, as are the
    ''' TxtOutU, ChkAllU, Button3, Button4, DataGridView3 set and the TxtOutBB, ChkAllBB, Button1,
    ''' Button2, DataGridView2 set; each set has the same five control types.
    ''' </summary>
    Friend WithEvents TxtOutI As System.Windows.Forms.TextBox
    Friend WithEvents ChkAllI As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSetI As System.Windows.Forms.Button
    Friend WithEvents BtnReadI As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtOutU As System.Windows.Forms.TextBox
    Friend WithEvents ChkAllU As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents TxtOutBB As System.Windows.Forms.TextBox
    Friend WithEvents ChkAllBB As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetCBB As System.Windows.Forms.Button
    Friend WithEvents BtnReadCBB As System.Windows.Forms.Button
    ''' <summary>
    ''' ChkZX0 through ChkZX3 are four separate check box fields numbered 0 to 3, not a control
    ''' array.
    ''' </summary>
    Friend WithEvents ChkZX0 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkZX1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkZX2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkZX3 As System.Windows.Forms.CheckBox
    Friend WithEvents Gpara As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetPara As System.Windows.Forms.Button
    Friend WithEvents BtnReadPara As System.Windows.Forms.Button
    ''' <summary>
    ''' The combo boxes ending in 1 and 0 are declared as separate fields, so code reading one does
    ''' not see the other's selection.
    ''' </summary>
    Friend WithEvents CmbSetVerfy1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CmbSetBTL1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CmbSetVerfy0 As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetVerfy As System.Windows.Forms.Label
    Friend WithEvents CmbSetBTL0 As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetBTL As System.Windows.Forms.Label
    Friend WithEvents TxtSetAddr As System.Windows.Forms.TextBox
    Friend WithEvents LblSetAddr As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' TxtPB0 to TxtPB27 give 28 text boxes, while the numbered set buttons run only from CmdSetPB1
    ''' to CmdSetPB26, alongside CmdSetZero_PB and CmdReadAllPB, so the numbers on buttons and boxes
    ''' do not match one to one.
    ''' </summary>
    Friend WithEvents TxtSetDND5 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDND4 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtPB27 As System.Windows.Forms.TextBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB26 As System.Windows.Forms.Button
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents TxtPB26 As System.Windows.Forms.TextBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB25 As System.Windows.Forms.Button
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents TxtPB25 As System.Windows.Forms.TextBox
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB24 As System.Windows.Forms.Button
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents TxtPB24 As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB23 As System.Windows.Forms.Button
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents TxtPB23 As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB22 As System.Windows.Forms.Button
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents TxtPB22 As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB21 As System.Windows.Forms.Button
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents TxtPB21 As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB20 As System.Windows.Forms.Button
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents TxtPB20 As System.Windows.Forms.TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB19 As System.Windows.Forms.Button
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents TxtPB19 As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB18 As System.Windows.Forms.Button
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents TxtPB18 As System.Windows.Forms.TextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB17 As System.Windows.Forms.Button
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents TxtPB17 As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB16 As System.Windows.Forms.Button
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents TxtPB16 As System.Windows.Forms.TextBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB15 As System.Windows.Forms.Button
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents TxtPB15 As System.Windows.Forms.TextBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB14 As System.Windows.Forms.Button
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents TxtPB14 As System.Windows.Forms.TextBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB13 As System.Windows.Forms.Button
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents TxtPB13 As System.Windows.Forms.TextBox
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB12 As System.Windows.Forms.Button
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents TxtPB12 As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB11 As System.Windows.Forms.Button
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents TxtPB11 As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB10 As System.Windows.Forms.Button
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents TxtPB10 As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB9 As System.Windows.Forms.Button
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents TxtPB9 As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB8 As System.Windows.Forms.Button
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents TxtPB8 As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB7 As System.Windows.Forms.Button
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents TxtPB7 As System.Windows.Forms.TextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB6 As System.Windows.Forms.Button
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents TxtPB6 As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB5 As System.Windows.Forms.Button
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents TxtPB5 As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB4 As System.Windows.Forms.Button
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents TxtPB4 As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB3 As System.Windows.Forms.Button
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents TxtPB3 As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB2 As System.Windows.Forms.Button
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents TxtPB2 As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB1 As System.Windows.Forms.Button
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents TxtPB1 As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents CmdSetZero_PB As System.Windows.Forms.Button
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents TxtPB0 As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents CmdReadAllPB As System.Windows.Forms.Button
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents CmdReadXL As System.Windows.Forms.Button
    ''' <summary>
    ''' LVXL is the only ListView on the form; CmdReadXL, declared just above it, is a separate
    ''' button field.
    ''' </summary>
    Friend WithEvents LVXL As System.Windows.Forms.ListView

    ''' <summary>
    ''' Raising this event calls each subscribed handler in the order it was added, on whatever
    ''' thread calls RaiseEvent; with no subscribers RaiseEvent does nothing.
    ''' </summary>
    Event ReceiveD As ReceiveDEventHandler
    ''' <summary>
    ''' A Boolean field starts as False, so the form begins in the not-started state until code sets
    ''' it.
    ''' </summary>
    Dim ServerStarted As Boolean
    ''' <summary>
    ''' UDP and TCP are both Nothing until assigned, so any member call on either one before
    ''' assignment throws NullReferenceException.
    ''' </summary>
    Dim UDP As UDPServer
    Dim TCP As TCPServer
    ''' <summary>
    ''' A String field starts as Nothing rather than an empty string, which matters for comparisons
    ''' that treat Nothing and an empty string differently, such as String.Equals or Is Nothing.
    ''' </summary>
    Dim SelectedID As String
    ''' <summary>
    ''' One Dim declares all three Integers, and each starts at 0 until set.
    ''' </summary>
    Dim StartAddr, StopAddr, SearchAddr As Integer
    ''' <summary>
    ''' A Thread object can be started only once, so running the port work again needs a new Thread
    ''' assigned here; the field is Nothing until then.
    ''' </summary>
    Private ComPortThread As Thread
    ''' <summary>
    ''' A ManualResetEvent stays signaled after Set and releases every waiting thread until Reset is
    ''' called; it holds an OS handle and implements IDisposable.
    ''' </summary>
    Private ManualReset As System.Threading.ManualResetEvent
    ''' <summary>
    ''' Same rule as ComPortThread: a finished or started thread cannot be restarted, and the field
    ''' holds Nothing until a thread is created.
    ''' </summary>
    Private CollectThread As Thread
    ''' <summary>
    ''' A DataTable supports concurrent reads only, so any writes made while other threads, such as
    ''' the two above, also use it have to be synchronized.
    ''' </summary>
    Private Dtable As DataTable
    ''' <summary>
    ''' These four fields hold delegate instances and are Nothing until assigned; invoking one while
    ''' it is Nothing throws NullReferenceException.
    ''' </summary>
    Dim mShowMsgStr As ShowMsgStr '主窗体TL1状态栏用于显示信息function
    Dim mShowOutData As ShowOutData '用于数据源采集完成后，在修调画面上显示数据
    Dim mShowXLData As ShowXLData
    Dim mChangeText As ChangeText
End Class
