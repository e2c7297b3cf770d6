' Declares the controls and private state of a Windows Forms test window, arranged on nested tab
' controls, with list views, text boxes, combo boxes, picture boxes, timers and a status strip.
' Beyond the controls, it holds the state that ties the form to devices: a started flag with UDP
' and TCP server objects, a search address range with a current address, two worker threads
' sharing a manual-reset event, and fields of the form's own handler types. Only declarations
' appear here, so nothing runs from this part of the class. The Imports make socket and
' serial-port types available to the rest of the partial class.
Imports System.Net.Sockets
Imports System.IO.Ports
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmEX8
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for components that are not controls; as a field with no initializer it is Nothing
    ''' until assigned, so any code that uses or disposes it must allow for Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Each control field is declared WithEvents, so any method with a Handles clause for it is
    ''' wired to whichever instance the field holds. Assigning a new control to one of these fields
    ''' moves those handlers off the old instance and onto the new one.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' A TabPage shows its child controls only while it is selected, but those children still exist
    ''' and can be read or updated while another page is showing.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Radio buttons with the same parent container exclude each other, so checking this one
    ''' unchecks any other radio button added to the same container, including RadioButton1 if they
    ''' share a parent.
    ''' </summary>
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents LblModName As System.Windows.Forms.Label
    Friend WithEvents GSingle As System.Windows.Forms.GroupBox
    Friend WithEvents PModType As System.Windows.Forms.Panel
    Friend WithEvents LblModType As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents PUI As System.Windows.Forms.Panel
    ''' <summary>
    ''' A TextBox Text is always a String, so any number read from these boxes must be parsed. An
    ''' empty box yields an empty string rather than zero, and parsing it with a plain conversion
    ''' throws.
    ''' </summary>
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
    ''' <summary>
    ''' ListView items belong to the UI thread; code on ComPortThread or CollectThread must marshal
    ''' through Invoke or BeginInvoke before adding to or clearing this list or the other list
    ''' views.
    ''' </summary>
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
    ''' <summary>
    ''' Nested inside TabPage2. Changing the selected page here does not change the outer
    ''' TabControl1 selection, and the reverse holds too, so showing a particular inner page may
    ''' need both selections set.
    ''' </summary>
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LblDN As System.Windows.Forms.Label
    Friend WithEvents LvDN As System.Windows.Forms.ListView
    ''' <summary>
    ''' A LinkLabel used as a button raises LinkClicked when its link area is clicked and also
    ''' raises Click, so a handler bound to only one of them may not fire for every click the user
    ''' makes.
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
    Friend WithEvents GI As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The parent container each radio button is added to decides which ones exclude each other,
    ''' not the order of these declarations. The RA, RB and RC pairs therefore exclude each other
    ''' only within whatever panel holds them.
    ''' </summary>
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents RC1 As System.Windows.Forms.RadioButton
    Friend WithEvents RC0 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RB1 As System.Windows.Forms.RadioButton
    Friend WithEvents RB0 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents RA1 As System.Windows.Forms.RadioButton
    Friend WithEvents RA0 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnSetPara As System.Windows.Forms.Button
    Friend WithEvents BtnReadPara As System.Windows.Forms.Button
    Friend WithEvents TxtBGLight As System.Windows.Forms.TextBox
    Friend WithEvents LblBG As System.Windows.Forms.Label
    Friend WithEvents TxtUpdateTime As System.Windows.Forms.TextBox
    Friend WithEvents LblSetMC As System.Windows.Forms.Label
    Friend WithEvents TxtSetIbb As System.Windows.Forms.TextBox
    Friend WithEvents LblSetIB As System.Windows.Forms.Label
    Friend WithEvents TxtSetUbb As System.Windows.Forms.TextBox
    Friend WithEvents LblSetUbb As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 while no item is chosen, so code that indexes a list with it, or reads
    ''' SelectedItem, must handle that case first.
    ''' </summary>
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
    ''' This and the other Windows Forms timers raise Tick on the UI thread, so their handlers can
    ''' update controls directly. Any blocking wait for a device reply inside a Tick handler freezes
    ''' the whole form until it returns.
    ''' </summary>
    Friend WithEvents TimSearchData As System.Windows.Forms.Timer
    ''' <summary>
    ''' A Windows Forms timer raises its next Tick only through the message loop, so a slow handler
    ''' delays the next tick rather than overlapping it. The exception is a handler that pumps
    ''' messages itself.
    ''' </summary>
    Friend WithEvents TimReadData As System.Windows.Forms.Timer
    ''' <summary>
    ''' Unless DropDownStyle is DropDownList, the user can type text that matches no item, so Text
    ''' and SelectedIndex can disagree. Code should decide which of the two it trusts.
    ''' </summary>
    Friend WithEvents CmbCommModel As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' This runs on the UI thread like the other form timers. Its interval and enabled state are
    ''' independent of the other timers, so stopping one does not stop this one.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Read as text like the other boxes; a value outside 0 to 65535 is not a valid TCP or UDP port
    ''' even when it parses as an integer.
    ''' </summary>
    Friend WithEvents TxtPort As System.Windows.Forms.TextBox
    Friend WithEvents TL3 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' TreeView nodes, like list view items, must be added, removed or renamed on the UI thread.
    ''' Calling BeginUpdate and EndUpdate around bulk changes avoids repainting for each node.
    ''' </summary>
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
    ''' <summary>
    ''' ToolStripStatusLabel items are not controls and have no InvokeRequired of their own, so a
    ''' background thread updating TL1, TL2 or TL3 must marshal through this StatusStrip or the
    ''' form.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TL1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TL2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BtnPort As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Save ticks also run on the UI thread. File writes done here pause the UI for as long as they
    ''' take.
    ''' </summary>
    Friend WithEvents TimerSave As System.Windows.Forms.Timer
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtServerIP As System.Windows.Forms.TextBox
    Friend WithEvents Pbbh As System.Windows.Forms.Panel
    Friend WithEvents LblVersion As System.Windows.Forms.Label
    Friend WithEvents LblBBH As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents LVXBU As System.Windows.Forms.ListView
    Friend WithEvents Lblxb2 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Lblxb1 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Lblxb0 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Lblxb6 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Lblxb5 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Lblxb4 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents LVXBI As System.Windows.Forms.ListView
    Friend WithEvents Lblxb3 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Lblxb7 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents LblXWJ0 As System.Windows.Forms.Label
    ''' <summary>
    ''' The TxtXWJ and LblXWJ fields form numbered pairs from 0 to 7 and are declared out of numeric
    ''' order. Declaration order has no effect on layout or tab order, which come from each
    ''' control's own properties.
    ''' </summary>
    Friend WithEvents TxtXWJ7 As System.Windows.Forms.TextBox
    Friend WithEvents LblXWJ7 As System.Windows.Forms.Label
    Friend WithEvents TxtXWJ5 As System.Windows.Forms.TextBox
    Friend WithEvents LblXWJ5 As System.Windows.Forms.Label
    Friend WithEvents TxtXWJ3 As System.Windows.Forms.TextBox
    Friend WithEvents LblXWJ3 As System.Windows.Forms.Label
    Friend WithEvents TxtXWJ1 As System.Windows.Forms.TextBox
    Friend WithEvents LblXWJ1 As System.Windows.Forms.Label
    Friend WithEvents TxtXWJ6 As System.Windows.Forms.TextBox
    Friend WithEvents LblXWJ6 As System.Windows.Forms.Label
    Friend WithEvents TxtXWJ4 As System.Windows.Forms.TextBox
    Friend WithEvents LblXWJ4 As System.Windows.Forms.Label
    Friend WithEvents TxtXWJ2 As System.Windows.Forms.TextBox
    Friend WithEvents LblXWJ2 As System.Windows.Forms.Label
    Friend WithEvents TxtXWJ0 As System.Windows.Forms.TextBox
    Friend WithEvents BtnReadElecQ As System.Windows.Forms.Button
    Friend WithEvents BtnReadXWJ As System.Windows.Forms.Button
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents LVMin As System.Windows.Forms.ListView
    Friend WithEvents LVMax As System.Windows.Forms.ListView
    Friend WithEvents LVBJ As System.Windows.Forms.ListView
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents LVCS As System.Windows.Forms.ListView
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PElec As System.Windows.Forms.Panel
    Friend WithEvents CmbDNType As System.Windows.Forms.ComboBox
    Friend WithEvents LblDNType As System.Windows.Forms.Label
    ''' <summary>
    ''' TxtSetDND0 to TxtSetDND5 and LblDN0 to LblDN5 make six numbered pairs. Code that reaches
    ''' them by building a name from an index must stay within 0 to 5.
    ''' </summary>
    Friend WithEvents TxtSetDND5 As System.Windows.Forms.TextBox
    Friend WithEvents LblDN5 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDND4 As System.Windows.Forms.TextBox
    Friend WithEvents LblDN4 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDND3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDND2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDND1 As System.Windows.Forms.TextBox
    Friend WithEvents LblDN3 As System.Windows.Forms.Label
    Friend WithEvents LblDN2 As System.Windows.Forms.Label
    Friend WithEvents LblDN1 As System.Windows.Forms.Label
    Friend WithEvents GclearDN As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' There are five clear links, numbered 0 to 4, against six DND text boxes. A loop that walks
    ''' both sets by a shared index must not assume the counts match: index 5 has a text box but no
    ''' clear link.
    ''' </summary>
    Friend WithEvents LblClearDN4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblClearDN3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblClearDN2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblClearDN1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblClearDN0 As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnReadDND As System.Windows.Forms.Button
    Friend WithEvents TxtSetDND0 As System.Windows.Forms.TextBox
    Friend WithEvents LblDN0 As System.Windows.Forms.Label
    Friend WithEvents Chk232 As System.Windows.Forms.CheckBox


    '串口事件
    Private Event ReceiveD As ReceiveDEventHandler    '接收数据事件

    '网络服务端部分
    Private ServerStarted As Boolean     '服务端是否已启动
    ''' <summary>
    ''' The UDP and TCP servers are separate objects, each Nothing until created, and ServerStarted
    ''' is a separate Boolean. Code that starts or stops the server must update the flag and these
    ''' objects together, or a later check will read a stale state.
    ''' </summary>
    Private UDP As UDPServer    '网络通讯UDP模块
    Private TCP As TCPServer     '网络通讯TCP模块
    ''' <summary>
    ''' As a String field with no initializer it starts as Nothing. Calling a method on it before it
    ''' is assigned throws NullReferenceException.
    ''' </summary>
    Private SelectedID As String '保存当前用户选择的设备ID号
    ''' <summary>
    ''' StartAddr, StopAddr and SearchAddr start at zero and keep their values between calls and
    ''' timer ticks. A search stepping SearchAddr from StartAddr toward StopAddr visits StopAddr -
    ''' StartAddr + 1 addresses when it includes both ends; for example 1 to 10 gives 10. If
    ''' StartAddr is greater than StopAddr, an ascending loop visits none.
    ''' </summary>
    Private StartAddr As Integer
    Private StopAddr As Integer
    Private SearchAddr As Integer

    ''' <summary>
    ''' Creating a Thread object does not start it, and a started Thread cannot be started again.
    ''' Restarting the port work needs a new Thread instance assigned to this field.
    ''' </summary>
    Private ComPortThread As System.Threading.Thread '串口设置和数据接收线程
    ''' <summary>
    ''' A ManualResetEvent stays signalled after Set until Reset is called. While it is signalled,
    ''' every thread that waits on it passes through, not just one. Forgetting Reset lets waiters
    ''' run on without pause.
    ''' </summary>
    Private ManualReset As System.Threading.ManualResetEvent    '手动重置线程
    ''' <summary>
    ''' A thread created here runs until its method returns. If it is a foreground thread, it also
    ''' keeps the process alive after the form closes unless its loop ends.
    ''' </summary>
    Private CollectThread As System.Threading.Thread    '数据采集数处理程序
    ''' <summary>
    ''' Both fields are typed by the form's own ShowMsgStr and ChangeText types and are Nothing
    ''' until assigned. Anything that uses them, including work on the worker threads, has to run
    ''' after they are set.
    ''' </summary>
    Private mShowMsgStr As ShowMsgStr      '显示采集数据的消息
    Private mChangeText As ChangeText          '自定义文本变更事件

    '界面变化事件
    Private mChangeTab As ChangeTab

    ''' <summary>
    ''' Four more fields, each of its own type. Like the fields above they are Nothing until
    ''' assigned, and code that uses them from a worker thread must still reach controls through the
    ''' UI thread.
    ''' </summary>
    Private mAddXB As AddXB
    Private mAddmax2 As AddMAX2
    Private mAddMAX4 As AddMAX4
    Private mAddWarn As AddWarn


End Class
