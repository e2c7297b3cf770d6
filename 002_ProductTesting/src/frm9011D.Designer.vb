Partial Class Frm9011D
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.LblModName = New System.Windows.Forms.Label
        Me.GSingle = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.LabelModeName = New System.Windows.Forms.Label
        Me.LblModeName = New System.Windows.Forms.Label
        Me.PAddr = New System.Windows.Forms.Panel
        Me.TxtAddr = New System.Windows.Forms.TextBox
        Me.LblAddr = New System.Windows.Forms.Label
        Me.LabelBBH = New System.Windows.Forms.Label
        Me.LblBBH = New System.Windows.Forms.Label
        Me.PUI = New System.Windows.Forms.Panel
        Me.TxtIbb = New System.Windows.Forms.TextBox
        Me.LblIbb = New System.Windows.Forms.Label
        Me.TxtI0 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TxtUbb = New System.Windows.Forms.TextBox
        Me.LblUbb = New System.Windows.Forms.Label
        Me.TxtU0 = New System.Windows.Forms.TextBox
        Me.LblI0 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Lblinf = New System.Windows.Forms.Label
        Me.BtnStopZNJC = New System.Windows.Forms.Button
        Me.BtnZNJC = New System.Windows.Forms.Button
        Me.GMax = New System.Windows.Forms.GroupBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.LVAddr = New System.Windows.Forms.ListView
        Me.Label18 = New System.Windows.Forms.Label
        Me.LblSearchAddr = New System.Windows.Forms.Label
        Me.BtnStopSearch = New System.Windows.Forms.Button
        Me.BtnStartSearch = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.TxtStopAddr = New System.Windows.Forms.TextBox
        Me.TxtStartAddr = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.LblXw = New System.Windows.Forms.Label
        Me.CbXw = New System.Windows.Forms.ComboBox
        Me.LblParaColType = New System.Windows.Forms.Label
        Me.CbParaColType = New System.Windows.Forms.ComboBox
        Me.BtnCLearDemand = New System.Windows.Forms.Button
        Me.Label28 = New System.Windows.Forms.Label
        Me.LblDN = New System.Windows.Forms.Label
        Me.LvDN = New System.Windows.Forms.ListView
        Me.BtnQuery = New System.Windows.Forms.LinkLabel
        Me.BtnManual = New System.Windows.Forms.Button
        Me.GSave = New System.Windows.Forms.GroupBox
        Me.BtnSet = New System.Windows.Forms.Button
        Me.TxtSaveSpan = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.RbtnMinute = New System.Windows.Forms.RadioButton
        Me.RbtnHour = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.ChkSave = New System.Windows.Forms.CheckBox
        Me.BtnStopGather = New System.Windows.Forms.Button
        Me.BtnStartGather = New System.Windows.Forms.Button
        Me.LblDCS = New System.Windows.Forms.Label
        Me.LVDCS = New System.Windows.Forms.ListView
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.GbXwj = New System.Windows.Forms.GroupBox
        Me.LvXwj = New System.Windows.Forms.ListView
        Me.BtnReadXwj = New System.Windows.Forms.Button
        Me.LvDlzz = New System.Windows.Forms.ListView
        Me.LblDlzz = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Gpara = New System.Windows.Forms.GroupBox
        Me.GbDnmckz1 = New System.Windows.Forms.GroupBox
        Me.Rdo1Fxwg = New System.Windows.Forms.RadioButton
        Me.Rdo1Zxyg = New System.Windows.Forms.RadioButton
        Me.Rdo1Zxwg = New System.Windows.Forms.RadioButton
        Me.Rdo1Fxyg = New System.Windows.Forms.RadioButton
        Me.GbYxkz = New System.Windows.Forms.GroupBox
        Me.RdoAverage = New System.Windows.Forms.RadioButton
        Me.RdoInstant = New System.Windows.Forms.RadioButton
        Me.GbSysConType = New System.Windows.Forms.GroupBox
        Me.Rdo3X3X = New System.Windows.Forms.RadioButton
        Me.Rdo3X4X = New System.Windows.Forms.RadioButton
        Me.GbDnmckz0 = New System.Windows.Forms.GroupBox
        Me.Rdo0Fxwg = New System.Windows.Forms.RadioButton
        Me.Rdo0Zxwg = New System.Windows.Forms.RadioButton
        Me.Rdo0Fxyg = New System.Windows.Forms.RadioButton
        Me.Rdo0Zxyg = New System.Windows.Forms.RadioButton
        Me.LblDemandMeterTime = New System.Windows.Forms.Label
        Me.LblIAveCalTime = New System.Windows.Forms.Label
        Me.GbC = New System.Windows.Forms.GroupBox
        Me.RdoCReverse = New System.Windows.Forms.RadioButton
        Me.RdoCPositive = New System.Windows.Forms.RadioButton
        Me.GbB = New System.Windows.Forms.GroupBox
        Me.RdoBReverse = New System.Windows.Forms.RadioButton
        Me.RdoBPositive = New System.Windows.Forms.RadioButton
        Me.GbA = New System.Windows.Forms.GroupBox
        Me.RdoAReverse = New System.Windows.Forms.RadioButton
        Me.RdoAPositive = New System.Windows.Forms.RadioButton
        Me.Cbbjsxxsjclfs = New System.Windows.Forms.CheckBox
        Me.Cbjzkglbwzdsc = New System.Windows.Forms.CheckBox
        Me.Cbjzyxbjzdsc = New System.Windows.Forms.CheckBox
        Me.TxtIAveCalTime = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TxtAuto = New System.Windows.Forms.TextBox
        Me.BtnSetPara = New System.Windows.Forms.Button
        Me.BtnReadPara = New System.Windows.Forms.Button
        Me.TxtUpdateTime = New System.Windows.Forms.TextBox
        Me.LblSetMC = New System.Windows.Forms.Label
        Me.TxtSetIbb = New System.Windows.Forms.TextBox
        Me.LblSetIB = New System.Windows.Forms.Label
        Me.TxtSetUbb = New System.Windows.Forms.TextBox
        Me.LblSetUbb = New System.Windows.Forms.Label
        Me.CmbSetVerfy = New System.Windows.Forms.ComboBox
        Me.LblSetVerfy = New System.Windows.Forms.Label
        Me.CmbSetBTL = New System.Windows.Forms.ComboBox
        Me.LblSetBTL = New System.Windows.Forms.Label
        Me.TxtSetAddr = New System.Windows.Forms.TextBox
        Me.LblSetAddr = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.TxtDemandMeterTime = New System.Windows.Forms.TextBox
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.BtnSetDN = New System.Windows.Forms.Button
        Me.GclearDN = New System.Windows.Forms.GroupBox
        Me.LblClearDN4 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN3 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN2 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN1 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN0 = New System.Windows.Forms.LinkLabel
        Me.BtnReadDND = New System.Windows.Forms.Button
        Me.TxtSetDND0 = New System.Windows.Forms.TextBox
        Me.TxtSetDND3 = New System.Windows.Forms.TextBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.TxtSetDND2 = New System.Windows.Forms.TextBox
        Me.LblDN0 = New System.Windows.Forms.Label
        Me.TxtSetDND1 = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.LblDN1 = New System.Windows.Forms.Label
        Me.LblDN3 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.LblDN2 = New System.Windows.Forms.Label
        Me.BtnSetPWD = New System.Windows.Forms.Button
        Me.TxtPWD = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.BtnReadWarn = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.LVWarn = New System.Windows.Forms.ListView
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GJDQ = New System.Windows.Forms.GroupBox
        Me.ChkFX = New System.Windows.Forms.CheckBox
        Me.ChkFW = New System.Windows.Forms.CheckBox
        Me.BtnSetJDQ = New System.Windows.Forms.Button
        Me.BtnReadJDQ = New System.Windows.Forms.Button
        Me.TxtMC = New System.Windows.Forms.TextBox
        Me.LblMC = New System.Windows.Forms.Label
        Me.ChkYX = New System.Windows.Forms.CheckBox
        Me.ChkDP = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CBWarn = New System.Windows.Forms.CheckedListBox
        Me.TxtFWYS = New System.Windows.Forms.TextBox
        Me.TxtCFYS = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.CmbJDQ = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.TxtWarnX16 = New System.Windows.Forms.TextBox
        Me.TxtWarnX15 = New System.Windows.Forms.TextBox
        Me.TxtWarnX14 = New System.Windows.Forms.TextBox
        Me.TxtWarnS16 = New System.Windows.Forms.TextBox
        Me.TxtWarnS15 = New System.Windows.Forms.TextBox
        Me.TxtWarnS14 = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.TxtWarnX13 = New System.Windows.Forms.TextBox
        Me.TxtWarnS13 = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.TxtWarnX110 = New System.Windows.Forms.TextBox
        Me.TxtWarnS110 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.TxtWarnX19 = New System.Windows.Forms.TextBox
        Me.TxtWarnX18 = New System.Windows.Forms.TextBox
        Me.TxtWarnX17 = New System.Windows.Forms.TextBox
        Me.TxtWarnS19 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.TxtWarnS18 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.TxtWarnS17 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.BtnSetSX1 = New System.Windows.Forms.Button
        Me.BtnReadSX1 = New System.Windows.Forms.Button
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.TxtWarnX12 = New System.Windows.Forms.TextBox
        Me.TxtWarnX11 = New System.Windows.Forms.TextBox
        Me.TxtWarnX10 = New System.Windows.Forms.TextBox
        Me.TxtWarnS12 = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.TxtWarnS11 = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.TxtWarnS10 = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.TxtWarnx56 = New System.Windows.Forms.TextBox
        Me.TxtWarns56 = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.TxtWarnx55 = New System.Windows.Forms.TextBox
        Me.TxtWarnx54 = New System.Windows.Forms.TextBox
        Me.TxtWarnx53 = New System.Windows.Forms.TextBox
        Me.TxtWarns55 = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.TxtWarns54 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.TxtWarns53 = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.BtnSetSX = New System.Windows.Forms.Button
        Me.BtnReadSX = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.TxtWarnx52 = New System.Windows.Forms.TextBox
        Me.TxtWarnx51 = New System.Windows.Forms.TextBox
        Me.TxtWarnx50 = New System.Windows.Forms.TextBox
        Me.TxtWarns52 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.TxtWarns51 = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.TxtWarns50 = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label97 = New System.Windows.Forms.Label
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.TxtWarnX321 = New System.Windows.Forms.TextBox
        Me.TxtWarnX320 = New System.Windows.Forms.TextBox
        Me.TxtWarnX319 = New System.Windows.Forms.TextBox
        Me.TxtWarnX318 = New System.Windows.Forms.TextBox
        Me.TxtWarnX317 = New System.Windows.Forms.TextBox
        Me.TxtWarnX316 = New System.Windows.Forms.TextBox
        Me.TxtWarnX30 = New System.Windows.Forms.TextBox
        Me.TxtWarnX315 = New System.Windows.Forms.TextBox
        Me.TxtWarnX310 = New System.Windows.Forms.TextBox
        Me.TxtWarnX35 = New System.Windows.Forms.TextBox
        Me.TxtWarnX34 = New System.Windows.Forms.TextBox
        Me.TxtWarnS321 = New System.Windows.Forms.TextBox
        Me.TxtWarnS320 = New System.Windows.Forms.TextBox
        Me.TxtWarnS319 = New System.Windows.Forms.TextBox
        Me.TxtWarnS30 = New System.Windows.Forms.TextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.TxtWarnS318 = New System.Windows.Forms.TextBox
        Me.TxtWarnS317 = New System.Windows.Forms.TextBox
        Me.TxtWarnS316 = New System.Windows.Forms.TextBox
        Me.TxtWarnS315 = New System.Windows.Forms.TextBox
        Me.TxtWarnS310 = New System.Windows.Forms.TextBox
        Me.TxtWarnS35 = New System.Windows.Forms.TextBox
        Me.TxtWarnS34 = New System.Windows.Forms.TextBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.TxtWarnX39 = New System.Windows.Forms.TextBox
        Me.TxtWarnX38 = New System.Windows.Forms.TextBox
        Me.TxtWarnX37 = New System.Windows.Forms.TextBox
        Me.TxtWarnS39 = New System.Windows.Forms.TextBox
        Me.TxtWarnS38 = New System.Windows.Forms.TextBox
        Me.TxtWarnS37 = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.TxtWarnX36 = New System.Windows.Forms.TextBox
        Me.TxtWarnS36 = New System.Windows.Forms.TextBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.TxtWarnX314 = New System.Windows.Forms.TextBox
        Me.TxtWarnS314 = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.TxtWarnX313 = New System.Windows.Forms.TextBox
        Me.TxtWarnX312 = New System.Windows.Forms.TextBox
        Me.TxtWarnX311 = New System.Windows.Forms.TextBox
        Me.TxtWarnS313 = New System.Windows.Forms.TextBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.TxtWarnS312 = New System.Windows.Forms.TextBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.TxtWarnS311 = New System.Windows.Forms.TextBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.BtnSetSX2 = New System.Windows.Forms.Button
        Me.BtnReadSX2 = New System.Windows.Forms.Button
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.TxtWarnX33 = New System.Windows.Forms.TextBox
        Me.TxtWarnX32 = New System.Windows.Forms.TextBox
        Me.TxtWarnX31 = New System.Windows.Forms.TextBox
        Me.TxtWarnS33 = New System.Windows.Forms.TextBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.TxtWarnS32 = New System.Windows.Forms.TextBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.TxtWarnS31 = New System.Windows.Forms.TextBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label132 = New System.Windows.Forms.Label
        Me.Label131 = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.TxtWarnX424 = New System.Windows.Forms.TextBox
        Me.TxtWarnX423 = New System.Windows.Forms.TextBox
        Me.TxtWarnX422 = New System.Windows.Forms.TextBox
        Me.TxtWarnS424 = New System.Windows.Forms.TextBox
        Me.TxtWarnS423 = New System.Windows.Forms.TextBox
        Me.TxtWarnS422 = New System.Windows.Forms.TextBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label99 = New System.Windows.Forms.Label
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.Label110 = New System.Windows.Forms.Label
        Me.TxtWarnX421 = New System.Windows.Forms.TextBox
        Me.TxtWarnX420 = New System.Windows.Forms.TextBox
        Me.TxtWarnX419 = New System.Windows.Forms.TextBox
        Me.TxtWarnX418 = New System.Windows.Forms.TextBox
        Me.TxtWarnX417 = New System.Windows.Forms.TextBox
        Me.TxtWarnX416 = New System.Windows.Forms.TextBox
        Me.TxtWarnX40 = New System.Windows.Forms.TextBox
        Me.TxtWarnX415 = New System.Windows.Forms.TextBox
        Me.TxtWarnX410 = New System.Windows.Forms.TextBox
        Me.TxtWarnX45 = New System.Windows.Forms.TextBox
        Me.TxtWarnX44 = New System.Windows.Forms.TextBox
        Me.TxtWarnS421 = New System.Windows.Forms.TextBox
        Me.TxtWarnS420 = New System.Windows.Forms.TextBox
        Me.TxtWarnS419 = New System.Windows.Forms.TextBox
        Me.TxtWarnS40 = New System.Windows.Forms.TextBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.TxtWarnS418 = New System.Windows.Forms.TextBox
        Me.TxtWarnS417 = New System.Windows.Forms.TextBox
        Me.TxtWarnS416 = New System.Windows.Forms.TextBox
        Me.TxtWarnS415 = New System.Windows.Forms.TextBox
        Me.TxtWarnS410 = New System.Windows.Forms.TextBox
        Me.TxtWarnS45 = New System.Windows.Forms.TextBox
        Me.TxtWarnS44 = New System.Windows.Forms.TextBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.TxtWarnX49 = New System.Windows.Forms.TextBox
        Me.TxtWarnX48 = New System.Windows.Forms.TextBox
        Me.TxtWarnX47 = New System.Windows.Forms.TextBox
        Me.TxtWarnS49 = New System.Windows.Forms.TextBox
        Me.TxtWarnS48 = New System.Windows.Forms.TextBox
        Me.TxtWarnS47 = New System.Windows.Forms.TextBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.Label115 = New System.Windows.Forms.Label
        Me.TxtWarnX46 = New System.Windows.Forms.TextBox
        Me.TxtWarnS46 = New System.Windows.Forms.TextBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label118 = New System.Windows.Forms.Label
        Me.TxtWarnX414 = New System.Windows.Forms.TextBox
        Me.TxtWarnS414 = New System.Windows.Forms.TextBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label121 = New System.Windows.Forms.Label
        Me.TxtWarnX413 = New System.Windows.Forms.TextBox
        Me.TxtWarnX412 = New System.Windows.Forms.TextBox
        Me.TxtWarnX411 = New System.Windows.Forms.TextBox
        Me.TxtWarnS413 = New System.Windows.Forms.TextBox
        Me.Label122 = New System.Windows.Forms.Label
        Me.TxtWarnS412 = New System.Windows.Forms.TextBox
        Me.Label123 = New System.Windows.Forms.Label
        Me.TxtWarnS411 = New System.Windows.Forms.TextBox
        Me.Label124 = New System.Windows.Forms.Label
        Me.BtnSetSX3 = New System.Windows.Forms.Button
        Me.BtnReadSX3 = New System.Windows.Forms.Button
        Me.Label125 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.TxtWarnX43 = New System.Windows.Forms.TextBox
        Me.TxtWarnX42 = New System.Windows.Forms.TextBox
        Me.TxtWarnX41 = New System.Windows.Forms.TextBox
        Me.TxtWarnS43 = New System.Windows.Forms.TextBox
        Me.Label127 = New System.Windows.Forms.Label
        Me.TxtWarnS42 = New System.Windows.Forms.TextBox
        Me.Label128 = New System.Windows.Forms.Label
        Me.TxtWarnS41 = New System.Windows.Forms.TextBox
        Me.Label129 = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.GYT = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.BtnSetYT = New System.Windows.Forms.Button
        Me.Pdcs = New System.Windows.Forms.Panel
        Me.BtnSetMode = New System.Windows.Forms.Button
        Me.BtnReadMODE = New System.Windows.Forms.Button
        Me.LblDCSdw = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.LblDCSMAX = New System.Windows.Forms.Label
        Me.LblDWMin = New System.Windows.Forms.Label
        Me.LblDWMAX = New System.Windows.Forms.Label
        Me.TxtAMIN = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TxtAMAX = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.BtnReadYT = New System.Windows.Forms.Button
        Me.CmbAOO = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.PYT = New System.Windows.Forms.Panel
        Me.BtnSetYTOut = New System.Windows.Forms.Button
        Me.BtnReadYTOut = New System.Windows.Forms.Button
        Me.TxtYTOutInit = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TxtYTOut = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GKG = New System.Windows.Forms.GroupBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.GKGOut = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.POutOff0 = New System.Windows.Forms.PictureBox
        Me.POutOff1 = New System.Windows.Forms.PictureBox
        Me.POutOn0 = New System.Windows.Forms.PictureBox
        Me.POutOn1 = New System.Windows.Forms.PictureBox
        Me.GKGIN = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.PINOff1 = New System.Windows.Forms.PictureBox
        Me.PINOn0 = New System.Windows.Forms.PictureBox
        Me.PINOn1 = New System.Windows.Forms.PictureBox
        Me.PINOff0 = New System.Windows.Forms.PictureBox
        Me.CheckXunHuan = New System.Windows.Forms.CheckBox
        Me.CmbDtAddr = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TimSearchData = New System.Windows.Forms.Timer(Me.components)
        Me.TimReadData = New System.Windows.Forms.Timer(Me.components)
        Me.CmbCommModel = New System.Windows.Forms.ComboBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TxtPort = New System.Windows.Forms.TextBox
        Me.TL3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TvwGPRS = New System.Windows.Forms.TreeView
        Me.ButnStop = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TxtPause = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButnStartServe = New System.Windows.Forms.Button
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.TL1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TL2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.BtnPort = New System.Windows.Forms.LinkLabel
        Me.TimerSave = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.TxtServerIP = New System.Windows.Forms.TextBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GSingle.SuspendLayout()
        Me.PAddr.SuspendLayout()
        Me.PUI.SuspendLayout()
        Me.GMax.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GSave.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GbXwj.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Gpara.SuspendLayout()
        Me.GbDnmckz1.SuspendLayout()
        Me.GbYxkz.SuspendLayout()
        Me.GbSysConType.SuspendLayout()
        Me.GbDnmckz0.SuspendLayout()
        Me.GbC.SuspendLayout()
        Me.GbB.SuspendLayout()
        Me.GbA.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GclearDN.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GJDQ.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GYT.SuspendLayout()
        Me.Pdcs.SuspendLayout()
        Me.PYT.SuspendLayout()
        Me.GKG.SuspendLayout()
        Me.GKGOut.SuspendLayout()
        CType(Me.POutOff0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POutOff1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POutOn0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POutOn1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GKGIN.SuspendLayout()
        CType(Me.PINOff1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOn0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOff0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(164, 52)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(852, 484)
        Me.TabControl1.TabIndex = 117
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.RadioButton2)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.RadioButton1)
        Me.TabPage1.Controls.Add(Me.LblModName)
        Me.TabPage1.Controls.Add(Me.GSingle)
        Me.TabPage1.Controls.Add(Me.GMax)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(844, 458)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "设备搜索"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(284, 35)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.Text = "多台设备搜索"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(48, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "请选择检测方式："
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(169, 35)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "单台设备搜索"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'LblModName
        '
        Me.LblModName.AutoSize = True
        Me.LblModName.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblModName.Location = New System.Drawing.Point(144, 13)
        Me.LblModName.Name = "LblModName"
        Me.LblModName.Size = New System.Drawing.Size(120, 19)
        Me.LblModName.TabIndex = 6
        Me.LblModName.Text = "MIVOTIX-DTSD206"
        '
        'GSingle
        '
        Me.GSingle.Controls.Add(Me.Button6)
        Me.GSingle.Controls.Add(Me.LabelModeName)
        Me.GSingle.Controls.Add(Me.LblModeName)
        Me.GSingle.Controls.Add(Me.PAddr)
        Me.GSingle.Controls.Add(Me.LabelBBH)
        Me.GSingle.Controls.Add(Me.LblBBH)
        Me.GSingle.Controls.Add(Me.PUI)
        Me.GSingle.Controls.Add(Me.Label15)
        Me.GSingle.Controls.Add(Me.Label14)
        Me.GSingle.Controls.Add(Me.Label13)
        Me.GSingle.Controls.Add(Me.Lblinf)
        Me.GSingle.Controls.Add(Me.BtnStopZNJC)
        Me.GSingle.Controls.Add(Me.BtnZNJC)
        Me.GSingle.Location = New System.Drawing.Point(6, 68)
        Me.GSingle.Name = "GSingle"
        Me.GSingle.Size = New System.Drawing.Size(754, 370)
        Me.GSingle.TabIndex = 4
        Me.GSingle.TabStop = False
        Me.GSingle.Text = "单台设备搜索"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(398, 83)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 23)
        Me.Button6.TabIndex = 25
        Me.Button6.Text = "读取变比"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'LabelModeName
        '
        Me.LabelModeName.AutoSize = True
        Me.LabelModeName.Location = New System.Drawing.Point(301, 111)
        Me.LabelModeName.Name = "LabelModeName"
        Me.LabelModeName.Size = New System.Drawing.Size(29, 12)
        Me.LabelModeName.TabIndex = 24
        Me.LabelModeName.Text = "****"
        '
        'LblModeName
        '
        Me.LblModeName.AutoSize = True
        Me.LblModeName.Location = New System.Drawing.Point(242, 111)
        Me.LblModeName.Name = "LblModeName"
        Me.LblModeName.Size = New System.Drawing.Size(65, 12)
        Me.LblModeName.TabIndex = 23
        Me.LblModeName.Text = "设备名称："
        '
        'PAddr
        '
        Me.PAddr.Controls.Add(Me.TxtAddr)
        Me.PAddr.Controls.Add(Me.LblAddr)
        Me.PAddr.Location = New System.Drawing.Point(28, 16)
        Me.PAddr.Name = "PAddr"
        Me.PAddr.Size = New System.Drawing.Size(177, 28)
        Me.PAddr.TabIndex = 19
        '
        'TxtAddr
        '
        Me.TxtAddr.Location = New System.Drawing.Point(85, 1)
        Me.TxtAddr.Name = "TxtAddr"
        Me.TxtAddr.Size = New System.Drawing.Size(78, 21)
        Me.TxtAddr.TabIndex = 14
        Me.TxtAddr.Text = "1"
        '
        'LblAddr
        '
        Me.LblAddr.AutoSize = True
        Me.LblAddr.Location = New System.Drawing.Point(22, 4)
        Me.LblAddr.Name = "LblAddr"
        Me.LblAddr.Size = New System.Drawing.Size(65, 12)
        Me.LblAddr.TabIndex = 13
        Me.LblAddr.Text = "检测地址："
        '
        'LabelBBH
        '
        Me.LabelBBH.AutoSize = True
        Me.LabelBBH.Location = New System.Drawing.Point(113, 111)
        Me.LabelBBH.Name = "LabelBBH"
        Me.LabelBBH.Size = New System.Drawing.Size(29, 12)
        Me.LabelBBH.TabIndex = 22
        Me.LabelBBH.Text = "****"
        Me.LabelBBH.Visible = False
        '
        'LblBBH
        '
        Me.LblBBH.AutoSize = True
        Me.LblBBH.Location = New System.Drawing.Point(62, 111)
        Me.LblBBH.Name = "LblBBH"
        Me.LblBBH.Size = New System.Drawing.Size(53, 12)
        Me.LblBBH.TabIndex = 21
        Me.LblBBH.Text = "版本号："
        Me.LblBBH.Visible = False
        '
        'PUI
        '
        Me.PUI.Controls.Add(Me.TxtIbb)
        Me.PUI.Controls.Add(Me.LblIbb)
        Me.PUI.Controls.Add(Me.TxtI0)
        Me.PUI.Controls.Add(Me.Label11)
        Me.PUI.Controls.Add(Me.TxtUbb)
        Me.PUI.Controls.Add(Me.LblUbb)
        Me.PUI.Controls.Add(Me.TxtU0)
        Me.PUI.Controls.Add(Me.LblI0)
        Me.PUI.Location = New System.Drawing.Point(28, 47)
        Me.PUI.Name = "PUI"
        Me.PUI.Size = New System.Drawing.Size(353, 57)
        Me.PUI.TabIndex = 20
        '
        'TxtIbb
        '
        Me.TxtIbb.Location = New System.Drawing.Point(263, 30)
        Me.TxtIbb.Name = "TxtIbb"
        Me.TxtIbb.Size = New System.Drawing.Size(78, 21)
        Me.TxtIbb.TabIndex = 30
        Me.TxtIbb.Text = "1"
        '
        'LblIbb
        '
        Me.LblIbb.AutoSize = True
        Me.LblIbb.Location = New System.Drawing.Point(203, 34)
        Me.LblIbb.Name = "LblIbb"
        Me.LblIbb.Size = New System.Drawing.Size(65, 12)
        Me.LblIbb.TabIndex = 29
        Me.LblIbb.Text = "电流变比："
        '
        'TxtI0
        '
        Me.TxtI0.Location = New System.Drawing.Point(85, 30)
        Me.TxtI0.Name = "TxtI0"
        Me.TxtI0.Size = New System.Drawing.Size(78, 21)
        Me.TxtI0.TabIndex = 28
        Me.TxtI0.Text = "5"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 34)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 12)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "电流量程(A)："
        '
        'TxtUbb
        '
        Me.TxtUbb.Location = New System.Drawing.Point(263, 3)
        Me.TxtUbb.Name = "TxtUbb"
        Me.TxtUbb.Size = New System.Drawing.Size(78, 21)
        Me.TxtUbb.TabIndex = 26
        Me.TxtUbb.Text = "1"
        '
        'LblUbb
        '
        Me.LblUbb.AutoSize = True
        Me.LblUbb.Location = New System.Drawing.Point(203, 7)
        Me.LblUbb.Name = "LblUbb"
        Me.LblUbb.Size = New System.Drawing.Size(65, 12)
        Me.LblUbb.TabIndex = 25
        Me.LblUbb.Text = "电压变比："
        '
        'TxtU0
        '
        Me.TxtU0.Location = New System.Drawing.Point(85, 3)
        Me.TxtU0.Name = "TxtU0"
        Me.TxtU0.Size = New System.Drawing.Size(78, 21)
        Me.TxtU0.TabIndex = 24
        Me.TxtU0.Text = "250"
        '
        'LblI0
        '
        Me.LblI0.AutoSize = True
        Me.LblI0.Location = New System.Drawing.Point(4, 7)
        Me.LblI0.Name = "LblI0"
        Me.LblI0.Size = New System.Drawing.Size(83, 12)
        Me.LblI0.TabIndex = 23
        Me.LblI0.Text = "电压量程(V)："
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(65, 347)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(299, 12)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "2、单台智能检测时，一个串口总线上只能接一个设备。"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(64, 331)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(287, 12)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "1、手工输入设备配置时，必须要正确填写设备配置；"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(26, 307)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "使用说明："
        '
        'Lblinf
        '
        Me.Lblinf.AutoSize = True
        Me.Lblinf.ForeColor = System.Drawing.Color.Red
        Me.Lblinf.Location = New System.Drawing.Point(398, 68)
        Me.Lblinf.Name = "Lblinf"
        Me.Lblinf.Size = New System.Drawing.Size(95, 12)
        Me.Lblinf.TabIndex = 15
        Me.Lblinf.Text = "智能搜索信息..."
        '
        'BtnStopZNJC
        '
        Me.BtnStopZNJC.Location = New System.Drawing.Point(539, 32)
        Me.BtnStopZNJC.Name = "BtnStopZNJC"
        Me.BtnStopZNJC.Size = New System.Drawing.Size(80, 27)
        Me.BtnStopZNJC.TabIndex = 14
        Me.BtnStopZNJC.Text = "停止搜索"
        Me.BtnStopZNJC.UseVisualStyleBackColor = True
        '
        'BtnZNJC
        '
        Me.BtnZNJC.Location = New System.Drawing.Point(398, 32)
        Me.BtnZNJC.Name = "BtnZNJC"
        Me.BtnZNJC.Size = New System.Drawing.Size(125, 27)
        Me.BtnZNJC.TabIndex = 13
        Me.BtnZNJC.Text = "单台设备智能搜索"
        Me.BtnZNJC.UseVisualStyleBackColor = True
        '
        'GMax
        '
        Me.GMax.Controls.Add(Me.Button5)
        Me.GMax.Controls.Add(Me.LVAddr)
        Me.GMax.Controls.Add(Me.Label18)
        Me.GMax.Controls.Add(Me.LblSearchAddr)
        Me.GMax.Controls.Add(Me.BtnStopSearch)
        Me.GMax.Controls.Add(Me.BtnStartSearch)
        Me.GMax.Controls.Add(Me.Label17)
        Me.GMax.Controls.Add(Me.TxtStopAddr)
        Me.GMax.Controls.Add(Me.TxtStartAddr)
        Me.GMax.Controls.Add(Me.Label16)
        Me.GMax.Location = New System.Drawing.Point(6, 52)
        Me.GMax.Name = "GMax"
        Me.GMax.Size = New System.Drawing.Size(754, 401)
        Me.GMax.TabIndex = 7
        Me.GMax.TabStop = False
        Me.GMax.Text = "多台设备搜索"
        Me.GMax.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(651, 37)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 12
        Me.Button5.Text = "读取变比"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'LVAddr
        '
        Me.LVAddr.BackColor = System.Drawing.Color.White
        Me.LVAddr.FullRowSelect = True
        Me.LVAddr.Location = New System.Drawing.Point(6, 63)
        Me.LVAddr.Name = "LVAddr"
        Me.LVAddr.Size = New System.Drawing.Size(727, 321)
        Me.LVAddr.TabIndex = 11
        Me.LVAddr.UseCompatibleStateImageBehavior = False
        Me.LVAddr.View = System.Windows.Forms.View.Details
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 37)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 12)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "搜索设备列表："
        '
        'LblSearchAddr
        '
        Me.LblSearchAddr.AutoSize = True
        Me.LblSearchAddr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblSearchAddr.Location = New System.Drawing.Point(560, 25)
        Me.LblSearchAddr.Name = "LblSearchAddr"
        Me.LblSearchAddr.Size = New System.Drawing.Size(65, 12)
        Me.LblSearchAddr.TabIndex = 9
        Me.LblSearchAddr.Text = "搜索地址号"
        '
        'BtnStopSearch
        '
        Me.BtnStopSearch.Location = New System.Drawing.Point(479, 19)
        Me.BtnStopSearch.Name = "BtnStopSearch"
        Me.BtnStopSearch.Size = New System.Drawing.Size(75, 23)
        Me.BtnStopSearch.TabIndex = 8
        Me.BtnStopSearch.Text = "停止搜索"
        Me.BtnStopSearch.UseVisualStyleBackColor = True
        '
        'BtnStartSearch
        '
        Me.BtnStartSearch.Location = New System.Drawing.Point(398, 19)
        Me.BtnStartSearch.Name = "BtnStartSearch"
        Me.BtnStartSearch.Size = New System.Drawing.Size(75, 23)
        Me.BtnStartSearch.TabIndex = 7
        Me.BtnStartSearch.Text = "开始搜索"
        Me.BtnStartSearch.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(300, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "——"
        '
        'TxtStopAddr
        '
        Me.TxtStopAddr.Location = New System.Drawing.Point(330, 21)
        Me.TxtStopAddr.Name = "TxtStopAddr"
        Me.TxtStopAddr.Size = New System.Drawing.Size(40, 21)
        Me.TxtStopAddr.TabIndex = 5
        Me.TxtStopAddr.Text = "247"
        Me.TxtStopAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtStartAddr
        '
        Me.TxtStartAddr.Location = New System.Drawing.Point(257, 21)
        Me.TxtStartAddr.Name = "TxtStartAddr"
        Me.TxtStartAddr.Size = New System.Drawing.Size(40, 21)
        Me.TxtStartAddr.TabIndex = 4
        Me.TxtStartAddr.Text = "1"
        Me.TxtStartAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(173, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 12)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "搜索地址范围："
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(844, 458)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "参数采集"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Location = New System.Drawing.Point(6, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(822, 453)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.LblXw)
        Me.TabPage4.Controls.Add(Me.CbXw)
        Me.TabPage4.Controls.Add(Me.LblParaColType)
        Me.TabPage4.Controls.Add(Me.CbParaColType)
        Me.TabPage4.Controls.Add(Me.BtnCLearDemand)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.LblDN)
        Me.TabPage4.Controls.Add(Me.LvDN)
        Me.TabPage4.Controls.Add(Me.BtnQuery)
        Me.TabPage4.Controls.Add(Me.BtnManual)
        Me.TabPage4.Controls.Add(Me.GSave)
        Me.TabPage4.Controls.Add(Me.ChkSave)
        Me.TabPage4.Controls.Add(Me.BtnStopGather)
        Me.TabPage4.Controls.Add(Me.BtnStartGather)
        Me.TabPage4.Controls.Add(Me.LblDCS)
        Me.TabPage4.Controls.Add(Me.LVDCS)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(814, 427)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "基本电参数"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'LblXw
        '
        Me.LblXw.AutoSize = True
        Me.LblXw.Location = New System.Drawing.Point(626, 272)
        Me.LblXw.Name = "LblXw"
        Me.LblXw.Size = New System.Drawing.Size(65, 12)
        Me.LblXw.TabIndex = 125
        Me.LblXw.Text = "谐波分量："
        Me.LblXw.Visible = False
        '
        'CbXw
        '
        Me.CbXw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbXw.FormattingEnabled = True
        Me.CbXw.Location = New System.Drawing.Point(697, 269)
        Me.CbXw.Name = "CbXw"
        Me.CbXw.Size = New System.Drawing.Size(91, 20)
        Me.CbXw.TabIndex = 124
        Me.CbXw.Visible = False
        '
        'LblParaColType
        '
        Me.LblParaColType.AutoSize = True
        Me.LblParaColType.Location = New System.Drawing.Point(425, 272)
        Me.LblParaColType.Name = "LblParaColType"
        Me.LblParaColType.Size = New System.Drawing.Size(89, 12)
        Me.LblParaColType.TabIndex = 123
        Me.LblParaColType.Text = "参数采集类型："
        Me.LblParaColType.Visible = False
        '
        'CbParaColType
        '
        Me.CbParaColType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbParaColType.FormattingEnabled = True
        Me.CbParaColType.Location = New System.Drawing.Point(526, 269)
        Me.CbParaColType.Name = "CbParaColType"
        Me.CbParaColType.Size = New System.Drawing.Size(70, 20)
        Me.CbParaColType.TabIndex = 122
        Me.CbParaColType.Visible = False
        '
        'BtnCLearDemand
        '
        Me.BtnCLearDemand.Location = New System.Drawing.Point(729, 302)
        Me.BtnCLearDemand.Name = "BtnCLearDemand"
        Me.BtnCLearDemand.Size = New System.Drawing.Size(75, 29)
        Me.BtnCLearDemand.TabIndex = 121
        Me.BtnCLearDemand.Text = "清除需量"
        Me.BtnCLearDemand.UseVisualStyleBackColor = True
        Me.BtnCLearDemand.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(417, 162)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(0, 12)
        Me.Label28.TabIndex = 120
        '
        'LblDN
        '
        Me.LblDN.AutoSize = True
        Me.LblDN.Location = New System.Drawing.Point(415, 3)
        Me.LblDN.Name = "LblDN"
        Me.LblDN.Size = New System.Drawing.Size(65, 12)
        Me.LblDN.TabIndex = 119
        Me.LblDN.Text = "电能信息："
        '
        'LvDN
        '
        Me.LvDN.BackColor = System.Drawing.Color.White
        Me.LvDN.FullRowSelect = True
        Me.LvDN.GridLines = True
        Me.LvDN.Location = New System.Drawing.Point(417, 18)
        Me.LvDN.Name = "LvDN"
        Me.LvDN.Size = New System.Drawing.Size(391, 243)
        Me.LvDN.TabIndex = 118
        Me.LvDN.UseCompatibleStateImageBehavior = False
        Me.LvDN.View = System.Windows.Forms.View.Details
        '
        'BtnQuery
        '
        Me.BtnQuery.AutoSize = True
        Me.BtnQuery.Location = New System.Drawing.Point(507, 347)
        Me.BtnQuery.Name = "BtnQuery"
        Me.BtnQuery.Size = New System.Drawing.Size(113, 12)
        Me.BtnQuery.TabIndex = 115
        Me.BtnQuery.TabStop = True
        Me.BtnQuery.Text = "历史数据查询和导出"
        '
        'BtnManual
        '
        Me.BtnManual.Location = New System.Drawing.Point(423, 302)
        Me.BtnManual.Name = "BtnManual"
        Me.BtnManual.Size = New System.Drawing.Size(86, 29)
        Me.BtnManual.TabIndex = 114
        Me.BtnManual.Text = "手动抄读数据"
        Me.BtnManual.UseVisualStyleBackColor = True
        '
        'GSave
        '
        Me.GSave.Controls.Add(Me.BtnSet)
        Me.GSave.Controls.Add(Me.TxtSaveSpan)
        Me.GSave.Controls.Add(Me.Label50)
        Me.GSave.Controls.Add(Me.RbtnMinute)
        Me.GSave.Controls.Add(Me.RbtnHour)
        Me.GSave.Controls.Add(Me.Label4)
        Me.GSave.Location = New System.Drawing.Point(423, 362)
        Me.GSave.Name = "GSave"
        Me.GSave.Size = New System.Drawing.Size(390, 50)
        Me.GSave.TabIndex = 112
        Me.GSave.TabStop = False
        Me.GSave.Text = "存储信息"
        Me.GSave.Visible = False
        '
        'BtnSet
        '
        Me.BtnSet.Location = New System.Drawing.Point(323, 14)
        Me.BtnSet.Name = "BtnSet"
        Me.BtnSet.Size = New System.Drawing.Size(58, 23)
        Me.BtnSet.TabIndex = 64
        Me.BtnSet.Text = "设置"
        Me.BtnSet.UseVisualStyleBackColor = True
        '
        'TxtSaveSpan
        '
        Me.TxtSaveSpan.Location = New System.Drawing.Point(251, 15)
        Me.TxtSaveSpan.Name = "TxtSaveSpan"
        Me.TxtSaveSpan.Size = New System.Drawing.Size(66, 21)
        Me.TxtSaveSpan.TabIndex = 63
        Me.TxtSaveSpan.Text = "5"
        Me.TxtSaveSpan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(177, 19)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(77, 12)
        Me.Label50.TabIndex = 62
        Me.Label50.Text = "存储间隔值："
        '
        'RbtnMinute
        '
        Me.RbtnMinute.AutoSize = True
        Me.RbtnMinute.Checked = True
        Me.RbtnMinute.Location = New System.Drawing.Point(130, 17)
        Me.RbtnMinute.Name = "RbtnMinute"
        Me.RbtnMinute.Size = New System.Drawing.Size(47, 16)
        Me.RbtnMinute.TabIndex = 60
        Me.RbtnMinute.TabStop = True
        Me.RbtnMinute.Text = "分钟"
        Me.RbtnMinute.UseVisualStyleBackColor = True
        '
        'RbtnHour
        '
        Me.RbtnHour.AutoSize = True
        Me.RbtnHour.Location = New System.Drawing.Point(86, 17)
        Me.RbtnHour.Name = "RbtnHour"
        Me.RbtnHour.Size = New System.Drawing.Size(47, 16)
        Me.RbtnHour.TabIndex = 59
        Me.RbtnHour.Text = "小时"
        Me.RbtnHour.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 58
        Me.Label4.Text = "存储间隔类型："
        '
        'ChkSave
        '
        Me.ChkSave.AutoSize = True
        Me.ChkSave.Location = New System.Drawing.Point(423, 346)
        Me.ChkSave.Name = "ChkSave"
        Me.ChkSave.Size = New System.Drawing.Size(72, 16)
        Me.ChkSave.TabIndex = 111
        Me.ChkSave.Text = "启动存储"
        Me.ChkSave.UseVisualStyleBackColor = True
        '
        'BtnStopGather
        '
        Me.BtnStopGather.Location = New System.Drawing.Point(627, 302)
        Me.BtnStopGather.Name = "BtnStopGather"
        Me.BtnStopGather.Size = New System.Drawing.Size(86, 29)
        Me.BtnStopGather.TabIndex = 110
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
