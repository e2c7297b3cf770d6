' Declares, as fields of a Windows Forms window, the controls and working state for exchanging
' data with devices by serial port or through server objects for UDP and TCP. The tab pages hold
' controls for single readings, searching an address range, gathering data with optional periodic
' saving, parameter and password setting, warning thresholds, relay settings and on/off status
' pictures. Timers tick on the UI thread. Two Thread fields can carry work off that thread, and a
' ManualResetEvent can hold or release such work. Results come back through the ReceiveD event and
' fields typed ShowMsgStr and ChangeText. The search range, selected address, server objects and
' report flags are plain fields that every member of the class can reach, so their values persist
' between clicks, ticks and threads.
Imports System.IO.Ports
Imports System.Threading
Imports System.Data.OleDb
Imports System.Math
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmEX833
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are declared WithEvents so handlers elsewhere in this class can attach with
    ''' Handles clauses. Renaming or removing a field here breaks every Handles clause that names
    ''' it. Assigning a different control to the field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' A TabPage's child controls exist and keep their values while another page is selected. Code
    ''' can read or update them while hidden, but they are only painted once their page is shown.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' RadioButtons that share one parent container uncheck each other automatically.
    ''' CheckedChanged fires on the button losing its check as well as on the one gaining it, so a
    ''' handler attached to both sees two events per switch and should test Checked.
    ''' </summary>
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents LblModName As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Enabled to False on a GroupBox or Panel disables the controls inside it as well. A
    ''' whole group can be locked by toggling the container rather than each child.
    ''' </summary>
    Friend WithEvents GSingle As System.Windows.Forms.GroupBox
    Friend WithEvents PModType As System.Windows.Forms.Panel
    Friend WithEvents LblModType As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents PUI As System.Windows.Forms.Panel
    ''' <summary>
    ''' A TextBox gives its value as a String even for numeric fields. CInt("") throws
    ''' InvalidCastException, while Val("") returns 0 and Val("12.5V") returns 12.5. The conversion
    ''' chosen to read these boxes therefore decides whether blank or unit-suffixed input fails or
    ''' becomes a number.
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
    ''' <summary>
    ''' Button Click handlers run on the UI thread. A paired stop button can only take effect while
    ''' started work yields, as between timer ticks or when the work runs on a worker thread; a
    ''' blocking loop inside a Click handler keeps the stop click queued until it returns.
    ''' </summary>
    Friend WithEvents BtnStopZNJC As System.Windows.Forms.Button
    Friend WithEvents BtnZNJC As System.Windows.Forms.Button
    Friend WithEvents GMax As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' In Details view a ListView keeps column values as SubItems, where index 0 is the item's own
    ''' Text, so the second column is SubItems(1). Items added from ComPortThread or CollectThread
    ''' must go through Invoke: with a debugger attached, Windows Forms throws
    ''' InvalidOperationException on cross-thread control access.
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
    ''' A TabControl raises Selecting before it switches pages, and setting e.Cancel to True there
    ''' keeps the current page. This is the hook for blocking a page change while a read or gather
    ''' is running.
    ''' </summary>
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LblDN As System.Windows.Forms.Label
    ''' <summary>
    ''' Wrapping many additions in BeginUpdate and EndUpdate stops the ListView repainting after
    ''' each row. Items.Clear removes rows but keeps the columns.
    ''' </summary>
    Friend WithEvents LvDN As System.Windows.Forms.ListView
    ''' <summary>
    ''' BtnQuery is a LinkLabel despite its Btn prefix. Casting it to Button fails at run time.
    ''' </summary>
    Friend WithEvents BtnQuery As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnManual As System.Windows.Forms.Button
    Friend WithEvents GSave As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSet As System.Windows.Forms.Button
    ''' <summary>
    ''' A TextBox accepts any characters unless a handler filters them, so a span typed here reaches
    ''' code as text that still has to be parsed and range-checked.
    ''' </summary>
    Friend WithEvents TxtSaveSpan As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    ''' <summary>
    ''' Converted to the milliseconds a Windows Forms timer uses, a span of 2 is 120,000 in minutes
    ''' and 7,200,000 in hours. The unit choice therefore scales the value by 60,000 or 3,600,000.
    ''' </summary>
    Friend WithEvents RbtnMinute As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnHour As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckedChanged fires when code assigns Checked as well as on a user click. Setting it while
    ''' loading saved settings runs its handler then.
    ''' </summary>
    Friend WithEvents ChkSave As System.Windows.Forms.CheckBox
    Friend WithEvents BtnStopGather As System.Windows.Forms.Button
    Friend WithEvents BtnStartGather As System.Windows.Forms.Button
    Friend WithEvents LblDCS As System.Windows.Forms.Label
    Friend WithEvents LVDCS As System.Windows.Forms.ListView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetPWD As System.Windows.Forms.Button
    Friend WithEvents TxtPWD As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Gpara As System.Windows.Forms.GroupBox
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
    ''' With nothing chosen, a ComboBox reports SelectedIndex as -1 and SelectedItem as Nothing. In
    ''' the default DropDown style, Text can hold typed text that matches no item, so reading Text
    ''' and reading SelectedIndex can disagree.
    ''' </summary>
    Friend WithEvents CmbSetVerfy As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetVerfy As System.Windows.Forms.Label
    Friend WithEvents CmbSetBTL As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetBTL As System.Windows.Forms.Label
    Friend WithEvents TxtSetAddr As System.Windows.Forms.TextBox
    Friend WithEvents LblSetAddr As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndexChanged also fires when code assigns SelectedIndex, so filling the list and
    ''' picking a default during load runs its handler before the user touches it.
    ''' </summary>
    Friend WithEvents CmbCommModel As System.Windows.Forms.ComboBox
    Friend WithEvents CheckXunHuan As System.Windows.Forms.CheckBox
    Friend WithEvents CmbDtAddr As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' These are Windows Forms timers, so Tick runs on the UI thread. A handler may update controls
    ''' directly, but any blocking work inside Tick freezes the form until it returns.
    ''' </summary>
    Friend WithEvents TimReadData As System.Windows.Forms.Timer
    ''' <summary>
    ''' A Windows Forms timer Interval is in milliseconds and must be above zero; 0 or less throws
    ''' ArgumentOutOfRangeException. Being an Int32, it caps at 2,147,483,647 ms, about 596 hours.
    ''' </summary>
    Friend WithEvents TimSearchData As System.Windows.Forms.Timer
    ''' <summary>
    ''' Start and Stop just set Enabled. A stopped timer raises no Tick, and an enabled one keeps
    ''' ticking while the form is hidden or minimized.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' ToolStripStatusLabel is not a Control and has no InvokeRequired or Invoke. An update from a
    ''' worker thread must be marshalled through StatusStrip1 or the form itself.
    ''' </summary>
    Friend WithEvents TL3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TL2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TL1 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Ticks of one Windows Forms timer do not overlap unless a handler pumps messages itself.
    ''' Other UI work can delay them, so the interval between ticks is a minimum, not a guarantee.
    ''' </summary>
    Friend WithEvents TimerSave As System.Windows.Forms.Timer
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtPause As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' BtnPort is also a LinkLabel, not a Button, despite its prefix.
    ''' </summary>
    Friend WithEvents BtnPort As System.Windows.Forms.LinkLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SkinEngine1 As Sunisoft.IrisSkin.SkinEngine
    Friend WithEvents TxtPort As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Nodes added with Nodes.Add(key, text) can be found with Nodes.Find(key, searchAllChildren),
    ''' which returns an array that is empty when nothing matches. Adding nodes from a server
    ''' callback thread needs Invoke like any other control.
    ''' </summary>
    Friend WithEvents TvwGPRS As System.Windows.Forms.TreeView
    Friend WithEvents ButnStop As System.Windows.Forms.Button
    Friend WithEvents ButnStartServe As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents TxtServerIP As System.Windows.Forms.TextBox
    Friend WithEvents GI As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    ''' <summary>
    ''' RadioButton exclusivity is per parent container. If each pair such as RC0 and RC1 sits in
    ''' its own panel, one button from each pair can be checked at the same time.
    ''' </summary>
    Friend WithEvents RC1 As System.Windows.Forms.RadioButton
    Friend WithEvents RC0 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RB1 As System.Windows.Forms.RadioButton
    Friend WithEvents RB0 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents RA1 As System.Windows.Forms.RadioButton
    Friend WithEvents RA0 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnReadDND As System.Windows.Forms.Button
    Friend WithEvents TxtSetDND0 As System.Windows.Forms.TextBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents LblDN0 As System.Windows.Forms.Label
    Friend WithEvents GclearDN As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' LblClearDN0 to LblClearDN4 are LinkLabels, so they are clickable even though their prefix
    ''' reads like a plain Label.
    ''' </summary>
    Friend WithEvents LblClearDN4 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' A LinkLabel reports clicks on its link text through LinkClicked, whose
    ''' LinkLabelLinkClickedEventArgs names the Link that was clicked. LinkVisited only changes
    ''' colour when code sets it.
    ''' </summary>
    Friend WithEvents LblClearDN3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblClearDN2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblClearDN1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblClearDN0 As System.Windows.Forms.LinkLabel
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GIwarn As System.Windows.Forms.GroupBox
    Friend WithEvents TxtWarn0 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtWarn2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtWarn1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX0 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TableLayoutPanel places each child by cell and overrides any Location set in code.
    ''' GetControlFromPosition(column, row) returns Nothing for an empty cell.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents P5 As System.Windows.Forms.Panel
    Friend WithEvents P4 As System.Windows.Forms.Panel
    Friend WithEvents P3 As System.Windows.Forms.Panel
    Friend WithEvents P2 As System.Windows.Forms.Panel
    Friend WithEvents P1 As System.Windows.Forms.Panel
    Friend WithEvents P0 As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents BtnReadIWarn As System.Windows.Forms.Button
    Friend WithEvents GBJ As System.Windows.Forms.GroupBox
    Friend WithEvents PDN As System.Windows.Forms.Panel
    Friend WithEvents TxtSetDND5 As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents LblDN5 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDND4 As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents LblDN4 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDND3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDND2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDND1 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents LblDN3 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents LblDN2 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents LblDN1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents GKG As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GKGOut As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents POutOn1 As System.Windows.Forms.PictureBox
    Friend WithEvents POutOff0 As System.Windows.Forms.PictureBox
    Friend WithEvents POutOn0 As System.Windows.Forms.PictureBox
    Friend WithEvents POutOff1 As System.Windows.Forms.PictureBox
    Friend WithEvents GKGIN As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents PINOn3 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOn2 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOn1 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOff0 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOff3 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOff2 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOff1 As System.Windows.Forms.PictureBox
    Friend WithEvents PINOn0 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents CmbDNType As System.Windows.Forms.ComboBox
    Friend WithEvents LblDNType As System.Windows.Forms.Label
    Friend WithEvents GJDQ As System.Windows.Forms.GroupBox
    Friend WithEvents TxtCFYS As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents CmbJDQ As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkData6 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkData5 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkData4 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkData3 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkData2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkData1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkData0 As System.Windows.Forms.CheckBox
    Friend WithEvents TxtFWYS As System.Windows.Forms.TextBox
    Friend WithEvents LblFWYS As System.Windows.Forms.Label
    Friend WithEvents ChkDP As System.Windows.Forms.CheckBox
    Friend WithEvents ChkYX As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtWarnx56 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarns56 As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnx55 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnx54 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnx53 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarns55 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TxtWarns54 As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TxtWarns53 As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents BtnSetSX As System.Windows.Forms.Button
    Friend WithEvents BtnReadSX As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnx52 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnx51 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnx50 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarns52 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TxtWarns51 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TxtWarns50 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents ChkYJ As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents L0 As System.Windows.Forms.Label
    Friend WithEvents L1 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents P50 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents L2 As System.Windows.Forms.Label
    Friend WithEvents L4 As System.Windows.Forms.Label
    Friend WithEvents L5 As System.Windows.Forms.Label
    Friend WithEvents L6 As System.Windows.Forms.Label
    Friend WithEvents P575 As System.Windows.Forms.Panel
    Friend WithEvents P529 As System.Windows.Forms.Panel
    Friend WithEvents P528 As System.Windows.Forms.Panel
    Friend WithEvents P527 As System.Windows.Forms.Panel
    Friend WithEvents P525 As System.Windows.Forms.Panel
    Friend WithEvents P524 As System.Windows.Forms.Panel
    Friend WithEvents P51 As System.Windows.Forms.Panel
    Friend WithEvents P52 As System.Windows.Forms.Panel
    Friend WithEvents P54 As System.Windows.Forms.Panel
    Friend WithEvents P55 As System.Windows.Forms.Panel
    Friend WithEvents P56 As System.Windows.Forms.Panel
    Friend WithEvents P523 As System.Windows.Forms.Panel
    Friend WithEvents P546 As System.Windows.Forms.Panel
    Friend WithEvents P547 As System.Windows.Forms.Panel
    Friend WithEvents P548 As System.Windows.Forms.Panel
    Friend WithEvents P550 As System.Windows.Forms.Panel
    Friend WithEvents P551 As System.Windows.Forms.Panel
    Friend WithEvents P552 As System.Windows.Forms.Panel
    Friend WithEvents P569 As System.Windows.Forms.Panel
    Friend WithEvents P570 As System.Windows.Forms.Panel
    Friend WithEvents P571 As System.Windows.Forms.Panel
    Friend WithEvents P573 As System.Windows.Forms.Panel
    Friend WithEvents P574 As System.Windows.Forms.Panel
    Friend WithEvents P572 As System.Windows.Forms.Panel
    Friend WithEvents P549 As System.Windows.Forms.Panel
    Friend WithEvents P526 As System.Windows.Forms.Panel
    Friend WithEvents P53 As System.Windows.Forms.Panel
    Friend WithEvents L3 As System.Windows.Forms.Label
    Friend WithEvents TxtMC As System.Windows.Forms.TextBox
    Friend WithEvents LblMC As System.Windows.Forms.Label
    Friend WithEvents BtnSetJDQ As System.Windows.Forms.Button
    Friend WithEvents BtnReadJDQ As System.Windows.Forms.Button
    Friend WithEvents ChkZX As System.Windows.Forms.CheckBox
    Friend WithEvents CmbDNJL As System.Windows.Forms.ComboBox
    Friend WithEvents LblDNJL As System.Windows.Forms.Label
    Friend WithEvents G4610 As System.Windows.Forms.GroupBox
    Friend WithEvents GIwarn4610 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetWarn As System.Windows.Forms.Button
    Friend WithEvents BtnReadWarn As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TxtWarns45 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarns43 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarns41 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarns44 As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents TxtWarns42 As System.Windows.Forms.TextBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents TxtWarns40 As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents GMC4610 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbMC As System.Windows.Forms.ComboBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents BtnSetMC As System.Windows.Forms.Button
    Friend WithEvents BtnReadMC As System.Windows.Forms.Button
    Friend WithEvents TxtMcPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents CmbGatherType As System.Windows.Forms.ComboBox
    Friend WithEvents LblGatherType As System.Windows.Forms.Label
    Friend WithEvents BtnClearElec As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents TxtPassWord As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents CmdSetZX As System.Windows.Forms.Button
    Friend WithEvents CmdReadZX As System.Windows.Forms.Button
    ''' <summary>
    ''' The Checked state of this box is separate from the Dncbb field. Toggling the box leaves the
    ''' field unchanged unless a handler copies the value across.
    ''' </summary>
    Friend WithEvents ChkDNBB As System.Windows.Forms.CheckBox
    Friend WithEvents ChkJBDCSBB As System.Windows.Forms.CheckBox

#Region "定义变量"
    ''' <summary>
    ''' Handlers of ReceiveD run on whichever thread calls RaiseEvent. If that is ComPortThread or
    ''' CollectThread, a handler must marshal to the UI thread before it touches any control.
    ''' Raising it with no handler attached does nothing.
    ''' </summary>
    Event ReceiveD As ReceiveDEventHandler
    '*******GPRS服务器
    Dim ServerStarted As Boolean
    ''' <summary>
    ''' UDP and TCP start as Nothing, so calling a member before one is assigned throws
    ''' NullReferenceException. Being plain Dim fields rather than WithEvents, any events they raise
    ''' need AddHandler, and RemoveHandler before a new instance replaces the old one.
    ''' </summary>
    Dim UDP As UDPServer
    Dim TCP As TCPServer
    ''' <summary>
    ''' SelectedID starts as Nothing. Calling a String method on it before an address is chosen
    ''' throws NullReferenceException.
    ''' </summary>
    Dim SelectedID As String     '被选择的IP地址
    '******查询存储终端变量
    Dim StartAddr As Integer           '搜索地址段的起始地址
    ''' <summary>
    ''' Integer fields start at 0, so before a search is set up StartAddr and StopAddr both read 0.
    ''' An inclusive range from StartAddr to StopAddr covers StopAddr - StartAddr + 1 addresses, so
    ''' 1 to 5 gives 5. A For loop whose start exceeds its end runs zero times.
    ''' </summary>
    Dim StopAddr As Integer            '搜索地址段的截止地址
    ''' <summary>
    ''' A single Integer read or write is atomic, but an increment such as SearchAddr += 1 is a
    ''' separate read and write. A timer tick and a worker both changing it can lose a step.
    ''' </summary>
    Dim SearchAddr As Integer          '正在搜索的地址
    ''' <summary>
    ''' A Thread field stays Nothing until a thread is created, so check it for Nothing before
    ''' reading IsAlive. A Thread object cannot be started twice, so starting the work again needs a
    ''' new Thread.
    ''' </summary>
    Dim ComPortThread As Thread
    ''' <summary>
    ''' A ManualResetEvent stays signaled after Set until Reset is called, and while signaled it
    ''' releases every waiting thread. A worker that waits on it keeps running freely until
    ''' something calls Reset.
    ''' </summary>
    Dim ManualReset As ManualResetEvent
    ''' <summary>
    ''' A Thread created with New is a foreground thread unless IsBackground is set to True before
    ''' Start. While a foreground thread runs, the process stays alive after the form closes.
    ''' </summary>
    Dim CollectThread As Thread
    ''' <summary>
    ''' Boolean fields start as False, so code that reads this flag before any assignment sees
    ''' False. Like Dncbb, it is not bound to its similarly named CheckBox.
    ''' </summary>
    Dim Jbdcscbb As Boolean
    Dim Dncbb As Boolean
    '###################################################
    Private mShowMsgStr As ShowMsgStr
    ''' <summary>
    ''' Like mShowMsgStr, this field is Nothing until assigned, so any use before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private mChangeText As ChangeText
#End Region
End Class
