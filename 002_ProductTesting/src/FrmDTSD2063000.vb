' Declares the controls and fields of a Windows Forms window, with imports for serial ports,
' threading, sockets and interop. The controls sit on tab pages and in group boxes, where text
' boxes are paired with read and set buttons, next to list views, combo boxes, a data grid with
' four text columns and a timer. Beside the controls the class holds a server-started flag, UDP
' and TCP server objects, a start, end and current search address, two worker threads and a reset
' event tied to a queue. No logic runs here, so every field keeps its type's default until
' something assigns it.
Imports System.IO.Ports
Imports ProductTesting.Common
Imports System.Threading
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmDTSD2063000
    Inherits System.Windows.Forms.Form
#Region "变量定义"
    ''' <summary>
    ''' Container that can hold the form's non-visual components; it is Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Controls are declared WithEvents so that handler methods can attach through Handles clauses,
    ''' and assigning a new control to such a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents LblModType As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler may update controls
    ''' directly, unlike code that runs on ComPortThread or CollectThread.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BtnSetZLZX As System.Windows.Forms.Button
    Friend WithEvents TxtPWDZL As System.Windows.Forms.TextBox
    Friend WithEvents LblPWD As System.Windows.Forms.Label
    Friend WithEvents GPB As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetpb As System.Windows.Forms.Button
    Friend WithEvents BtnReadPB As System.Windows.Forms.Button
    Friend WithEvents TxtPB As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GXZ As System.Windows.Forms.GroupBox
    Friend WithEvents TxtXZ0 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtXZ1 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtXZ3 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtXZ2 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents BtnSetXZ As System.Windows.Forms.Button
    Friend WithEvents BtnReadXZ As System.Windows.Forms.Button
    Friend WithEvents BtnReadType As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtSetI0 As System.Windows.Forms.TextBox
    Friend WithEvents LabSetI0 As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents CmdFLSD As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents CmdSetFL As System.Windows.Forms.Button
    Friend WithEvents CmdReadFL As System.Windows.Forms.Button
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents TxtFLNum As System.Windows.Forms.TextBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents TxtSaveTimeNum As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CmdReadXB As System.Windows.Forms.Button
    Friend WithEvents LVXB2 As System.Windows.Forms.ListView
    Friend WithEvents LVXB1 As System.Windows.Forms.ListView
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents LVHis As System.Windows.Forms.ListView
    Friend WithEvents CmbHisType As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CmdReadHis As System.Windows.Forms.Button
    Friend WithEvents CmbHisNum As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LvHis_SJ As System.Windows.Forms.ListView
    Friend WithEvents CmdReadHisSJ As System.Windows.Forms.Button
    Friend WithEvents CmbHisNum_SJ As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TxtElecLost As System.Windows.Forms.TextBox
    Friend WithEvents ReadLostNum As System.Windows.Forms.Button
    ''' <summary>
    ''' These four DataGridViewTextBoxColumn fields use non-ASCII identifiers, which Visual Basic
    ''' allows, and renaming one means renaming every reference to it.
    ''' </summary>
    Friend WithEvents 名称 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 费率 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 时 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 分 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmdReadXB2 As System.Windows.Forms.Button
#End Region
    ''' <summary>
    ''' Starts as False, the Boolean default.
    ''' </summary>
    Private ServerStarted As Boolean
    Private UDP As UDPServer
    Private TCP As TCPServer
    Private SelectedID As String
    ''' <summary>
    ''' StartAddr, StopAddr and SearchAddr are all 0 until they are set.
    ''' </summary>
    Private StartAddr As Integer '起始地址
    Private StopAddr As Integer '结束地址
    Private SearchAddr As Integer '当前搜索地址
    ''' <summary>
    ''' Code on this thread must not touch controls directly, because Windows Forms controls belong
    ''' to the UI thread and need Invoke or BeginInvoke from other threads.
    ''' </summary>
    Private ComPortThread As Thread '读取串口数据的线程
    ''' <summary>
    ''' A ManualResetEvent stays signaled until Reset is called, so every waiting thread is
    ''' released, not just one, and the field is Nothing until the event is constructed.
    ''' </summary>
    Private ManualReset As Threading.ManualResetEvent   '信号量，用于通知队列有新值,取得数据方法中有用到；
    Private CollectThread As Thread '从队列中读取数据的线程
    Private SelLItem As ListViewItem  '所选择列表的一项
    ''' <summary>
    ''' Both fields are Nothing until assigned.
    ''' </summary>
    Private mShowMsgStr As ShowMsgStr
    Private mChangeText As ChangeText
#Region "事件、委托定义区"
#End Region

End Class
