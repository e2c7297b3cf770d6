Partial Class FrmZhzj
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BtnPort = New System.Windows.Forms.LinkLabel()
        Me.BtnSetPara = New System.Windows.Forms.Button()
        Me.BtnReadPara = New System.Windows.Forms.Button()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.BtnSetGprs = New System.Windows.Forms.Button()
        Me.BtnReadGprs = New System.Windows.Forms.Button()
        Me.txtnetdrop = New System.Windows.Forms.TextBox()
        Me.lblnetdrop = New System.Windows.Forms.Label()
        Me.txtnetconn = New System.Windows.Forms.TextBox()
        Me.lblnetconn = New System.Windows.Forms.Label()
        Me.txtLOCAL_PORT = New System.Windows.Forms.TextBox()
        Me.lblLOCAL_PORT = New System.Windows.Forms.Label()
        Me.txtGPRS_PASSWORD = New System.Windows.Forms.TextBox()
        Me.lblGPRS_PASSWORD = New System.Windows.Forms.Label()
        Me.txtGPRS_NAME = New System.Windows.Forms.TextBox()
        Me.lblGPRS_NAME = New System.Windows.Forms.Label()
        Me.txtAPN_NAME = New System.Windows.Forms.TextBox()
        Me.lblAPN_NAME = New System.Windows.Forms.Label()
        Me.txtPASSWORD = New System.Windows.Forms.TextBox()
        Me.lblPASSWORD = New System.Windows.Forms.Label()
        Me.txtUSER_NAME = New System.Windows.Forms.TextBox()
        Me.lblUSER_NAME = New System.Windows.Forms.Label()
        Me.Gpara = New System.Windows.Forms.GroupBox()
        Me.txtDown_device2 = New System.Windows.Forms.TextBox()
        Me.txtDown_device1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDevice_addr = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CmbSetVerfy0 = New System.Windows.Forms.ComboBox()
        Me.LblSetVerfy = New System.Windows.Forms.Label()
        Me.CmbSetBTL0 = New System.Windows.Forms.ComboBox()
        Me.LblSetBTL = New System.Windows.Forms.Label()
        Me.TxtSetAddr = New System.Windows.Forms.TextBox()
        Me.LblSetAddr = New System.Windows.Forms.Label()
        Me.TxtPort = New System.Windows.Forms.TextBox()
        Me.ButnStop = New System.Windows.Forms.Button()
        Me.ButnStartServe = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxtClientPort = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TxtClientIP = New System.Windows.Forms.TextBox()
        Me.TVAddr = New System.Windows.Forms.ListBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.CmbCommModel = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TxtServerIP = New System.Windows.Forms.TextBox()
        Me.CheckXunHuan = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.LblModName = New System.Windows.Forms.Label()
        Me.GSingle = New System.Windows.Forms.GroupBox()
        Me.PModType = New System.Windows.Forms.Panel()
        Me.lblDevice_addr = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LabelBBH = New System.Windows.Forms.Label()
        Me.LblBBH = New System.Windows.Forms.Label()
        Me.LblModType2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblModType1 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.PAddr = New System.Windows.Forms.Panel()
        Me.TxtAddr = New System.Windows.Forms.TextBox()
        Me.LblAddr = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Lblinf = New System.Windows.Forms.Label()
        Me.BtnStopZNJC = New System.Windows.Forms.Button()
        Me.BtnZNJC = New System.Windows.Forms.Button()
        Me.GMax = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LblSearchAddr = New System.Windows.Forms.Label()
        Me.BtnStopSearch = New System.Windows.Forms.Button()
        Me.BtnStartSearch = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtStopAddr = New System.Windows.Forms.TextBox()
        Me.TxtStartAddr = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LVAddr = New System.Windows.Forms.ListView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnSGprsE = New System.Windows.Forms.Button()
        Me.BtnRGprsE = New System.Windows.Forms.Button()
        Me.chkGprsE = New System.Windows.Forms.CheckBox()
        Me.lblReset = New System.Windows.Forms.Label()
        Me.BtnSetNet = New System.Windows.Forms.Button()
        Me.BtnReadNet = New System.Windows.Forms.Button()
        Me.ChkReset = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cmbModel2 = New System.Windows.Forms.ComboBox()
        Me.txtPurpPort2 = New System.Windows.Forms.TextBox()
        Me.lblPurpPort2 = New System.Windows.Forms.Label()
        Me.txtPurpIp2 = New System.Windows.Forms.TextBox()
        Me.lblPurpIp2 = New System.Windows.Forms.Label()
        Me.txtPort2 = New System.Windows.Forms.TextBox()
        Me.lblPort2 = New System.Windows.Forms.Label()
        Me.lblModel2 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmbModel0 = New System.Windows.Forms.ComboBox()
        Me.txtPurpPort0 = New System.Windows.Forms.TextBox()
        Me.lblPurpPort0 = New System.Windows.Forms.Label()
        Me.txtPurpIp0 = New System.Windows.Forms.TextBox()
        Me.lblPurpIp0 = New System.Windows.Forms.Label()
        Me.txtPort0 = New System.Windows.Forms.TextBox()
        Me.lblPort0 = New System.Windows.Forms.Label()
        Me.lblModel0 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbModel1 = New System.Windows.Forms.ComboBox()
        Me.txtPurpPort1 = New System.Windows.Forms.TextBox()
        Me.lblPurpPort1 = New System.Windows.Forms.Label()
        Me.txtPurpIp1 = New System.Windows.Forms.TextBox()
        Me.lblPurpIp1 = New System.Windows.Forms.Label()
        Me.txtPort1 = New System.Windows.Forms.TextBox()
        Me.lblPort1 = New System.Windows.Forms.Label()
        Me.lblModel1 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtipAddr = New System.Windows.Forms.TextBox()
        Me.lblipAddr = New System.Windows.Forms.Label()
        Me.txtMacAddr = New System.Windows.Forms.TextBox()
        Me.lblMacAddr = New System.Windows.Forms.Label()
        Me.txtNetMask = New System.Windows.Forms.TextBox()
        Me.lblNetMask = New System.Windows.Forms.Label()
        Me.txtDefGate = New System.Windows.Forms.TextBox()
        Me.lblDefGate = New System.Windows.Forms.Label()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.PassWordError = New System.Windows.Forms.Label()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.BntReadSave = New System.Windows.Forms.Button()
        Me.txtLMinute = New System.Windows.Forms.TextBox()
        Me.Label177 = New System.Windows.Forms.Label()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.txtSHour = New System.Windows.Forms.TextBox()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.txtSDay = New System.Windows.Forms.TextBox()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.txtFMinute = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtFHour = New System.Windows.Forms.TextBox()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.BntSetSave = New System.Windows.Forms.Button()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Gtime208 = New System.Windows.Forms.GroupBox()
        Me.txtWeek = New System.Windows.Forms.TextBox()
        Me.lblWeek = New System.Windows.Forms.Label()
        Me.BtnSetTime208 = New System.Windows.Forms.Button()
        Me.BtnReadTime208 = New System.Windows.Forms.Button()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.TxtSecond = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtMinute = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtHour = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtDay = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TxtMonth = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TxtYear = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.BtnSetAlarm = New System.Windows.Forms.Button()
        Me.GroupA = New System.Windows.Forms.GroupBox()
        Me.chkBuzz = New System.Windows.Forms.CheckBox()
        Me.chkAlarm1 = New System.Windows.Forms.CheckBox()
        Me.chkAlarm2 = New System.Windows.Forms.CheckBox()
        Me.chkAlarm3 = New System.Windows.Forms.CheckBox()
        Me.chkAlarm4 = New System.Windows.Forms.CheckBox()
        Me.BtnReadAlarm = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.V_lack = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.V_exceed = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupIexceed = New System.Windows.Forms.GroupBox()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.txtDef = New System.Windows.Forms.TextBox()
        Me.BtnReset = New System.Windows.Forms.Button()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.txtIexceed63 = New System.Windows.Forms.TextBox()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.txtIexceed50 = New System.Windows.Forms.TextBox()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.txtIexceed37 = New System.Windows.Forms.TextBox()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.txtIexceed24 = New System.Windows.Forms.TextBox()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.txtIexceed12 = New System.Windows.Forms.TextBox()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.Label158 = New System.Windows.Forms.Label()
        Me.txtIexceed62 = New System.Windows.Forms.TextBox()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.txtIexceed61 = New System.Windows.Forms.TextBox()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.txtIexceed60 = New System.Windows.Forms.TextBox()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.txtIexceed51 = New System.Windows.Forms.TextBox()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.txtIexceed49 = New System.Windows.Forms.TextBox()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.txtIexceed48 = New System.Windows.Forms.TextBox()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.txtIexceed47 = New System.Windows.Forms.TextBox()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.txtIexceed38 = New System.Windows.Forms.TextBox()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.txtIexceed36 = New System.Windows.Forms.TextBox()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.txtIexceed35 = New System.Windows.Forms.TextBox()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.txtIexceed34 = New System.Windows.Forms.TextBox()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.txtIexceed25 = New System.Windows.Forms.TextBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.txtIexceed23 = New System.Windows.Forms.TextBox()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.txtIexceed22 = New System.Windows.Forms.TextBox()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.txtIexceed21 = New System.Windows.Forms.TextBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.txtIexceed11 = New System.Windows.Forms.TextBox()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.txtIexceed10 = New System.Windows.Forms.TextBox()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.txtIexceed9 = New System.Windows.Forms.TextBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.txtIexceed8 = New System.Windows.Forms.TextBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.txtIexceed59 = New System.Windows.Forms.TextBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.txtIexceed58 = New System.Windows.Forms.TextBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.txtIexceed57 = New System.Windows.Forms.TextBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.txtIexceed56 = New System.Windows.Forms.TextBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.txtIexceed55 = New System.Windows.Forms.TextBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.txtIexceed54 = New System.Windows.Forms.TextBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.txtIexceed53 = New System.Windows.Forms.TextBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.txtIexceed52 = New System.Windows.Forms.TextBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.txtIexceed46 = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.txtIexceed45 = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.txtIexceed44 = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.txtIexceed43 = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.txtIexceed42 = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.txtIexceed41 = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.txtIexceed40 = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.txtIexceed39 = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.txtIexceed33 = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txtIexceed32 = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.txtIexceed31 = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txtIexceed30 = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtIexceed29 = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtIexceed28 = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtIexceed27 = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.txtIexceed26 = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtIexceed20 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtIexceed19 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtIexceed18 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtIexceed17 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtIexceed16 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtIexceed15 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtIexceed14 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtIexceed13 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtIexceed7 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtIexceed6 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtIexceed5 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtIexceed4 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtIexceed3 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtIexceed2 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtIexceed1 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtIexceed0 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LvAlarm = New System.Windows.Forms.ListView()
        Me.LblDN = New System.Windows.Forms.Label()
        Me.LvSwit = New System.Windows.Forms.ListView()
        Me.BtnManual = New System.Windows.Forms.Button()
        Me.LblDCS = New System.Windows.Forms.Label()
        Me.LvComm = New System.Windows.Forms.ListView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GrBC = New System.Windows.Forms.GroupBox()
        Me.Label220 = New System.Windows.Forms.Label()
        Me.TxtCE24 = New System.Windows.Forms.TextBox()
        Me.Label221 = New System.Windows.Forms.Label()
        Me.TxtCE23 = New System.Windows.Forms.TextBox()
        Me.Label222 = New System.Windows.Forms.Label()
        Me.TxtCE22 = New System.Windows.Forms.TextBox()
        Me.Label223 = New System.Windows.Forms.Label()
        Me.TxtCE21 = New System.Windows.Forms.TextBox()
        Me.Label224 = New System.Windows.Forms.Label()
        Me.Label225 = New System.Windows.Forms.Label()
        Me.Label226 = New System.Windows.Forms.Label()
        Me.Label227 = New System.Windows.Forms.Label()
        Me.GrBB = New System.Windows.Forms.GroupBox()
        Me.Label212 = New System.Windows.Forms.Label()
        Me.TxtBE20 = New System.Windows.Forms.TextBox()
        Me.Label213 = New System.Windows.Forms.Label()
        Me.TxtBE19 = New System.Windows.Forms.TextBox()
        Me.Label214 = New System.Windows.Forms.Label()
        Me.TxtBE18 = New System.Windows.Forms.TextBox()
        Me.Label215 = New System.Windows.Forms.Label()
        Me.TxtBE17 = New System.Windows.Forms.TextBox()
        Me.Label216 = New System.Windows.Forms.Label()
        Me.Label217 = New System.Windows.Forms.Label()
        Me.Label218 = New System.Windows.Forms.Label()
        Me.Label219 = New System.Windows.Forms.Label()
        Me.GrBA = New System.Windows.Forms.GroupBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TxtAE16 = New System.Windows.Forms.TextBox()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.TxtAE15 = New System.Windows.Forms.TextBox()
        Me.Label197 = New System.Windows.Forms.Label()
        Me.TxtAE14 = New System.Windows.Forms.TextBox()
        Me.Label198 = New System.Windows.Forms.Label()
        Me.TxtAE13 = New System.Windows.Forms.TextBox()
        Me.Label200 = New System.Windows.Forms.Label()
        Me.Label209 = New System.Windows.Forms.Label()
        Me.Label210 = New System.Windows.Forms.Label()
        Me.Label211 = New System.Windows.Forms.Label()
        Me.GrBZ = New System.Windows.Forms.GroupBox()
        Me.Label180 = New System.Windows.Forms.Label()
        Me.TxtZE12 = New System.Windows.Forms.TextBox()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.TxtZE11 = New System.Windows.Forms.TextBox()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.TxtZE10 = New System.Windows.Forms.TextBox()
        Me.Label183 = New System.Windows.Forms.Label()
        Me.TxtZE9 = New System.Windows.Forms.TextBox()
        Me.Label184 = New System.Windows.Forms.Label()
        Me.Label185 = New System.Windows.Forms.Label()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.Label187 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TxtPFc = New System.Windows.Forms.TextBox()
        Me.TxtPFb = New System.Windows.Forms.TextBox()
        Me.TxtPFa = New System.Windows.Forms.TextBox()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.Label189 = New System.Windows.Forms.Label()
        Me.Label190 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.TxtQc = New System.Windows.Forms.TextBox()
        Me.TxtQb = New System.Windows.Forms.TextBox()
        Me.TxtQa = New System.Windows.Forms.TextBox()
        Me.Label191 = New System.Windows.Forms.Label()
        Me.Label192 = New System.Windows.Forms.Label()
        Me.Label193 = New System.Windows.Forms.Label()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.TxtPc = New System.Windows.Forms.TextBox()
        Me.TxtPb = New System.Windows.Forms.TextBox()
        Me.TxtPa = New System.Windows.Forms.TextBox()
        Me.Label194 = New System.Windows.Forms.Label()
        Me.Label195 = New System.Windows.Forms.Label()
        Me.Label196 = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.TxtPF = New System.Windows.Forms.TextBox()
        Me.LblDW13 = New System.Windows.Forms.Label()
        Me.TxtQ = New System.Windows.Forms.TextBox()
        Me.TxtP = New System.Windows.Forms.TextBox()
        Me.Label199 = New System.Windows.Forms.Label()
        Me.Label201 = New System.Windows.Forms.Label()
        Me.Label202 = New System.Windows.Forms.Label()
        Me.LblDW12 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.TxtIc = New System.Windows.Forms.TextBox()
        Me.TxtIb = New System.Windows.Forms.TextBox()
        Me.TxtIa = New System.Windows.Forms.TextBox()
        Me.Label203 = New System.Windows.Forms.Label()
        Me.Label204 = New System.Windows.Forms.Label()
        Me.Label205 = New System.Windows.Forms.Label()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.TxtUc = New System.Windows.Forms.TextBox()
        Me.TxtUb = New System.Windows.Forms.TextBox()
        Me.TxtUa = New System.Windows.Forms.TextBox()
        Me.Label206 = New System.Windows.Forms.Label()
        Me.Label207 = New System.Windows.Forms.Label()
        Me.Label208 = New System.Windows.Forms.Label()
        Me.CmbNoSelect = New System.Windows.Forms.ComboBox()
        Me.BtnReadRealData = New System.Windows.Forms.Button()
        Me.LblSJDCS = New System.Windows.Forms.Label()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.Label231 = New System.Windows.Forms.Label()
        Me.txtLRD = New System.Windows.Forms.TextBox()
        Me.Label229 = New System.Windows.Forms.Label()
        Me.cmbLRD = New System.Windows.Forms.ComboBox()
        Me.BtnReadLRD = New System.Windows.Forms.Button()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.LvLRD = New System.Windows.Forms.ListView()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.txtDFD = New System.Windows.Forms.TextBox()
        Me.Label232 = New System.Windows.Forms.Label()
        Me.Label233 = New System.Windows.Forms.Label()
        Me.cmbDFD = New System.Windows.Forms.ComboBox()
        Me.BtnReadDFD = New System.Windows.Forms.Button()
        Me.Label234 = New System.Windows.Forms.Label()
        Me.LVDFD = New System.Windows.Forms.ListView()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.txtSDD = New System.Windows.Forms.TextBox()
        Me.Label235 = New System.Windows.Forms.Label()
        Me.Label236 = New System.Windows.Forms.Label()
        Me.cmbSDD = New System.Windows.Forms.ComboBox()
        Me.BtnReadSDD = New System.Windows.Forms.Button()
        Me.Label237 = New System.Windows.Forms.Label()
        Me.LvSDD = New System.Windows.Forms.ListView()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.txtDateTime = New System.Windows.Forms.TextBox()
        Me.Label241 = New System.Windows.Forms.Label()
        Me.LvHAC = New System.Windows.Forms.ListView()
        Me.txtHAR = New System.Windows.Forms.TextBox()
        Me.Label238 = New System.Windows.Forms.Label()
        Me.BtnReadHAR = New System.Windows.Forms.Button()
        Me.Label240 = New System.Windows.Forms.Label()
        Me.LvHAR = New System.Windows.Forms.ListView()
        Me.Label242 = New System.Windows.Forms.Label()
        Me.TL3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TL2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimSearchData = New System.Windows.Forms.Timer(Me.components)
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TL1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CmbDtAddr = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtPause = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TabPage7.SuspendLayout()
        Me.Gpara.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GSingle.SuspendLayout()
        Me.PModType.SuspendLayout()
        Me.PAddr.SuspendLayout()
        Me.GMax.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.Gtime208.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupA.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupIexceed.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GrBC.SuspendLayout()
        Me.GrBB.SuspendLayout()
        Me.GrBA.SuspendLayout()
        Me.GrBZ.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnPort
        '
        Me.BtnPort.AutoSize = True
        Me.BtnPort.Location = New System.Drawing.Point(85, 47)
        Me.BtnPort.Name = "BtnPort"
        Me.BtnPort.Size = New System.Drawing.Size(53, 12)
        Me.BtnPort.TabIndex = 115
        Me.BtnPort.TabStop = True
        Me.BtnPort.Text = "串口设置"
        '
        'BtnSetPara
        '
        Me.BtnSetPara.Location = New System.Drawing.Point(179, 315)
        Me.BtnSetPara.Name = "BtnSetPara"
        Me.BtnSetPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetPara.TabIndex = 3
        Me.BtnSetPara.Text = "设置"
        Me.BtnSetPara.UseVisualStyleBackColor = True
        '
        'BtnReadPara
        '
        Me.BtnReadPara.Location = New System.Drawing.Point(61, 315)
        Me.BtnReadPara.Name = "BtnReadPara"
        Me.BtnReadPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadPara.TabIndex = 2
        Me.BtnReadPara.Text = "读取"
        Me.BtnReadPara.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage7.Controls.Add(Me.BtnSetGprs)
        Me.TabPage7.Controls.Add(Me.BtnReadGprs)
        Me.TabPage7.Controls.Add(Me.txtnetdrop)
        Me.TabPage7.Controls.Add(Me.lblnetdrop)
        Me.TabPage7.Controls.Add(Me.txtnetconn)
        Me.TabPage7.Controls.Add(Me.lblnetconn)
        Me.TabPage7.Controls.Add(Me.txtLOCAL_PORT)
        Me.TabPage7.Controls.Add(Me.lblLOCAL_PORT)
        Me.TabPage7.Controls.Add(Me.txtGPRS_PASSWORD)
        Me.TabPage7.Controls.Add(Me.lblGPRS_PASSWORD)
        Me.TabPage7.Controls.Add(Me.txtGPRS_NAME)
        Me.TabPage7.Controls.Add(Me.lblGPRS_NAME)
        Me.TabPage7.Controls.Add(Me.txtAPN_NAME)
        Me.TabPage7.Controls.Add(Me.lblAPN_NAME)
        Me.TabPage7.Controls.Add(Me.txtPASSWORD)
        Me.TabPage7.Controls.Add(Me.lblPASSWORD)
        Me.TabPage7.Controls.Add(Me.txtUSER_NAME)
        Me.TabPage7.Controls.Add(Me.lblUSER_NAME)
        Me.TabPage7.Location = New System.Drawing.Point(4, 21)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(866, 472)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "GPRS配置参数"
        '
        'BtnSetGprs
        '
        Me.BtnSetGprs.Location = New System.Drawing.Point(170, 299)
        Me.BtnSetGprs.Name = "BtnSetGprs"
        Me.BtnSetGprs.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetGprs.TabIndex = 19
        Me.BtnSetGprs.Text = "设置"
        Me.BtnSetGprs.UseVisualStyleBackColor = True
        '
        'BtnReadGprs
        '
        Me.BtnReadGprs.Location = New System.Drawing.Point(51, 299)
        Me.BtnReadGprs.Name = "BtnReadGprs"
        Me.BtnReadGprs.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadGprs.TabIndex = 18
        Me.BtnReadGprs.Text = "读取"
        Me.BtnReadGprs.UseVisualStyleBackColor = True
        '
        'txtnetdrop
        '
        Me.txtnetdrop.Location = New System.Drawing.Point(190, 208)
        Me.txtnetdrop.MaxLength = 3
        Me.txtnetdrop.Name = "txtnetdrop"
        Me.txtnetdrop.Size = New System.Drawing.Size(109, 21)
        Me.txtnetdrop.TabIndex = 17
        '
        'lblnetdrop
        '
        Me.lblnetdrop.AutoSize = True
        Me.lblnetdrop.Location = New System.Drawing.Point(16, 211)
        Me.lblnetdrop.Name = "lblnetdrop"
        Me.lblnetdrop.Size = New System.Drawing.Size(179, 12)
        Me.lblnetdrop.TabIndex = 16
        Me.lblnetdrop.Text = "网络掉线重连时间(0-255分钟)："
        '
        'txtnetconn
        '
        Me.txtnetconn.Location = New System.Drawing.Point(191, 159)
        Me.txtnetconn.MaxLength = 3
        Me.txtnetconn.Name = "txtnetconn"
        Me.txtnetconn.Size = New System.Drawing.Size(109, 21)
        Me.txtnetconn.TabIndex = 15
        '
        'lblnetconn
        '
        Me.lblnetconn.AutoSize = True
        Me.lblnetconn.Location = New System.Drawing.Point(16, 163)
        Me.lblnetconn.Name = "lblnetconn"
        Me.lblnetconn.Size = New System.Drawing.Size(179, 12)
        Me.lblnetconn.TabIndex = 14
        Me.lblnetconn.Text = "网络连接维护时间(0-255分钟)："
        '
        'txtLOCAL_PORT
        '
        Me.txtLOCAL_PORT.Location = New System.Drawing.Point(282, 111)
        Me.txtLOCAL_PORT.MaxLength = 16
        Me.txtLOCAL_PORT.Name = "txtLOCAL_PORT"
        Me.txtLOCAL_PORT.Size = New System.Drawing.Size(109, 21)
        Me.txtLOCAL_PORT.TabIndex = 13
        '
        'lblLOCAL_PORT
        '
        Me.lblLOCAL_PORT.AutoSize = True
        Me.lblLOCAL_PORT.Location = New System.Drawing.Point(210, 115)
        Me.lblLOCAL_PORT.Name = "lblLOCAL_PORT"
        Me.lblLOCAL_PORT.Size = New System.Drawing.Size(77, 12)
        Me.lblLOCAL_PORT.TabIndex = 12
        Me.lblLOCAL_PORT.Text = "本地端口号："
        '
        'txtGPRS_PASSWORD
        '
        Me.txtGPRS_PASSWORD.Location = New System.Drawing.Point(282, 69)
        Me.txtGPRS_PASSWORD.MaxLength = 32
        Me.txtGPRS_PASSWORD.Name = "txtGPRS_PASSWORD"
        Me.txtGPRS_PASSWORD.Size = New System.Drawing.Size(109, 21)
        Me.txtGPRS_PASSWORD.TabIndex = 11
        '
        'lblGPRS_PASSWORD
        '
        Me.lblGPRS_PASSWORD.AutoSize = True
        Me.lblGPRS_PASSWORD.Location = New System.Drawing.Point(222, 73)
        Me.lblGPRS_PASSWORD.Name = "lblGPRS_PASSWORD"
        Me.lblGPRS_PASSWORD.Size = New System.Drawing.Size(65, 12)
        Me.lblGPRS_PASSWORD.TabIndex = 10
        Me.lblGPRS_PASSWORD.Text = "GPRS密码："
        '
        'txtGPRS_NAME
        '
        Me.txtGPRS_NAME.Location = New System.Drawing.Point(86, 67)
        Me.txtGPRS_NAME.MaxLength = 32
        Me.txtGPRS_NAME.Name = "txtGPRS_NAME"
        Me.txtGPRS_NAME.Size = New System.Drawing.Size(109, 21)
        Me.txtGPRS_NAME.TabIndex = 9
        '
        'lblGPRS_NAME
        '
        Me.lblGPRS_NAME.AutoSize = True
        Me.lblGPRS_NAME.Location = New System.Drawing.Point(15, 71)
        Me.lblGPRS_NAME.Name = "lblGPRS_NAME"
        Me.lblGPRS_NAME.Size = New System.Drawing.Size(77, 12)
        Me.lblGPRS_NAME.TabIndex = 8
        Me.lblGPRS_NAME.Text = "GPRS用户名："
        '
        'txtAPN_NAME
        '
        Me.txtAPN_NAME.Location = New System.Drawing.Point(86, 110)
        Me.txtAPN_NAME.Name = "txtAPN_NAME"
        Me.txtAPN_NAME.Size = New System.Drawing.Size(109, 21)
        Me.txtAPN_NAME.TabIndex = 7
        '
        'lblAPN_NAME
        '
        Me.lblAPN_NAME.AutoSize = True
        Me.lblAPN_NAME.Location = New System.Drawing.Point(33, 114)
        Me.lblAPN_NAME.Name = "lblAPN_NAME"
        Me.lblAPN_NAME.Size = New System.Drawing.Size(59, 12)
        Me.lblAPN_NAME.TabIndex = 6
        Me.lblAPN_NAME.Text = "APN名称："
        '
        'txtPASSWORD
        '
        Me.txtPASSWORD.Location = New System.Drawing.Point(282, 27)
        Me.txtPASSWORD.MaxLength = 16
        Me.txtPASSWORD.Name = "txtPASSWORD"
        Me.txtPASSWORD.Size = New System.Drawing.Size(109, 21)
        Me.txtPASSWORD.TabIndex = 5
        '
        'lblPASSWORD
        '
        Me.lblPASSWORD.AutoSize = True
        Me.lblPASSWORD.Location = New System.Drawing.Point(222, 31)
        Me.lblPASSWORD.Name = "lblPASSWORD"
        Me.lblPASSWORD.Size = New System.Drawing.Size(65, 12)
        Me.lblPASSWORD.TabIndex = 4
        Me.lblPASSWORD.Text = "用户密码："
        '
        'txtUSER_NAME
        '
        Me.txtUSER_NAME.Location = New System.Drawing.Point(86, 27)
        Me.txtUSER_NAME.MaxLength = 16
        Me.txtUSER_NAME.Name = "txtUSER_NAME"
        Me.txtUSER_NAME.Size = New System.Drawing.Size(109, 21)
        Me.txtUSER_NAME.TabIndex = 3
        '
        'lblUSER_NAME
        '
        Me.lblUSER_NAME.AutoSize = True
        Me.lblUSER_NAME.Location = New System.Drawing.Point(26, 31)
        Me.lblUSER_NAME.Name = "lblUSER_NAME"
        Me.lblUSER_NAME.Size = New System.Drawing.Size(65, 12)
        Me.lblUSER_NAME.TabIndex = 2
        Me.lblUSER_NAME.Text = "用户名程："
        '
        'Gpara
        '
        Me.Gpara.Controls.Add(Me.txtDown_device2)
        Me.Gpara.Controls.Add(Me.txtDown_device1)
        Me.Gpara.Controls.Add(Me.Label12)
        Me.Gpara.Controls.Add(Me.Label11)
        Me.Gpara.Controls.Add(Me.txtDevice_addr)
        Me.Gpara.Controls.Add(Me.Label7)
        Me.Gpara.Controls.Add(Me.BtnSetPara)
        Me.Gpara.Controls.Add(Me.BtnReadPara)
        Me.Gpara.Controls.Add(Me.CmbSetVerfy0)
        Me.Gpara.Controls.Add(Me.LblSetVerfy)
        Me.Gpara.Controls.Add(Me.CmbSetBTL0)
        Me.Gpara.Controls.Add(Me.LblSetBTL)
        Me.Gpara.Controls.Add(Me.TxtSetAddr)
        Me.Gpara.Controls.Add(Me.LblSetAddr)
        Me.Gpara.Location = New System.Drawing.Point(21, 9)
        Me.Gpara.Name = "Gpara"
        Me.Gpara.Size = New System.Drawing.Size(313, 358)
        Me.Gpara.TabIndex = 0
        Me.Gpara.TabStop = False
        Me.Gpara.Text = "基本参数配置"
        '
        'txtDown_device2
        '
        Me.txtDown_device2.Location = New System.Drawing.Point(221, 191)
        Me.txtDown_device2.MaxLength = 2
        Me.txtDown_device2.Name = "txtDown_device2"
        Me.txtDown_device2.Size = New System.Drawing.Size(73, 21)
        Me.txtDown_device2.TabIndex = 10
        '
        'txtDown_device1
        '
        Me.txtDown_device1.Location = New System.Drawing.Point(221, 160)
        Me.txtDown_device1.MaxLength = 2
        Me.txtDown_device1.Name = "txtDown_device1"
        Me.txtDown_device1.Size = New System.Drawing.Size(73, 21)
        Me.txtDown_device1.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 196)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(221, 12)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "下行通讯口2所挂载的电表数量(1～32)："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 165)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(221, 12)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "下行通讯口1所挂载的电表数量(1～32)："
        '
        'txtDevice_addr
        '
        Me.txtDevice_addr.Location = New System.Drawing.Point(142, 58)
        Me.txtDevice_addr.MaxLength = 12
        Me.txtDevice_addr.Name = "txtDevice_addr"
        Me.txtDevice_addr.Size = New System.Drawing.Size(149, 21)
        Me.txtDevice_addr.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(53, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "645规约地址："
        '
        'CmbSetVerfy0
        '
        Me.CmbSetVerfy0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy0.FormattingEnabled = True
        Me.CmbSetVerfy0.Location = New System.Drawing.Point(142, 127)
        Me.CmbSetVerfy0.Name = "CmbSetVerfy0"
        Me.CmbSetVerfy0.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetVerfy0.TabIndex = 5
        '
        'LblSetVerfy
        '
        Me.LblSetVerfy.AutoSize = True
        Me.LblSetVerfy.Location = New System.Drawing.Point(29, 131)
        Me.LblSetVerfy.Name = "LblSetVerfy"
        Me.LblSetVerfy.Size = New System.Drawing.Size(107, 12)
        Me.LblSetVerfy.TabIndex = 4
        Me.LblSetVerfy.Text = "上行通讯口1校验："
        '
        'CmbSetBTL0
        '
        Me.CmbSetBTL0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL0.FormattingEnabled = True
        Me.CmbSetBTL0.Location = New System.Drawing.Point(142, 93)
        Me.CmbSetBTL0.Name = "CmbSetBTL0"
        Me.CmbSetBTL0.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetBTL0.TabIndex = 3
        '
        'LblSetBTL
        '
        Me.LblSetBTL.AutoSize = True
        Me.LblSetBTL.Location = New System.Drawing.Point(17, 97)
        Me.LblSetBTL.Name = "LblSetBTL"
        Me.LblSetBTL.Size = New System.Drawing.Size(119, 12)
        Me.LblSetBTL.TabIndex = 2
        Me.LblSetBTL.Text = "上行通讯口1波特率："
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(142, 23)
        Me.TxtSetAddr.MaxLength = 3
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 1
        '
        'LblSetAddr
        '
        Me.LblSetAddr.AutoSize = True
        Me.LblSetAddr.Location = New System.Drawing.Point(5, 29)
        Me.LblSetAddr.Name = "LblSetAddr"
        Me.LblSetAddr.Size = New System.Drawing.Size(131, 12)
        Me.LblSetAddr.TabIndex = 0
        Me.LblSetAddr.Text = "上行RTU地址(1～247)："
        '
        'TxtPort
        '
        Me.TxtPort.Location = New System.Drawing.Point(6, 155)
        Me.TxtPort.Name = "TxtPort"
        Me.TxtPort.Size = New System.Drawing.Size(135, 21)
        Me.TxtPort.TabIndex = 112
        Me.TxtPort.Text = "3031"
        '
        'ButnStop
        '
        Me.ButnStop.Location = New System.Drawing.Point(81, 68)
        Me.ButnStop.Name = "ButnStop"
        Me.ButnStop.Size = New System.Drawing.Size(62, 23)
        Me.ButnStop.TabIndex = 110
        Me.ButnStop.Text = "断开服务"
        '
        'ButnStartServe
        '
        Me.ButnStartServe.Location = New System.Drawing.Point(6, 68)
        Me.ButnStartServe.Name = "ButnStartServe"
        Me.ButnStartServe.Size = New System.Drawing.Size(62, 23)
        Me.ButnStartServe.TabIndex = 109
        Me.ButnStartServe.Text = "启动服务"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TxtClientPort)
        Me.GroupBox4.Controls.Add(Me.Label49)
        Me.GroupBox4.Controls.Add(Me.Label53)
        Me.GroupBox4.Controls.Add(Me.TxtClientIP)
        Me.GroupBox4.Controls.Add(Me.TVAddr)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.BtnPort)
        Me.GroupBox4.Controls.Add(Me.CmbCommModel)
        Me.GroupBox4.Controls.Add(Me.TxtPort)
        Me.GroupBox4.Controls.Add(Me.ButnStop)
        Me.GroupBox4.Controls.Add(Me.ButnStartServe)
        Me.GroupBox4.Controls.Add(Me.Label51)
        Me.GroupBox4.Controls.Add(Me.Label52)
        Me.GroupBox4.Controls.Add(Me.TxtServerIP)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(166, 579)
        Me.GroupBox4.TabIndex = 117
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "通讯模式选择"
        '
        'TxtClientPort
        '
        Me.TxtClientPort.Location = New System.Drawing.Point(6, 250)
        Me.TxtClientPort.Name = "TxtClientPort"
        Me.TxtClientPort.Size = New System.Drawing.Size(135, 21)
        Me.TxtClientPort.TabIndex = 121
        Me.TxtClientPort.Text = "4031"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 234)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(59, 12)
        Me.Label49.TabIndex = 120
        Me.Label49.Text = "远程端口:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 191)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(71, 12)
        Me.Label53.TabIndex = 118
        Me.Label53.Text = "远程IP地址:"
        '
        'TxtClientIP
        '
        Me.TxtClientIP.Location = New System.Drawing.Point(6, 207)
        Me.TxtClientIP.Name = "TxtClientIP"
        Me.TxtClientIP.Size = New System.Drawing.Size(135, 21)
        Me.TxtClientIP.TabIndex = 119
        Me.TxtClientIP.Text = "192.168.116.31"
        '
        'TVAddr
        '
        Me.TVAddr.FormattingEnabled = True
        Me.TVAddr.HorizontalScrollbar = True
        Me.TVAddr.ItemHeight = 12
        Me.TVAddr.Location = New System.Drawing.Point(7, 299)
        Me.TVAddr.Name = "TVAddr"
        Me.TVAddr.ScrollAlwaysVisible = True
        Me.TVAddr.Size = New System.Drawing.Size(157, 268)
        Me.TVAddr.TabIndex = 117
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(4, 278)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(59, 12)
        Me.Label30.TabIndex = 116
        Me.Label30.Text = "设备信息:"
        '
        'CmbCommModel
        '
        Me.CmbCommModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCommModel.FormattingEnabled = True
        Me.CmbCommModel.Location = New System.Drawing.Point(6, 21)
        Me.CmbCommModel.Name = "CmbCommModel"
        Me.CmbCommModel.Size = New System.Drawing.Size(133, 20)
        Me.CmbCommModel.TabIndex = 114
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 139)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(59, 12)
        Me.Label51.TabIndex = 108
        Me.Label51.Text = "本机端口:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 94)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(71, 12)
        Me.Label52.TabIndex = 106
        Me.Label52.Text = "本机IP地址:"
        '
        'TxtServerIP
        '
        Me.TxtServerIP.Location = New System.Drawing.Point(6, 110)
        Me.TxtServerIP.Name = "TxtServerIP"
        Me.TxtServerIP.Size = New System.Drawing.Size(135, 21)
        Me.TxtServerIP.TabIndex = 107
        Me.TxtServerIP.Text = "192.168.116.31"
        '
        'CheckXunHuan
        '
        Me.CheckXunHuan.AutoSize = True
        Me.CheckXunHuan.Location = New System.Drawing.Point(233, 19)
        Me.CheckXunHuan.Name = "CheckXunHuan"
        Me.CheckXunHuan.Size = New System.Drawing.Size(72, 16)
        Me.CheckXunHuan.TabIndex = 18
        Me.CheckXunHuan.Text = "循环检测"
        Me.CheckXunHuan.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Location = New System.Drawing.Point(178, 52)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(890, 533)
        Me.TabControl1.TabIndex = 115
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.RadioButton2)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.RadioButton1)
        Me.TabPage1.Controls.Add(Me.LblModName)
        Me.TabPage1.Controls.Add(Me.GSingle)
        Me.TabPage1.Controls.Add(Me.GMax)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(882, 508)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "设备搜索"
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
        Me.GSingle.Controls.Add(Me.PModType)
        Me.GSingle.Controls.Add(Me.PAddr)
        Me.GSingle.Controls.Add(Me.Label15)
        Me.GSingle.Controls.Add(Me.Label14)
        Me.GSingle.Controls.Add(Me.Label13)
        Me.GSingle.Controls.Add(Me.Lblinf)
        Me.GSingle.Controls.Add(Me.BtnStopZNJC)
        Me.GSingle.Controls.Add(Me.BtnZNJC)
        Me.GSingle.Location = New System.Drawing.Point(4, 52)
        Me.GSingle.Name = "GSingle"
        Me.GSingle.Size = New System.Drawing.Size(754, 390)
        Me.GSingle.TabIndex = 4
        Me.GSingle.TabStop = False
        Me.GSingle.Text = "单台设备搜索"
        '
        'PModType
        '
        Me.PModType.Controls.Add(Me.lblDevice_addr)
        Me.PModType.Controls.Add(Me.Label20)
        Me.PModType.Controls.Add(Me.LabelBBH)
        Me.PModType.Controls.Add(Me.LblBBH)
        Me.PModType.Controls.Add(Me.LblModType2)
        Me.PModType.Controls.Add(Me.Label8)
        Me.PModType.Controls.Add(Me.LblModType1)
        Me.PModType.Controls.Add(Me.Label35)
        Me.PModType.Location = New System.Drawing.Point(26, 59)
        Me.PModType.Name = "PModType"
        Me.PModType.Size = New System.Drawing.Size(200, 88)
        Me.PModType.TabIndex = 22
        '
        'lblDevice_addr
        '
        Me.lblDevice_addr.AutoSize = True
        Me.lblDevice_addr.Location = New System.Drawing.Point(83, 5)
        Me.lblDevice_addr.Name = "lblDevice_addr"
        Me.lblDevice_addr.Size = New System.Drawing.Size(77, 12)
        Me.lblDevice_addr.TabIndex = 31
        Me.lblDevice_addr.Text = "************"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(26, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 12)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = "645地址："
        '
        'LabelBBH
        '
        Me.LabelBBH.AutoSize = True
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
    End Sub

End Class
