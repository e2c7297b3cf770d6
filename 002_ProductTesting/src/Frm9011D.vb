' Declares the controls and working state of a Windows Forms form. Every control is a Friend
' WithEvents field, so any code in the assembly can reach it, and any Handles clause in the class
' follows whichever instance the field holds. Most of the controls are TxtWarnS and TxtWarnX text
' boxes paired by trailing digits, each group with a Read and a Set button. Around them sit
' radio-button groups, check boxes, combo boxes, list views and link labels. After the controls
' come a private event, fields typed UDPServer and TCPServer, two Thread fields, a
' ManualResetEvent, an address range and the currently chosen ListView item.
Imports System.Threading
Imports System.Net.Sockets
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports Aspose.Cells

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm9011D
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field here is Nothing until an instance is assigned to it. Assigning a new
    ''' control to a WithEvents field detaches the Handles-clause handlers from the old object and
    ''' attaches them to the new one, so a control created at run time and stored here keeps the
    ''' same event wiring.
    ''' </summary>
    Friend WithEvents TxtAuto As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' Button2, and Button4 to Button6 further down, carry only a number. What each one does has to
    ''' be read from the handler that names it in a Handles clause, not from the name.
    ''' </summary>
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Handles binds by field name, so renaming BtnSetMode or BtnReadMODE means renaming every
    ''' Handles clause that mentions it. Visual Basic compares names without regard to case, so
    ''' BtnReadMODE and BtnReadMode are the same field.
    ''' </summary>
    Friend WithEvents BtnSetMode As System.Windows.Forms.Button
    Friend WithEvents BtnReadMODE As System.Windows.Forms.Button
    ''' <summary>
    ''' A control placed on a TabPage exists and keeps its property values while another page is
    ''' shown. Code can therefore read or set the fields on TabPage6, TabPage9 and TabPage10
    ''' whichever tab is visible.
    ''' </summary>
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Visual Basic identifiers ignore case. These names with a lowercase s or x would clash with
    ''' any TxtWarnS5 or TxtWarnX5 field carrying the same digits, so new names must differ by more
    ''' than case.
    ''' </summary>
    Friend WithEvents TxtWarnx56 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarns56 As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each TxtWarns box in this group has a TxtWarnx box with the same trailing digits, 50 through
    ''' 56, which makes seven pairs in all. Code that walks the pairs by suffix has to keep to that
    ''' range.
    ''' </summary>
    Friend WithEvents TxtWarnx55 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnx54 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnx53 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarns55 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TxtWarns54 As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TxtWarns53 As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    ''' <summary>
    ''' BtnSetSX and BtnReadSX are the first of four Set and Read button pairs. The SX1, SX2 and SX3
    ''' pairs follow, one for each of the later TxtWarn groups.
    ''' </summary>
    Friend WithEvents BtnSetSX As System.Windows.Forms.Button
    Friend WithEvents BtnReadSX As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is always a String, and it is empty when nothing has been typed. Val turns
    ''' empty or non-numeric text into 0, while CInt and Integer.Parse throw on it, so the
    ''' conversion chosen decides what a blank threshold box means.
    ''' </summary>
    Friend WithEvents TxtWarnx52 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnx51 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnx50 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarns52 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TxtWarns51 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TxtWarns50 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    ''' <summary>
    ''' ChkFX, ChkFW, ChkYX and ChkDP are independent check boxes, not radio buttons, so any
    ''' combination of them can be ticked at once. Reading the full set means testing Checked on
    ''' each one.
    ''' </summary>
    Friend WithEvents GJDQ As System.Windows.Forms.GroupBox
    Friend WithEvents ChkFX As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFW As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSetJDQ As System.Windows.Forms.Button
    Friend WithEvents BtnReadJDQ As System.Windows.Forms.Button
    ''' <summary>
    ''' TxtMC accepts typing, while LblMC is a Label the user cannot edit, so only TxtMC can carry
    ''' user input.
    ''' </summary>
    Friend WithEvents TxtMC As System.Windows.Forms.TextBox
    Friend WithEvents LblMC As System.Windows.Forms.Label
    Friend WithEvents ChkYX As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDP As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A CheckedListBox keeps checked state separate from selection. CheckedItems and
    ''' GetItemChecked report the ticks, while SelectedItem reports only the highlighted row.
    ''' </summary>
    Friend WithEvents CBWarn As System.Windows.Forms.CheckedListBox
    Friend WithEvents TxtFWYS As System.Windows.Forms.TextBox
    Friend WithEvents TxtCFYS As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' CmbJDQ reports SelectedIndex -1 when nothing is chosen. With the default DropDown style its
    ''' Text can also hold typed input that matches no item, so code that indexes Items by
    ''' SelectedIndex must handle -1.
    ''' </summary>
    Friend WithEvents CmbJDQ As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LblDlzz As System.Windows.Forms.Label
    ''' <summary>
    ''' LvDlzz.SelectedItems is empty when no row is selected, so taking item 0 without first
    ''' checking Count throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents LvDlzz As System.Windows.Forms.ListView
    ''' <summary>
    ''' These check boxes report Checked as a Boolean. If ThreeState is switched on, an
    ''' Indeterminate box also reports Checked as True, so CheckState is the property to test when
    ''' the third state matters.
    ''' </summary>
    Friend WithEvents Cbbjsxxsjclfs As System.Windows.Forms.CheckBox
    Friend WithEvents Cbjzkglbwzdsc As System.Windows.Forms.CheckBox
    Friend WithEvents Cbjzyxbjzdsc As System.Windows.Forms.CheckBox
    Friend WithEvents TxtIAveCalTime As System.Windows.Forms.TextBox
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GclearDN As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The LblClearDN controls are LinkLabels as well, so the same choice between LinkClicked and
    ''' Click applies.
    ''' </summary>
    Friend WithEvents LblClearDN4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblClearDN3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblClearDN2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblClearDN1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LblClearDN0 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' The TxtSetDND boxes and the LblDN labels run from 0 to 3, four of each, while the LblClearDN
    ''' links run from 0 to 4. A loop sized for one set therefore does not fit the other.
    ''' </summary>
    Friend WithEvents BtnReadDND As System.Windows.Forms.Button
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
    ''' <summary>
    ''' TxtPWD.Text returns the characters as typed even when a PasswordChar masks them on screen,
    ''' because masking changes only the display.
    ''' </summary>
    Friend WithEvents BtnSetPWD As System.Windows.Forms.Button
    Friend WithEvents TxtPWD As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbC As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons exclude one another only among children of the same parent, so each
    ''' Positive/Reverse pair needs a container of its own. If one button is moved to another
    ''' parent, both buttons of the pair can be checked at once.
    ''' </summary>
    Friend WithEvents RdoCReverse As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' With a pair of two, reading RdoAPositive.Checked alone is enough only if one button of the
    ''' pair is always checked. When neither is checked, False from the Positive button does not
    ''' mean that Reverse was chosen.
    ''' </summary>
    Friend WithEvents RdoCPositive As System.Windows.Forms.RadioButton
    Friend WithEvents GbB As System.Windows.Forms.GroupBox
    Friend WithEvents RdoBReverse As System.Windows.Forms.RadioButton
    Friend WithEvents RdoBPositive As System.Windows.Forms.RadioButton
    Friend WithEvents GbA As System.Windows.Forms.GroupBox
    Friend WithEvents RdoAReverse As System.Windows.Forms.RadioButton
    Friend WithEvents RdoAPositive As System.Windows.Forms.RadioButton
    Friend WithEvents LblIAveCalTime As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The 1x group has 11 pairs, with suffixes 10 to 19 plus 110. Each TxtWarnS box has a TxtWarnX
    ''' box with the same digits.
    ''' </summary>
    Friend WithEvents TxtWarnX16 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX15 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX14 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS16 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS15 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS14 As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX13 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS13 As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    ''' <summary>
    ''' The trailing digits in these names have no separator, so TxtWarnX110 can be read as 1
    ''' followed by 10 or as 11 followed by 0. Before adding a field, check that its name does not
    ''' already exist.
    ''' </summary>
    Friend WithEvents TxtWarnX110 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS110 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX19 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX18 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX17 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS19 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS18 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS17 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents BtnSetSX1 As System.Windows.Forms.Button
    Friend WithEvents BtnReadSX1 As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX12 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX11 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX10 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS12 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS11 As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS10 As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents LabelBBH As System.Windows.Forms.Label
    Friend WithEvents LblBBH As System.Windows.Forms.Label
    ''' <summary>
    ''' TxtDemandMeterTime and TxtIAveCalTime also hold numbers as text, so the same care over empty
    ''' or non-numeric input applies when they are converted.
    ''' </summary>
    Friend WithEvents TxtDemandMeterTime As System.Windows.Forms.TextBox
    Friend WithEvents LblDemandMeterTime As System.Windows.Forms.Label
    Friend WithEvents GbDnmckz0 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' With four buttons in one group, the choice is read by testing each Checked in turn. When all
    ''' four are False no test matches, so the code that reads them needs a default.
    ''' </summary>
    Friend WithEvents Rdo0Fxwg As System.Windows.Forms.RadioButton
    Friend WithEvents Rdo0Zxwg As System.Windows.Forms.RadioButton
    Friend WithEvents Rdo0Fxyg As System.Windows.Forms.RadioButton
    Friend WithEvents Rdo0Zxyg As System.Windows.Forms.RadioButton
    Friend WithEvents GbSysConType As System.Windows.Forms.GroupBox
    Friend WithEvents Rdo3X3X As System.Windows.Forms.RadioButton
    Friend WithEvents Rdo3X4X As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The order of declarations here says nothing about which group box a button sits in. That is
    ''' decided where the controls are added to their containers, so moving a button changes which
    ''' others it switches off.
    ''' </summary>
    Friend WithEvents Rdo1Fxwg As System.Windows.Forms.RadioButton
    Friend WithEvents Rdo1Zxwg As System.Windows.Forms.RadioButton
    Friend WithEvents Rdo1Fxyg As System.Windows.Forms.RadioButton
    Friend WithEvents GbDnmckz1 As System.Windows.Forms.GroupBox
    Friend WithEvents Rdo1Zxyg As System.Windows.Forms.RadioButton
    Friend WithEvents GbYxkz As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Setting Checked from code raises CheckedChanged on both the button turned on and the button
    ''' turned off. A handler bound to both buttons therefore runs twice for a single change.
    ''' </summary>
    Friend WithEvents RdoAverage As System.Windows.Forms.RadioButton
    Friend WithEvents RdoInstant As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    ''' <summary>
    ''' The 3x group has 22 pairs, with suffixes 30 to 39 and 310 to 321. The declarations are not
    ''' in numeric order, so a search by eye should not stop at the first gap.
    ''' </summary>
    Friend WithEvents TxtWarnX321 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX320 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX319 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX318 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX317 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX316 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX30 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX315 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX310 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX35 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX34 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS321 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS320 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS319 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS30 As System.Windows.Forms.TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS318 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS317 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS316 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS315 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS310 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS35 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS34 As System.Windows.Forms.TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX39 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX38 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX37 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS39 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS38 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS37 As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX36 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS36 As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX314 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS314 As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX313 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX312 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX311 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS313 As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS312 As System.Windows.Forms.TextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS311 As System.Windows.Forms.TextBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents BtnSetSX2 As System.Windows.Forms.Button
    Friend WithEvents BtnReadSX2 As System.Windows.Forms.Button
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX33 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX32 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX31 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS33 As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS32 As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS31 As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    ''' <summary>
    ''' Changing SelectedIndex in code raises SelectedIndexChanged just as a user's choice does, so
    ''' a handler on CbParaColType also runs when the form sets the box itself.
    ''' </summary>
    Friend WithEvents CbParaColType As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The capital L in BtnCLearDemand makes no difference to Visual Basic, so BtnClearDemand names
    ''' the same field. A case-sensitive text search, however, will miss it.
    ''' </summary>
    Friend WithEvents BtnCLearDemand As System.Windows.Forms.Button
    Friend WithEvents LblParaColType As System.Windows.Forms.Label
    ''' <summary>
    ''' In Details view a ListView shows no text until its Columns collection has entries, and each
    ''' SubItem fills the column at its own index.
    ''' </summary>
    Friend WithEvents LvXwj As System.Windows.Forms.ListView
    Friend WithEvents LblXw As System.Windows.Forms.Label
    Friend WithEvents CbXw As System.Windows.Forms.ComboBox
    Friend WithEvents GbXwj As System.Windows.Forms.GroupBox
    Friend WithEvents BtnReadXwj As System.Windows.Forms.Button
    Friend WithEvents LblDN As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    ''' <summary>
    ''' The 4x group has 25 pairs, with suffixes 40 to 49 and 410 to 424. That is three more than
    ''' the 3x group, so code written for one group cannot be reused on the other just by changing
    ''' the prefix.
    ''' </summary>
    Friend WithEvents TxtWarnX421 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX420 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX419 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX418 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX417 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX416 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX40 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX415 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX410 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX45 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX44 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS421 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS420 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS419 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS40 As System.Windows.Forms.TextBox
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS418 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS417 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS416 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS415 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS410 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS45 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS44 As System.Windows.Forms.TextBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX49 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX48 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX47 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS49 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS48 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS47 As System.Windows.Forms.TextBox
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX46 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS46 As System.Windows.Forms.TextBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX414 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS414 As System.Windows.Forms.TextBox
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX413 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX412 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX411 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS413 As System.Windows.Forms.TextBox
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS412 As System.Windows.Forms.TextBox
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS411 As System.Windows.Forms.TextBox
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents BtnSetSX3 As System.Windows.Forms.Button
    Friend WithEvents BtnReadSX3 As System.Windows.Forms.Button
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnX43 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX42 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX41 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS43 As System.Windows.Forms.TextBox
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS42 As System.Windows.Forms.TextBox
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents TxtWarnS41 As System.Windows.Forms.TextBox
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    ''' <summary>
    ''' Suffixes 422 to 424 are the three in the 4x group that have no counterpart in the 3x group,
    ''' which ends at 321.
    ''' </summary>
    Friend WithEvents TxtWarnX424 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX423 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnX422 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS424 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS423 As System.Windows.Forms.TextBox
    Friend WithEvents TxtWarnS422 As System.Windows.Forms.TextBox
    Friend WithEvents LabelModeName As System.Windows.Forms.Label
    ''' <summary>
    ''' LabelModeName and LblModeName are separate labels, and so are LabelBBH and LblBBH above.
    ''' </summary>
    Friend WithEvents LblModeName As System.Windows.Forms.Label
    Friend WithEvents BtnSetDN As System.Windows.Forms.Button
    ''' <summary>
    ''' LinkLabel1 raises LinkClicked only when its link text is clicked, and Click for a click
    ''' anywhere on the control. A handler attached to the wrong event either misses clicks or fires
    ''' off the link.
    ''' </summary>
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button

    ''' <summary>
    ''' Because the event is Private, only code inside Frm9011D can raise it or handle it.
    ''' RaiseEvent with no handler attached does nothing, so a missing AddHandler or Handles clause
    ''' fails silently.
    ''' </summary>
    Private Event ReceiveD As ReceiveDEventHandler


#Region " 系统变量定义 "

    ''' <summary>
    ''' ServerStarted starts as False, as every Boolean field does. If both the UI thread and a
    ''' worker thread use it, a write on one thread is not guaranteed to be seen by the other
    ''' without a lock or volatile access.
    ''' </summary>
    Private ServerStarted As Boolean
    ''' <summary>
    ''' UDP and TCP are Nothing until they are assigned. The first member call through either of
    ''' them before that throws NullReferenceException.
    ''' </summary>
    Private UDP As UDPServer
    Private TCP As TCPServer
    ''' <summary>
    ''' This starts as Nothing. The Visual Basic = operator treats Nothing and "" as equal, but
    ''' calling a String method on it throws NullReferenceException.
    ''' </summary>
    Private SelectedID As String

#End Region

#Region " 测试程序变量 "
    ''' <summary>
    ''' Integer fields start at 0 until assigned, so an address range read before it is set is 0 to
    ''' 0.
    ''' </summary>
    Private StartAddr As Integer
    ''' <summary>
    ''' StartAddr, StopAddr and SearchAddr are 32-bit signed integers. Visual Basic checks integer
    ''' arithmetic by default, so stepping past 2147483647 throws OverflowException instead of
    ''' wrapping around.
    ''' </summary>
    Private StopAddr As Integer
    Private SearchAddr As Integer

    ''' <summary>
    ''' Controls on this form belong to the UI thread. Code on ComPortThread or CollectThread must
    ''' reach them through Invoke or BeginInvoke. Otherwise Windows Forms throws a cross-thread
    ''' exception under the debugger, and the form may misbehave without it.
    ''' </summary>
    Private ComPortThread As Threading.Thread   '端口通信线程
    ''' <summary>
    ''' A ManualResetEvent stays signaled after Set until Reset is called, and every thread that
    ''' waits meanwhile passes straight through. Code that wants one wake-up per item has to call
    ''' Reset itself.
    ''' </summary>
    Private ManualReset As Threading.ManualResetEvent      '从队列中提取数据


    ''' <summary>
    ''' A Thread whose IsBackground is not True keeps the process running after the form closes.
    ''' Ending this thread therefore has to be part of shutting the form down.
    ''' </summary>
    Private CollectThread As Threading.Thread    '数据解析
    ''' <summary>
    ''' mShowMsgStr, and the four mAddWarn fields below it, are Nothing until they are assigned. Any
    ''' call made through one of them before then throws NullReferenceException.
    ''' </summary>
    Private mShowMsgStr As ShowMsgStr


    Private mAddWarnYX As AddWarnYX

    Private mAddWarnYX3 As AddWarnYX3


    Private mAddWarnJDQ As AddWarnJDQ

    Private mAddWarnJDQ3 As AddWarnJDQ3


    ''' <summary>
    ''' This is Nothing until an item is chosen. If the item is later removed from its ListView, the
    ''' reference still works but its ListView property returns Nothing, so it no longer stands for
    ''' a visible row.
    ''' </summary>
    Private SelLItem As ListViewItem  '当前选择的ListView选择值
    ''' <summary>
    ''' mChangeText follows the same rule as the other fields in this region: it is Nothing until
    ''' assigned and must be set before it is used.
    ''' </summary>
    Private mChangeText As ChangeText

#End Region

End Class
