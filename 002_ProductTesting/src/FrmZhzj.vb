' Declares the controls and shared state of a Windows Forms form whose layout the designer
' maintains. The controls cover network settings, four alarm flags with a separate buzzer flag, 64
' numbered current-limit boxes, a date-and-time panel, two groups of three readout boxes, several
' ListViews for fetched records, and a client IP and port entry. The other fields hold state that
' the form's methods share: TCP, GPRS and UDP server objects, a client socket, the selected
' terminal, an address range, two Thread fields with a ManualResetEvent, and fields used to update
' the display from other threads.
Imports System.Math
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Threading
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmZhzj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The DesignerGenerated attribute marks this class as one the Windows Forms designer edits.
    ''' The designer rewrites the control declarations whenever the form layout changes.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls. WithEvents lets a method
    ''' attach to their events with a Handles clause, and assigning a different control to the field
    ''' moves those handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents txtDefGate As System.Windows.Forms.TextBox
    Friend WithEvents lblDefGate As System.Windows.Forms.Label
    Friend WithEvents BtnSetNet As System.Windows.Forms.Button
    Friend WithEvents BtnReadNet As System.Windows.Forms.Button
    ''' <summary>
    ''' A CheckBox reports its state through Checked. When ThreeState is enabled, CheckState can
    ''' also be Indeterminate, and Checked then still reads as True.
    ''' </summary>
    Friend WithEvents ChkReset As System.Windows.Forms.CheckBox
    Friend WithEvents lblReset As System.Windows.Forms.Label
    ''' <summary>
    ''' Declaring the field creates no control, so it stays Nothing until an instance is assigned. A
    ''' TabPage only appears once it has been added to a TabControl's TabPages collection.
    ''' </summary>
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The current-limit text boxes are suffixed 0 through 63, one box for each number with none
    ''' skipped, which makes 64 boxes. Their declaration order does not follow the suffix. Any code
    ''' that maps a box to a slot should use the suffix, not its position in this list.
    ''' </summary>
    Friend WithEvents GroupIexceed As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Controls placed inside a GroupBox are its children, so disabling or hiding the group
    ''' disables or hides every control in it at once.
    ''' </summary>
    Friend WithEvents GroupA As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The alarm check boxes are numbered from 1 to 4, while the port sets and CmbSetVerfy0 and
    ''' CmbSetBTL0 start at 0. Code that indexes them has to allow for that offset.
    ''' </summary>
    Friend WithEvents chkAlarm1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The alarm boxes are separate fields rather than an array, so code that treats them as a set
    ''' has to name each one. An array built as {chkAlarm1, chkAlarm2, chkAlarm3, chkAlarm4} puts
    ''' chkAlarm1 at index 0 and chkAlarm4 at index 3.
    ''' </summary>
    Friend WithEvents chkAlarm2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlarm3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlarm4 As System.Windows.Forms.CheckBox
    Friend WithEvents BtnReadAlarm As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' V_lack and V_exceed, like every TextBox here, hold text rather than numbers. CDbl or CInt
    ''' throws InvalidCastException on an empty or non-numeric entry: CDbl("") fails, while
    ''' CDbl("12.5") gives 12.5 under a culture that uses a period as the decimal separator.
    ''' </summary>
    Friend WithEvents V_lack As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents V_exceed As System.Windows.Forms.TextBox
    Friend WithEvents Label166 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each current-limit box sits between two labels in this list, as here with Label166,
    ''' txtIexceed63 and Label167. The label numbers do not follow the box suffix: txtIexceed0 sits
    ''' between Label22 and Label23, and txtIexceed1 between Label24 and Label25.
    ''' </summary>
    Friend WithEvents txtIexceed63 As System.Windows.Forms.TextBox
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed50 As System.Windows.Forms.TextBox
    Friend WithEvents Label169 As System.Windows.Forms.Label
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed37 As System.Windows.Forms.TextBox
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed24 As System.Windows.Forms.TextBox
    Friend WithEvents Label173 As System.Windows.Forms.Label
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed12 As System.Windows.Forms.TextBox
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents Label158 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed62 As System.Windows.Forms.TextBox
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents Label160 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed61 As System.Windows.Forms.TextBox
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed60 As System.Windows.Forms.TextBox
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed51 As System.Windows.Forms.TextBox
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed49 As System.Windows.Forms.TextBox
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed48 As System.Windows.Forms.TextBox
    Friend WithEvents Label153 As System.Windows.Forms.Label
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed47 As System.Windows.Forms.TextBox
    Friend WithEvents Label155 As System.Windows.Forms.Label
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed38 As System.Windows.Forms.TextBox
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed36 As System.Windows.Forms.TextBox
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed35 As System.Windows.Forms.TextBox
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed34 As System.Windows.Forms.TextBox
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed25 As System.Windows.Forms.TextBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed23 As System.Windows.Forms.TextBox
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed22 As System.Windows.Forms.TextBox
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed21 As System.Windows.Forms.TextBox
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed11 As System.Windows.Forms.TextBox
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed10 As System.Windows.Forms.TextBox
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed9 As System.Windows.Forms.TextBox
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed8 As System.Windows.Forms.TextBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    ''' <summary>
    ''' Building a name such as "txtIexceed" &amp; i and searching Controls finds a box through its
    ''' Name property, which this field declaration does not set. The field name and Name must agree
    ''' before such a lookup can reach slot i.
    ''' </summary>
    Friend WithEvents txtIexceed59 As System.Windows.Forms.TextBox
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed58 As System.Windows.Forms.TextBox
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed57 As System.Windows.Forms.TextBox
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed56 As System.Windows.Forms.TextBox
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed55 As System.Windows.Forms.TextBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed54 As System.Windows.Forms.TextBox
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed53 As System.Windows.Forms.TextBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed52 As System.Windows.Forms.TextBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed46 As System.Windows.Forms.TextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed45 As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed44 As System.Windows.Forms.TextBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed43 As System.Windows.Forms.TextBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed42 As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed41 As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed40 As System.Windows.Forms.TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed39 As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed33 As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed32 As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed31 As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed30 As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed29 As System.Windows.Forms.TextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed28 As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed27 As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed26 As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed20 As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed19 As System.Windows.Forms.TextBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed18 As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed17 As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed16 As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed15 As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed14 As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed13 As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed7 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed6 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed5 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed4 As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed3 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed2 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtIexceed1 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' Slot 0 is the lowest suffix and slot 63 the highest, so For i = 0 To 63 visits all 64 boxes
    ''' once each. A loop starting at 1 would miss this box.
    ''' </summary>
    Friend WithEvents txtIexceed0 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label156 As System.Windows.Forms.Label
    Friend WithEvents txtDef As System.Windows.Forms.TextBox
    Friend WithEvents BtnReset As System.Windows.Forms.Button
    ''' <summary>
    ''' chkBuzz is a field of its own, apart from chkAlarm1 to chkAlarm4. Code that loops over the
    ''' four alarm boxes therefore leaves it out and has to read it separately.
    ''' </summary>
    Friend WithEvents chkBuzz As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSetAlarm As System.Windows.Forms.Button
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' BntSetSave and BntReadSave use the prefix Bnt rather than Btn. A Handles clause must name
    ''' the field exactly as declared, and a search for the Btn prefix will not find these two.
    ''' </summary>
    Friend WithEvents BntSetSave As System.Windows.Forms.Button
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Gtime208 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtnSetTime208 As System.Windows.Forms.Button
    Friend WithEvents BtnReadTime208 As System.Windows.Forms.Button
    ''' <summary>
    ''' With AutoCheck on, which is the default, RadioButtons that share a parent container are
    ''' mutually exclusive. Checking RadioButton4 unchecks RadioButton3, so reading one of them is
    ''' enough to tell which is chosen.
    ''' </summary>
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The date and time are split across separate boxes for year, month, day, hour, minute, second
    ''' and week. Visual Basic identifiers are case-insensitive, so a new field named TxtWeek would
    ''' clash with txtWeek.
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
    ''' If the year, month, day, hour, minute and second boxes are combined into a DateTime,
    ''' out-of-range parts throw ArgumentOutOfRangeException. For example, month 13, or day 30 with
    ''' month 2, cannot form a date.
    ''' </summary>
    Friend WithEvents TxtYear As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox does not derive its value from other boxes. Nothing in these declarations keeps
    ''' the week box consistent with the day, month and year.
    ''' </summary>
    Friend WithEvents txtWeek As System.Windows.Forms.TextBox
    Friend WithEvents lblWeek As System.Windows.Forms.Label
    Friend WithEvents BntReadSave As System.Windows.Forms.Button
    Friend WithEvents txtLMinute As System.Windows.Forms.TextBox
    Friend WithEvents Label177 As System.Windows.Forms.Label
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents txtSHour As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Labels display text but take no keyboard input. The values shown in LblDW12 and LblDW13
    ''' change only when code assigns their Text.
    ''' </summary>
    Friend WithEvents LblDW13 As System.Windows.Forms.Label
    Friend WithEvents TxtQ As System.Windows.Forms.TextBox
    Friend WithEvents TxtP As System.Windows.Forms.TextBox
    Friend WithEvents Label199 As System.Windows.Forms.Label
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents Label202 As System.Windows.Forms.Label
    Friend WithEvents LblDW12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The boxes are declared in c, b, a order, but declaration order has no effect on the screen.
    ''' Position comes from each control's Location and keyboard order from its TabIndex.
    ''' </summary>
    Friend WithEvents TxtIc As System.Windows.Forms.TextBox
    Friend WithEvents TxtIb As System.Windows.Forms.TextBox
    Friend WithEvents TxtIa As System.Windows.Forms.TextBox
    Friend WithEvents Label203 As System.Windows.Forms.Label
    Friend WithEvents Label204 As System.Windows.Forms.Label
    Friend WithEvents Label205 As System.Windows.Forms.Label
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtUc As System.Windows.Forms.TextBox
    Friend WithEvents TxtUb As System.Windows.Forms.TextBox
    Friend WithEvents TxtUa As System.Windows.Forms.TextBox
    Friend WithEvents Label206 As System.Windows.Forms.Label
    Friend WithEvents Label207 As System.Windows.Forms.Label
    Friend WithEvents Label208 As System.Windows.Forms.Label
    Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
    Friend WithEvents Label231 As System.Windows.Forms.Label
    Friend WithEvents txtLRD As System.Windows.Forms.TextBox
    Friend WithEvents Label229 As System.Windows.Forms.Label
    ''' <summary>
    ''' Until the user picks an item, a ComboBox's SelectedIndex is -1 and SelectedItem is Nothing.
    ''' Code that reads cmbLRD, cmbDFD or cmbSDD has to handle that case before using the selection.
    ''' </summary>
    Friend WithEvents cmbLRD As System.Windows.Forms.ComboBox
    Friend WithEvents BtnReadLRD As System.Windows.Forms.Button
    Friend WithEvents Label61 As System.Windows.Forms.Label
    ''' <summary>
    ''' The LRD, DFD and SDD groups each combine a text box, a combo box, a read button and a
    ''' ListView.
    ''' </summary>
    Friend WithEvents LvLRD As System.Windows.Forms.ListView
    Friend WithEvents txtDFD As System.Windows.Forms.TextBox
    Friend WithEvents Label232 As System.Windows.Forms.Label
    Friend WithEvents Label233 As System.Windows.Forms.Label
    Friend WithEvents cmbDFD As System.Windows.Forms.ComboBox
    Friend WithEvents BtnReadDFD As System.Windows.Forms.Button
    Friend WithEvents Label234 As System.Windows.Forms.Label
    ''' <summary>
    ''' LVDFD capitalizes its prefix differently from LvLRD and LvSDD. Because Visual Basic
    ''' identifiers ignore case, a new field named LvDFD would clash with this one.
    ''' </summary>
    Friend WithEvents LVDFD As System.Windows.Forms.ListView
    Friend WithEvents txtSDD As System.Windows.Forms.TextBox
    Friend WithEvents Label235 As System.Windows.Forms.Label
    Friend WithEvents Label236 As System.Windows.Forms.Label
    Friend WithEvents cmbSDD As System.Windows.Forms.ComboBox
    Friend WithEvents BtnReadSDD As System.Windows.Forms.Button
    Friend WithEvents Label237 As System.Windows.Forms.Label
    Friend WithEvents LvSDD As System.Windows.Forms.ListView
    ''' <summary>
    ''' The HAR set has a text box, a read button and a ListView but no combo box, unlike the three
    ''' sets above it.
    ''' </summary>
    Friend WithEvents txtHAR As System.Windows.Forms.TextBox
    Friend WithEvents Label238 As System.Windows.Forms.Label
    Friend WithEvents BtnReadHAR As System.Windows.Forms.Button
    Friend WithEvents Label240 As System.Windows.Forms.Label
    Friend WithEvents LvHAR As System.Windows.Forms.ListView
    Friend WithEvents Label242 As System.Windows.Forms.Label
    Friend WithEvents txtDateTime As System.Windows.Forms.TextBox
    Friend WithEvents Label241 As System.Windows.Forms.Label
    ''' <summary>
    ''' ListView.Items.Clear removes the rows but keeps the Columns collection, so clearing LvHAC
    ''' between reads keeps its headers. In Details view, subitems beyond the number of columns are
    ''' not shown.
    ''' </summary>
    Friend WithEvents LvHAC As System.Windows.Forms.ListView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSGprsE As System.Windows.Forms.Button
    Friend WithEvents BtnRGprsE As System.Windows.Forms.Button
    Friend WithEvents chkGprsE As System.Windows.Forms.CheckBox
    Friend WithEvents BtnClear As System.Windows.Forms.Button
    Friend WithEvents PassWordError As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    ''' <summary>
    ''' TVAddr is a ListBox, not a TreeView, despite its prefix. Its items are plain objects in a
    ''' single flat list, with no nodes or children.
    ''' </summary>
    Friend WithEvents TVAddr As System.Windows.Forms.ListBox
    ''' <summary>
    ''' A port typed here is text and must become a number from 0 to 65535 before TcpClient can use
    ''' it. "8080" gives a valid port, while "70000" parses as an Integer but makes
    ''' TcpClient.Connect throw ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents TxtClientPort As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    ''' <summary>
    ''' If this text is passed to TcpClient.Connect as a host, a name that cannot be resolved raises
    ''' SocketException when the connection is attempted, not when the text is typed.
    ''' </summary>
    Friend WithEvents TxtClientIP As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Button1 keeps the designer's default name. A Handles Button1.Click clause depends on that
    ''' exact name, so renaming the field means renaming it in every Handles clause as well.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button

    '定义WEB后台上载的事件。
    Private Event ReceiveD As ReceiveDEventHandler

#Region "建立通道"
    ''' <summary>
    ''' Boolean fields start as False. Until code sets this flag, the state it tracks reads as not
    ''' started.
    ''' </summary>
    Private ServerStarted As Boolean ''定义前置机是否已经启动
    ''' <summary>
    ''' The GPRS server and the Ethernet server are held in separate fields. Assigning or clearing
    ''' one does not touch the other.
    ''' </summary>
    Private Gprs_Tcp As TCPServer '定义GPRS TCPIP服务器机制
    Private Tcp_Server As TCPServer '定义以太网TCPIP服务器机制
    ''' <summary>
    ''' A TcpClient owns an open socket until Close or Dispose is called. Replacing this field
    ''' without closing the old client leaves the old connection open.
    ''' </summary>
    Private Tcp_Client As System.Net.Sockets.TcpClient '定义以太网TCPIP的客户端机制
    Private UDP As UDPServer '定义UDP机制

    ''' <summary>
    ''' 保存当前所选GPRS终端的ID。
    ''' </summary>
    ''' <remarks></remarks>
    Private SelectedID As Long '应该可以通过SelectedIndex过去，但是那样导致代码逻辑上的耦合。
    ''' <summary>
    ''' 当前选定的GPRS口的IP地址
    ''' </summary>
    ''' <remarks></remarks>
    Private mSelectIP As String '通过IP来缩小查找的范围。
    ''' <summary>
    ''' 当前选定的GPRS口的端口
    ''' </summary>
    ''' <remarks></remarks>
    Private mSelectPort As String '通过IP和端口来确定唯一的GPRS连接。
#End Region

#Region "单表数据保存"
    ''' <summary>
    ''' Integer fields start at 0, so before assignment StartAddr and StopAddr are both 0 and For i
    ''' = StartAddr To StopAddr runs once, with i = 0. With StartAddr 5 and StopAddr 3 the same loop
    ''' runs zero times, because the default step is +1.
    ''' </summary>
    Private StartAddr As Integer '起始地址
    Private StopAddr As Integer '停止地址
    ''' <summary>
    ''' SearchAddr is held apart from the range bounds. Nothing in these declarations keeps it
    ''' between StartAddr and StopAddr.
    ''' </summary>
    Private SearchAddr As Integer '搜索的地址
    '循环检测采集断电后在历史事件中添加同一事件关闭事件
    '定义打印数据的队列
    '定义读串口数据的线程
    Private ComPortThread As Thread
    ''' <summary>
    ''' A ManualResetEvent stays signaled after Set until Reset is called, and while signaled it
    ''' releases every waiting thread at once. An AutoResetEvent would let only one waiter through
    ''' per Set. The field is Nothing until an instance is created, so waiting on it before then
    ''' throws.
    ''' </summary>
    Private ManualReset As ManualResetEvent
    '定义循环采集数据的线程
    Private CollectThread As Thread
    '定义循环检测采集的时间间隔

#End Region

#Region "多线程显示数据"
    ''' <summary>
    ''' At class level, Dim declares Private fields, the same as the Private declarations above.
    ''' Controls may only be changed from the thread that created them, so a background thread that
    ''' updates the display must go through Control.Invoke or BeginInvoke.
    ''' </summary>
    Dim mShowMsgStr As ShowMsgStr
    ''' <summary>
    ''' mShowRealData and the fields after it are declared without WithEvents, so none of them can
    ''' be named in a Handles clause. Handlers for any events they raise must be attached with
    ''' AddHandler.
    ''' </summary>
    Dim mShowRealData As ShowRealData
    Dim mChangeText As ChangeText
    Dim mHARText As HARText
    Dim mFreezeData As FreezeData
#End Region
    '初始化序号选择
    ''' <summary>
    ''' 记录单表搜表时有电流的节点
    ''' </summary>
    ''' <remarks></remarks>
    Private NowTreeNode As TreeNode

End Class
