' Declares the controls and shared state of one multi-tab Windows Forms window. Its tabs cover
' single reads and an address search, data gathering with a timed save, a UDP or TCP server tree,
' parameter, DND, time and output settings, and a page of numbered PB boxes. Besides the controls,
' it holds the fields the form's handlers share: a server-started flag beside the UDP and TCP
' objects, a start, stop and current search address, two worker threads with a ManualResetEvent,
' and a DataTable. Imports System.Threading lets the two Thread fields be written without their
' namespace.
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm48
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses bind to these fields. Assigning a different object to
    ''' one of them detaches the handlers from the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' A TabPage is shown only while it sits in a TabControl's TabPages collection. Hiding a page
    ''' means removing it from that collection, because setting Visible on a TabPage does not take
    ''' its tab off the strip.
    ''' </summary>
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
    ''' <summary>
    ''' TextBox.Text is always a String. Converting it with Double.Parse follows the current
    ''' culture's decimal separator, so "1.5" can fail or read differently on a machine that uses a
    ''' comma, while Val always reads a dot.
    ''' </summary>
    Friend WithEvents TxtIbb As System.Windows.Forms.TextBox
    Friend WithEvents LblIbb As System.Windows.Forms.Label
    Friend WithEvents TxtI0 As System.Windows.Forms.TextBox
    Friend WithEvents Lbli0 As System.Windows.Forms.Label
    Friend WithEvents TxtUbb As System.Windows.Forms.TextBox
    Friend WithEvents LblUbb As System.Windows.Forms.Label
    ''' <summary>
    ''' Val stops at the first character it cannot read and returns 0 for empty text, so "12a" gives
    ''' 12 and "" gives 0 without an error. Integer.Parse and Double.Parse throw FormatException for
    ''' both.
    ''' </summary>
    Friend WithEvents TxtU0 As System.Windows.Forms.TextBox
    Friend WithEvents Lblu0 As System.Windows.Forms.Label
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
    ''' Columns and sub-items only appear when View is Details. SubItems(0) is the item's own Text,
    ''' so the first extra column is SubItems(1).
    ''' </summary>
    Friend WithEvents LVAddr As System.Windows.Forms.ListView
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LblSearchAddr As System.Windows.Forms.Label
    Friend WithEvents BtnStopSearch As System.Windows.Forms.Button
    Friend WithEvents BtnStartSearch As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' Parsing this box or TxtStartAddr with Integer.Parse throws on empty or non-numeric text.
    ''' Integer.TryParse returns False instead, and Val turns such text into 0.
    ''' </summary>
    Friend WithEvents TxtStopAddr As System.Windows.Forms.TextBox
    Friend WithEvents TxtStartAddr As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents LblDN As System.Windows.Forms.Label
    Friend WithEvents LvDN As System.Windows.Forms.ListView
    ''' <summary>
    ''' Declared as a LinkLabel despite the Btn name. Clicking the link text raises LinkClicked as
    ''' well as Click.
    ''' </summary>
    Friend WithEvents BtnQuery As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnManual As System.Windows.Forms.Button
    Friend WithEvents GSave As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSet As System.Windows.Forms.Button
    ''' <summary>
    ''' The span is plain text, and the conversion to a TimerSave interval is done in Integer. With
    ''' hours, 596 × 3600000 = 2145600000 still fits, but 597 gives 2149200000, which passes
    ''' Int32.MaxValue and raises OverflowException under VB's default checked arithmetic.
    ''' </summary>
    Friend WithEvents TxtSaveSpan As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    ''' <summary>
    ''' RbtnMinute and RbtnHour choose the unit that multiplies TxtSaveSpan. If neither is checked,
    ''' nothing in these declarations supplies a default unit.
    ''' </summary>
    Friend WithEvents RbtnMinute As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnHour As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckedChanged fires when code sets Checked as well as when the user clicks, so a handler
    ''' also runs during any programmatic restore of this box.
    ''' </summary>
    Friend WithEvents ChkSave As System.Windows.Forms.CheckBox
    Friend WithEvents BtnStopGather As System.Windows.Forms.Button
    ''' <summary>
    ''' BtnStartGather and BtnStopGather are separate buttons. Whether both can be pressed in a row
    ''' depends on their Enabled state, since a disabled Button raises no Click.
    ''' </summary>
    Friend WithEvents BtnStartGather As System.Windows.Forms.Button
    Friend WithEvents LblDCS As System.Windows.Forms.Label
    Friend WithEvents LVDCS As System.Windows.Forms.ListView
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents BtnReadDCSSJ As System.Windows.Forms.Button
    Friend WithEvents LblSJDCS As System.Windows.Forms.Label
    Friend WithEvents LV As System.Windows.Forms.ListView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents CheckXunHuan As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Also a LinkLabel, like BtnQuery.
    ''' </summary>
    Friend WithEvents BtnPort As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' With the default DropDown style the user can type text that matches no item. Text and
    ''' SelectedIndex can then disagree, and SelectedIndex is -1 whenever nothing is chosen.
    ''' </summary>
    Friend WithEvents CmbCommModel As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A TCP or UDP port must lie between 0 and 65535. IPEndPoint and the socket listeners throw
    ''' ArgumentOutOfRangeException outside that range, so a value parsed from this box needs that
    ''' bound.
    ''' </summary>
    Friend WithEvents TxtPort As System.Windows.Forms.TextBox
    ''' <summary>
    ''' TreeNodes are found by their Name key through Nodes.Find(key, True), where True searches
    ''' child levels as well. Text is only the caption and is not used for the lookup.
    ''' </summary>
    Friend WithEvents TvwGPRS As System.Windows.Forms.TreeView
    Friend WithEvents ButnStop As System.Windows.Forms.Button
    ''' <summary>
    ''' ButnStartServe and ButnStop spell Butn rather than Btn. Handlers bind to these exact names
    ''' through Handles.
    ''' </summary>
    Friend WithEvents ButnStartServe As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    ''' <summary>
    ''' IPAddress.Parse throws FormatException on malformed text and accepts short forms, so "1"
    ''' parses as 0.0.0.1. IPAddress.TryParse returns False instead of throwing.
    ''' </summary>
    Friend WithEvents TxtServerIP As System.Windows.Forms.TextBox
    Friend WithEvents CmbDtAddr As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like the other boxes, TxtPause holds text. A pause value read from it is only a number after
    ''' parsing, and empty text parses to 0 with Val.
    ''' </summary>
    Friend WithEvents TxtPause As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Interval is an Integer count of milliseconds and must be at least 1; setting 0 throws
    ''' ArgumentOutOfRangeException. Worked numbers: 5 minutes is 300000 and 2 hours is 7200000.
    ''' Int32.MaxValue caps one interval at about 24.8 days.
    ''' </summary>
    Friend WithEvents TimerSave As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Forms timers raise Tick on the UI thread, so Tick handlers may use controls directly. A slow
    ''' handler freezes the screen, and ticks do not overlap unless the handler pumps messages.
    ''' </summary>
    Friend WithEvents TimReadData As System.Windows.Forms.Timer
    ''' <summary>
    ''' A ToolStripStatusLabel is a ToolStripItem, not a Control. It has no Invoke of its own and
    ''' Controls.Find never returns it, so cross-thread updates go through StatusStrip1.Invoke.
    ''' </summary>
    Friend WithEvents TL1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TL2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TL3 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Timer1, TimSearchData, Timer2 and TimerSave follow the same Forms timer rules as
    ''' TimReadData. Each starts disabled until Start is called or Enabled is set to True, and Stop
    ''' prevents further ticks.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TimSearchData As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CmbParaType As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtOutI As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ChkAllI, ChkAllU and ChkAllBB each sit beside a grid and an output box. Being separate
    ''' CheckBoxes, their states are independent of one another.
    ''' </summary>
    Friend WithEvents ChkAllI As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSetI As System.Windows.Forms.Button
    Friend WithEvents BtnReadI As System.Windows.Forms.Button
    ''' <summary>
    ''' When AllowUserToAddRows is True, Rows.Count includes the blank new-row placeholder at the
    ''' end. A loop over Rows should skip the row whose IsNewRow is True, and a cell's Value can be
    ''' Nothing or DBNull.
    ''' </summary>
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
    ''' ChkZX0 to ChkZX3 are four separate check boxes with index suffixes 0 to 3.
    ''' </summary>
    Friend WithEvents ChkZX0 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkZX1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkZX2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkZX3 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Setting Enabled to False on a GroupBox disables every control inside it at once, without
    ''' changing each child's own Enabled property.
    ''' </summary>
    Friend WithEvents Gpara As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSetPara As System.Windows.Forms.Button
    Friend WithEvents BtnReadPara As System.Windows.Forms.Button
    Friend WithEvents CmbSetVerfy3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents CmbSetBTL3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents CmbSetVerfy2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents CmbSetBTL2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents CmbSetVerfy1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CmbSetBTL1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' TxtSetIbb and TxtSetUbb are different controls from TxtIbb and TxtUbb on the first tab. The
    ''' matching Label for Ibb here is spelled LblSetIBB.
    ''' </summary>
    Friend WithEvents TxtSetIbb As System.Windows.Forms.TextBox
    Friend WithEvents LblSetIBB As System.Windows.Forms.Label
    Friend WithEvents TxtSetUbb As System.Windows.Forms.TextBox
    Friend WithEvents LblSetUbb As System.Windows.Forms.Label
    Friend WithEvents CmbSetVerfy0 As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetVerfy As System.Windows.Forms.Label
    ''' <summary>
    ''' CmbSetBTL0 to CmbSetBTL3 and CmbSetVerfy0 to CmbSetVerfy3 form four numbered sets. Matching
    ''' a rate box to its check box relies on the shared digit.
    ''' </summary>
    Friend WithEvents CmbSetBTL0 As System.Windows.Forms.ComboBox
    Friend WithEvents LblSetBTL As System.Windows.Forms.Label
    Friend WithEvents TxtSetAddr As System.Windows.Forms.TextBox
    Friend WithEvents LblSetAddr As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtSetDND5 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDND4 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' The read button is BtnReadDND while the write button is BtnSetDN, so the two names do not
    ''' share a stem.
    ''' </summary>
    Friend WithEvents BtnSetDN As System.Windows.Forms.Button
    Friend WithEvents BtnReadDND As System.Windows.Forms.Button
    ''' <summary>
    ''' The DND boxes are declared out of order. TxtSetDND0 to TxtSetDND7 make eight boxes, indexes
    ''' 0 to 7, so any loop over them goes by the suffix digit, not the declaration order.
    ''' </summary>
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
    ''' <summary>
    ''' Text returns everything that was typed, whether or not PasswordChar masks the display.
    ''' Masking affects only what is drawn on screen.
    ''' </summary>
    Friend WithEvents TxtPWD As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtSetDND7 As System.Windows.Forms.TextBox
    Friend WithEvents TxtSetDND6 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' CmbMC differs from CmdSetMC and CmdReadMC below by one letter. The first is a ComboBox and
    ''' the other two are Buttons.
    ''' </summary>
    Friend WithEvents CmbMC As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents GKGOut As System.Windows.Forms.GroupBox
    Friend WithEvents BtnJDQ As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' Only index 0 of POutOn and POutOff is declared. A name built as "POutOn" &amp; 1 would make
    ''' Controls.Find return an empty array.
    ''' </summary>
    Friend WithEvents POutOn0 As System.Windows.Forms.PictureBox
    Friend WithEvents POutOff0 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnReadKG As System.Windows.Forms.Button
    ''' <summary>
    ''' The ticked entries are CheckedItems and CheckedIndices. SelectedIndex is only the
    ''' highlighted row, which can differ from what is ticked.
    ''' </summary>
    Friend WithEvents CBDL As System.Windows.Forms.CheckedListBox
    Friend WithEvents SkinEngine1 As Sunisoft.IrisSkin.SkinEngine
    Friend WithEvents Button5 As System.Windows.Forms.Button
    ''' <summary>
    ''' LabelBBH and LblBBH are two distinct Labels whose names differ only in the prefix.
    ''' </summary>
    Friend WithEvents LabelBBH As System.Windows.Forms.Label
    Friend WithEvents LblBBH As System.Windows.Forms.Label
    Friend WithEvents Gtime208 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtnSetTime208 As System.Windows.Forms.Button
    Friend WithEvents BtnReadTime208 As System.Windows.Forms.Button
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' RadioButton3 and RadioButton4 form a pair only if they share a parent container. Checked on
    ''' one is cleared automatically when the other is chosen.
    ''' </summary>
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A value that parses cleanly can still be out of range for New DateTime: hour 24, minute 60
    ''' or second 60 all throw ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents TxtSecond As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtMinute As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TxtHour As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TxtDay As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TxtMonth As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' Year through second come from six free-text boxes, and a TextBox imposes no range. For
    ''' example, month 13, or day 31 in a 30-day month, makes New DateTime throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents TxtYear As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents CmbHour As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' SelectedItem is Nothing and SelectedIndex is -1 until a choice is made. Reading CmbYear,
    ''' CmbMonth, CmbDay or CmbHour before that gives no value.
    ''' </summary>
    Friend WithEvents CmbDay As System.Windows.Forms.ComboBox
    Friend WithEvents CmbMonth As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents CmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents BtnReadCold2 As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents BtnReadCold1 As System.Windows.Forms.Button
    ''' <summary>
    ''' TxtCount is free text, so a count read from it has whatever range its parse allows,
    ''' including 0 or a negative number.
    ''' </summary>
    Friend WithEvents TxtCount As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' CmdSetUbb_Set and CmdReadUbb_Set serve TxtUbb_Set and TxtIbb_Set, which are separate from
    ''' the like-named fields without the _Set suffix.
    ''' </summary>
    Friend WithEvents CmdSetUbb_Set As System.Windows.Forms.Button
    Friend WithEvents CmdReadUbb_Set As System.Windows.Forms.Button
    Friend WithEvents TxtIbb_Set As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents TxtUbb_Set As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The _Set suffix again marks a separate set of controls: TxtU0_Set and TxtI0_Set are not
    ''' TxtU0 and TxtI0.
    ''' </summary>
    Friend WithEvents CmdSetU0_Set As System.Windows.Forms.Button
    Friend WithEvents CmdReadU0_Set As System.Windows.Forms.Button
    Friend WithEvents TxtI0_Set As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents TxtU0_Set As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents CmdSetMC As System.Windows.Forms.Button
    ''' <summary>
    ''' CmdReadMC and CmdSetMC are Buttons. Their Cmd prefix is easy to confuse with CmbMC, the
    ''' ComboBox.
    ''' </summary>
    Friend WithEvents CmdReadMC As System.Windows.Forms.Button
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons are exclusive only among siblings in the same parent container. A button moved
    ''' to another GroupBox stops unchecking its former partner.
    ''' </summary>
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' RadTX_2 and RadioButton7 are declared next to GroupBox16, while RadTX_1 and RadioButton6 are
    ''' declared next to GroupBox15. Which pairs exclude each other depends on the parent each one
    ''' is placed in.
    ''' </summary>
    Friend WithEvents RadTX_2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadTX_1 As System.Windows.Forms.RadioButton
    Friend WithEvents CmdReadZT As System.Windows.Forms.Button
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    ''' <summary>
    ''' VB identifiers are case-insensitive, so no other member of this class could be named
    ''' TxtZero. The lowercase txt and cmd prefixes here name ordinary controls.
    ''' </summary>
    Friend WithEvents txtZero As System.Windows.Forms.TextBox
    Friend WithEvents cmdWriteZero As System.Windows.Forms.Button
    Friend WithEvents cmdReadZero As System.Windows.Forms.Button
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' CmdSetZero_PB, CmdReadAllPB, CmdSetAll and TxtAllZero act on the PB page as a whole,
    ''' alongside the per-index Set buttons.
    ''' </summary>
    Friend WithEvents CmdSetZero_PB As System.Windows.Forms.Button
    Friend WithEvents Label62 As System.Windows.Forms.Label
    ''' <summary>
    ''' TxtPB0 has no CmdSetPB0 counterpart, so looking that name up returns an empty array, and
    ''' indexing it throws.
    ''' </summary>
    Friend WithEvents TxtPB0 As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents CmdReadAllPB As System.Windows.Forms.Button
    Friend WithEvents CmdSetAll As System.Windows.Forms.Button
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents TxtAllZero As System.Windows.Forms.TextBox
    Friend WithEvents Label161 As System.Windows.Forms.Label
    ''' <summary>
    ''' From here down to index 1, each index from 48 to 1 declares one CmdSetPB button, one TxtPB
    ''' box and two Labels. Together with TxtPB0 that makes 49 boxes and 48 buttons.
    ''' </summary>
    Friend WithEvents CmdSetPB48 As System.Windows.Forms.Button
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents TxtPB48 As System.Windows.Forms.TextBox
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB47 As System.Windows.Forms.Button
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents TxtPB47 As System.Windows.Forms.TextBox
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB46 As System.Windows.Forms.Button
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents TxtPB46 As System.Windows.Forms.TextBox
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB45 As System.Windows.Forms.Button
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents TxtPB45 As System.Windows.Forms.TextBox
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB44 As System.Windows.Forms.Button
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents TxtPB44 As System.Windows.Forms.TextBox
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB43 As System.Windows.Forms.Button
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents TxtPB43 As System.Windows.Forms.TextBox
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB42 As System.Windows.Forms.Button
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents TxtPB42 As System.Windows.Forms.TextBox
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB41 As System.Windows.Forms.Button
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents TxtPB41 As System.Windows.Forms.TextBox
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB40 As System.Windows.Forms.Button
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents TxtPB40 As System.Windows.Forms.TextBox
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB39 As System.Windows.Forms.Button
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents TxtPB39 As System.Windows.Forms.TextBox
    Friend WithEvents Label155 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB38 As System.Windows.Forms.Button
    Friend WithEvents Label156 As System.Windows.Forms.Label
    Friend WithEvents TxtPB38 As System.Windows.Forms.TextBox
    Friend WithEvents Label157 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB37 As System.Windows.Forms.Button
    Friend WithEvents Label158 As System.Windows.Forms.Label
    Friend WithEvents TxtPB37 As System.Windows.Forms.TextBox
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB36 As System.Windows.Forms.Button
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents TxtPB36 As System.Windows.Forms.TextBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    ''' <summary>
    ''' The PB fields are declared in descending order, so nothing here depends on declaration
    ''' order.
    ''' </summary>
    Friend WithEvents CmdSetPB35 As System.Windows.Forms.Button
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents TxtPB35 As System.Windows.Forms.TextBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB34 As System.Windows.Forms.Button
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents TxtPB34 As System.Windows.Forms.TextBox
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB33 As System.Windows.Forms.Button
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents TxtPB33 As System.Windows.Forms.TextBox
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB32 As System.Windows.Forms.Button
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents TxtPB32 As System.Windows.Forms.TextBox
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB31 As System.Windows.Forms.Button
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents TxtPB31 As System.Windows.Forms.TextBox
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB30 As System.Windows.Forms.Button
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents TxtPB30 As System.Windows.Forms.TextBox
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB29 As System.Windows.Forms.Button
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents TxtPB29 As System.Windows.Forms.TextBox
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB28 As System.Windows.Forms.Button
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents TxtPB28 As System.Windows.Forms.TextBox
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents CmdSetPB27 As System.Windows.Forms.Button
    Friend WithEvents Label130 As System.Windows.Forms.Label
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
    ''' <summary>
    ''' A handler shared by several Set buttons can recover the index from the sender's Name.
    ''' "CmdSetPB" is 8 characters, so "CmdSetPB24".Substring(8) gives "24", and
    ''' "TxtPB24".Substring(5) gives the same digits for the box.
    ''' </summary>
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
    ''' <summary>
    ''' Index 12 follows the same button, box and two-label pattern as every other PB index. The
    ''' Label numbers are out of step with the index here too (Label86 and Label87).
    ''' </summary>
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
    ''' <summary>
    ''' The PB boxes and Set buttons are separate fields, TxtPB1 to TxtPB48 and CmdSetPB1 to
    ''' CmdSetPB48, not an array. Code that walks them builds each name, e.g. "TxtPB" &amp; 7, and
    ''' calls Controls.Find(name, True); True is needed so controls inside nested containers are
    ''' found. The Label numbers do not follow the PB index.
    ''' </summary>
    Friend WithEvents CmdSetPB1 As System.Windows.Forms.Button
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents TxtPB1 As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents CmdReadXL As System.Windows.Forms.Button
    ''' <summary>
    ''' When a ListView is refilled many times, Items.Clear followed by BeginUpdate and EndUpdate
    ''' around the adds avoids a redraw per row.
    ''' </summary>
    Friend WithEvents LVXL As System.Windows.Forms.ListView

    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached. Handlers run on whichever thread raises
    ''' the event, so if a network thread raises it, a handler that touches controls has to marshal
    ''' to the UI thread.
    ''' </summary>
    Public Event ReceiveD As ReceiveDEventHandler   '触发TCP接收到的事件，向用户提示
    ''' <summary>
    ''' A Boolean field starts as False, so the form begins with the network service treated as not
    ''' started. Nothing in these declarations ties this flag to whether UDP or TCP holds an object.
    ''' </summary>
    Private ServerStarted As Boolean        '表示网络服务是否已启动
    ''' <summary>
    ''' Holds the UDPServer object itself and stays Nothing until one is assigned. TCP below works
    ''' the same way with a TCPServer.
    ''' </summary>
    Private UDP As UDPServer                '服务器使用的监听端口号
    Private TCP As TCPServer                '服务器使用的监听端口号
    ''' <summary>
    ''' A String field starts as Nothing, not "". VB's = operator treats Nothing as equal to "", but
    ''' calling a method such as Length on Nothing throws NullReferenceException.
    ''' </summary>
    Private SelectedID As String            '当前被选择的地址码

    '通道检测用变量
    ''' <summary>
    ''' Integers default to 0, so StartAddr, StopAddr and SearchAddr all read 0 until a search sets
    ''' them.
    ''' </summary>
    Private StartAddr As Integer    '开始地址
    ''' <summary>
    ''' If a range is walked with For i = StartAddr To StopAddr, both ends are included: 1 to 5
    ''' makes five passes, and a StopAddr below StartAddr makes none.
    ''' </summary>
    Private StopAddr As Integer     '结束地址
    ''' <summary>
    ''' SearchAddr is a separate field from StartAddr and StopAddr, so it can hold the current
    ''' position between steps. It is 0 before any search runs.
    ''' </summary>
    Private SearchAddr As Integer   '当前搜索到的地址

    '数据采集定义变量
    ''' <summary>
    ''' A thread whose IsBackground stays False keeps the process running after the form closes,
    ''' until its method returns. Controls may not be touched directly from it; changes go through
    ''' the form's Invoke or BeginInvoke.
    ''' </summary>
    Private ComPortThread As Thread         '后台运行通信端口线程
    ''' <summary>
    ''' ManualResetEvent stays signalled after Set until Reset is called. One Set releases every
    ''' waiting thread, and later waits pass straight through until Reset makes them block again.
    ''' </summary>
    Private ManualReset As Threading.ManualResetEvent
    ''' <summary>
    ''' Same rules as ComPortThread: a foreground thread unless IsBackground is set, and no direct
    ''' access to controls.
    ''' </summary>
    Private CollectThread As Thread         '采集线程
    ''' <summary>
    ''' DataTable is not safe for writes from two threads at once, and a thread reading while
    ''' another adds rows needs the same lock.
    ''' </summary>
    Private Dtable As DataTable             '从数据库中已有的测试数据

    '设置控件状态

    Private mShowMsgStr As ShowMsgStr
    Private mShowOutData As ShowOutData
    Private mShowXLData As ShowXLData
    Private mChangeText As ChangeText

End Class
