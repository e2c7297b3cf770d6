Partial Public Class Frm48
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.LblModName = New System.Windows.Forms.Label()
        Me.GSingle = New System.Windows.Forms.GroupBox()
        Me.LabelBBH = New System.Windows.Forms.Label()
        Me.LblBBH = New System.Windows.Forms.Label()
        Me.PModType = New System.Windows.Forms.Panel()
        Me.LblModType = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.PUI = New System.Windows.Forms.Panel()
        Me.TxtIbb = New System.Windows.Forms.TextBox()
        Me.LblIbb = New System.Windows.Forms.Label()
        Me.TxtI0 = New System.Windows.Forms.TextBox()
        Me.Lbli0 = New System.Windows.Forms.Label()
        Me.TxtUbb = New System.Windows.Forms.TextBox()
        Me.LblUbb = New System.Windows.Forms.Label()
        Me.TxtU0 = New System.Windows.Forms.TextBox()
        Me.Lblu0 = New System.Windows.Forms.Label()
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
        Me.LVAddr = New System.Windows.Forms.ListView()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LblSearchAddr = New System.Windows.Forms.Label()
        Me.BtnStopSearch = New System.Windows.Forms.Button()
        Me.BtnStartSearch = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtStopAddr = New System.Windows.Forms.TextBox()
        Me.TxtStartAddr = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LblDN = New System.Windows.Forms.Label()
        Me.LvDN = New System.Windows.Forms.ListView()
        Me.BtnQuery = New System.Windows.Forms.LinkLabel()
        Me.BtnManual = New System.Windows.Forms.Button()
        Me.GSave = New System.Windows.Forms.GroupBox()
        Me.BtnSet = New System.Windows.Forms.Button()
        Me.TxtSaveSpan = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.RbtnMinute = New System.Windows.Forms.RadioButton()
        Me.RbtnHour = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ChkSave = New System.Windows.Forms.CheckBox()
        Me.BtnStopGather = New System.Windows.Forms.Button()
        Me.BtnStartGather = New System.Windows.Forms.Button()
        Me.LblDCS = New System.Windows.Forms.Label()
        Me.LVDCS = New System.Windows.Forms.ListView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.CmbParaType = New System.Windows.Forms.ComboBox()
        Me.BtnReadDCSSJ = New System.Windows.Forms.Button()
        Me.LblSJDCS = New System.Windows.Forms.Label()
        Me.LV = New System.Windows.Forms.ListView()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.CmdReadXL = New System.Windows.Forms.Button()
        Me.LVXL = New System.Windows.Forms.ListView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtZero = New System.Windows.Forms.TextBox()
        Me.cmdWriteZero = New System.Windows.Forms.Button()
        Me.cmdReadZero = New System.Windows.Forms.Button()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.CmbMC = New System.Windows.Forms.ComboBox()
        Me.CmdSetMC = New System.Windows.Forms.Button()
        Me.CmdReadMC = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.CmdSetUbb_Set = New System.Windows.Forms.Button()
        Me.CmdReadUbb_Set = New System.Windows.Forms.Button()
        Me.TxtIbb_Set = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.TxtUbb_Set = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.CmdSetU0_Set = New System.Windows.Forms.Button()
        Me.CmdReadU0_Set = New System.Windows.Forms.Button()
        Me.TxtI0_Set = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TxtU0_Set = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Gtime208 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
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
        Me.Button5 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.BtnSetPWD = New System.Windows.Forms.Button()
        Me.TxtPWD = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtSetDND7 = New System.Windows.Forms.TextBox()
        Me.TxtSetDND6 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtSetDND5 = New System.Windows.Forms.TextBox()
        Me.TxtSetDND4 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.BtnSetDN = New System.Windows.Forms.Button()
        Me.BtnReadDND = New System.Windows.Forms.Button()
        Me.TxtSetDND0 = New System.Windows.Forms.TextBox()
        Me.TxtSetDND3 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.TxtSetDND2 = New System.Windows.Forms.TextBox()
        Me.LblDN0 = New System.Windows.Forms.Label()
        Me.TxtSetDND1 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.LblDN1 = New System.Windows.Forms.Label()
        Me.LblDN3 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.LblDN2 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnSetCBB = New System.Windows.Forms.Button()
        Me.BtnReadCBB = New System.Windows.Forms.Button()
        Me.ChkZX0 = New System.Windows.Forms.CheckBox()
        Me.ChkZX1 = New System.Windows.Forms.CheckBox()
        Me.ChkZX2 = New System.Windows.Forms.CheckBox()
        Me.ChkZX3 = New System.Windows.Forms.CheckBox()
        Me.Gpara = New System.Windows.Forms.GroupBox()
        Me.BtnSetPara = New System.Windows.Forms.Button()
        Me.BtnReadPara = New System.Windows.Forms.Button()
        Me.CmbSetVerfy3 = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.CmbSetBTL3 = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.CmbSetVerfy2 = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.CmbSetBTL2 = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.CmbSetVerfy1 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CmbSetBTL1 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtSetIbb = New System.Windows.Forms.TextBox()
        Me.LblSetIBB = New System.Windows.Forms.Label()
        Me.TxtSetUbb = New System.Windows.Forms.TextBox()
        Me.LblSetUbb = New System.Windows.Forms.Label()
        Me.CmbSetVerfy0 = New System.Windows.Forms.ComboBox()
        Me.LblSetVerfy = New System.Windows.Forms.Label()
        Me.CmbSetBTL0 = New System.Windows.Forms.ComboBox()
        Me.LblSetBTL = New System.Windows.Forms.Label()
        Me.TxtSetAddr = New System.Windows.Forms.TextBox()
        Me.LblSetAddr = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TxtOutBB = New System.Windows.Forms.TextBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.ChkAllBB = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TxtOutU = New System.Windows.Forms.TextBox()
        Me.ChkAllU = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtOutI = New System.Windows.Forms.TextBox()
        Me.ChkAllI = New System.Windows.Forms.CheckBox()
        Me.BtnSetI = New System.Windows.Forms.Button()
        Me.BtnReadI = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadTX_2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadTX_1 = New System.Windows.Forms.RadioButton()
        Me.CmdReadZT = New System.Windows.Forms.Button()
        Me.GKGOut = New System.Windows.Forms.GroupBox()
        Me.BtnJDQ = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.POutOn0 = New System.Windows.Forms.PictureBox()
        Me.POutOff0 = New System.Windows.Forms.PictureBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnReadKG = New System.Windows.Forms.Button()
        Me.CBDL = New System.Windows.Forms.CheckedListBox()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.CmbHour = New System.Windows.Forms.ComboBox()
        Me.CmbDay = New System.Windows.Forms.ComboBox()
        Me.CmbMonth = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.CmbYear = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.BtnReadCold2 = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.BtnReadCold1 = New System.Windows.Forms.Button()
        Me.TxtCount = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.CmdSetAll = New System.Windows.Forms.Button()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.TxtAllZero = New System.Windows.Forms.TextBox()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.CmdSetPB48 = New System.Windows.Forms.Button()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.TxtPB48 = New System.Windows.Forms.TextBox()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.CmdSetPB47 = New System.Windows.Forms.Button()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.TxtPB47 = New System.Windows.Forms.TextBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.CmdSetPB46 = New System.Windows.Forms.Button()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.TxtPB46 = New System.Windows.Forms.TextBox()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.CmdSetPB45 = New System.Windows.Forms.Button()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.TxtPB45 = New System.Windows.Forms.TextBox()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.CmdSetPB44 = New System.Windows.Forms.Button()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.TxtPB44 = New System.Windows.Forms.TextBox()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.CmdSetPB43 = New System.Windows.Forms.Button()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.TxtPB43 = New System.Windows.Forms.TextBox()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.CmdSetPB42 = New System.Windows.Forms.Button()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.TxtPB42 = New System.Windows.Forms.TextBox()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.CmdSetPB41 = New System.Windows.Forms.Button()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.TxtPB41 = New System.Windows.Forms.TextBox()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.CmdSetPB40 = New System.Windows.Forms.Button()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.TxtPB40 = New System.Windows.Forms.TextBox()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.CmdSetPB39 = New System.Windows.Forms.Button()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.TxtPB39 = New System.Windows.Forms.TextBox()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.CmdSetPB38 = New System.Windows.Forms.Button()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.TxtPB38 = New System.Windows.Forms.TextBox()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.CmdSetPB37 = New System.Windows.Forms.Button()
        Me.Label158 = New System.Windows.Forms.Label()
        Me.TxtPB37 = New System.Windows.Forms.TextBox()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.CmdSetPB36 = New System.Windows.Forms.Button()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.TxtPB36 = New System.Windows.Forms.TextBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.CmdSetPB35 = New System.Windows.Forms.Button()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.TxtPB35 = New System.Windows.Forms.TextBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.CmdSetPB34 = New System.Windows.Forms.Button()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.TxtPB34 = New System.Windows.Forms.TextBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.CmdSetPB33 = New System.Windows.Forms.Button()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.TxtPB33 = New System.Windows.Forms.TextBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.CmdSetPB32 = New System.Windows.Forms.Button()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.TxtPB32 = New System.Windows.Forms.TextBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.CmdSetPB31 = New System.Windows.Forms.Button()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.TxtPB31 = New System.Windows.Forms.TextBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.CmdSetPB30 = New System.Windows.Forms.Button()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.TxtPB30 = New System.Windows.Forms.TextBox()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.CmdSetPB29 = New System.Windows.Forms.Button()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.TxtPB29 = New System.Windows.Forms.TextBox()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.CmdSetPB28 = New System.Windows.Forms.Button()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.TxtPB28 = New System.Windows.Forms.TextBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.CmdSetPB27 = New System.Windows.Forms.Button()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.TxtPB27 = New System.Windows.Forms.TextBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.CmdSetPB26 = New System.Windows.Forms.Button()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.TxtPB26 = New System.Windows.Forms.TextBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.CmdSetPB25 = New System.Windows.Forms.Button()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.TxtPB25 = New System.Windows.Forms.TextBox()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.CmdSetPB24 = New System.Windows.Forms.Button()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.TxtPB24 = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.CmdSetPB23 = New System.Windows.Forms.Button()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.TxtPB23 = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.CmdSetPB22 = New System.Windows.Forms.Button()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.TxtPB22 = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.CmdSetPB21 = New System.Windows.Forms.Button()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.TxtPB21 = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.CmdSetPB20 = New System.Windows.Forms.Button()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.TxtPB20 = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.CmdSetPB19 = New System.Windows.Forms.Button()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.TxtPB19 = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.CmdSetPB18 = New System.Windows.Forms.Button()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.TxtPB18 = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.CmdSetPB17 = New System.Windows.Forms.Button()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.TxtPB17 = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.CmdSetPB16 = New System.Windows.Forms.Button()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.TxtPB16 = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.CmdSetPB15 = New System.Windows.Forms.Button()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.TxtPB15 = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.CmdSetPB14 = New System.Windows.Forms.Button()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.TxtPB14 = New System.Windows.Forms.TextBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.CmdSetPB13 = New System.Windows.Forms.Button()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.TxtPB13 = New System.Windows.Forms.TextBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.CmdSetPB12 = New System.Windows.Forms.Button()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.TxtPB12 = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.CmdSetPB11 = New System.Windows.Forms.Button()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.TxtPB11 = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.CmdSetPB10 = New System.Windows.Forms.Button()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.TxtPB10 = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.CmdSetPB9 = New System.Windows.Forms.Button()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.TxtPB9 = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.CmdSetPB8 = New System.Windows.Forms.Button()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.TxtPB8 = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.CmdSetPB7 = New System.Windows.Forms.Button()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TxtPB7 = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.CmdSetPB6 = New System.Windows.Forms.Button()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.TxtPB6 = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.CmdSetPB5 = New System.Windows.Forms.Button()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TxtPB5 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.CmdSetPB4 = New System.Windows.Forms.Button()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.TxtPB4 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.CmdSetPB3 = New System.Windows.Forms.Button()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TxtPB3 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.CmdSetPB2 = New System.Windows.Forms.Button()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TxtPB2 = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.CmdSetPB1 = New System.Windows.Forms.Button()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.TxtPB1 = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.CmdSetZero_PB = New System.Windows.Forms.Button()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.TxtPB0 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.CmdReadAllPB = New System.Windows.Forms.Button()
        Me.CheckXunHuan = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BtnPort = New System.Windows.Forms.LinkLabel()
        Me.CmbCommModel = New System.Windows.Forms.ComboBox()
        Me.TxtPort = New System.Windows.Forms.TextBox()
        Me.TvwGPRS = New System.Windows.Forms.TreeView()
        Me.ButnStop = New System.Windows.Forms.Button()
        Me.ButnStartServe = New System.Windows.Forms.Button()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TxtServerIP = New System.Windows.Forms.TextBox()
        Me.CmbDtAddr = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtPause = New System.Windows.Forms.TextBox()
        Me.TimerSave = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TimReadData = New System.Windows.Forms.Timer(Me.components)
        Me.TL1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TL2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TL3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimSearchData = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GSingle.SuspendLayout()
        Me.PModType.SuspendLayout()
        Me.PUI.SuspendLayout()
        Me.PAddr.SuspendLayout()
        Me.GMax.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GSave.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Gtime208.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Gpara.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GKGOut.SuspendLayout()
        CType(Me.POutOn0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POutOff0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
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
        Me.TabControl1.Size = New System.Drawing.Size(890, 533)
        Me.TabControl1.TabIndex = 109
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(218, 228, 246)
        Me.TabPage1.Controls.Add(Me.RadioButton2)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.RadioButton1)
        Me.TabPage1.Controls.Add(Me.LblModName)
        Me.TabPage1.Controls.Add(Me.GSingle)
        Me.TabPage1.Controls.Add(Me.GMax)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(882, 507)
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
        Me.GSingle.Controls.Add(Me.LabelBBH)
        Me.GSingle.Controls.Add(Me.LblBBH)
        Me.GSingle.Controls.Add(Me.PModType)
        Me.GSingle.Controls.Add(Me.PUI)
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
        'LabelBBH
        '
        Me.LabelBBH.AutoSize = True
        Me.LabelBBH.Location = New System.Drawing.Point(141, 136)
        Me.LabelBBH.Name = "LabelBBH"
        Me.LabelBBH.Size = New System.Drawing.Size(29, 12)
        Me.LabelBBH.TabIndex = 27
        Me.LabelBBH.Text = "****"
        '
        'LblBBH
        '
        Me.LblBBH.AutoSize = True
        Me.LblBBH.Location = New System.Drawing.Point(90, 136)
        Me.LblBBH.Name = "LblBBH"
        Me.LblBBH.Size = New System.Drawing.Size(53, 12)
        Me.LblBBH.TabIndex = 26
        Me.LblBBH.Text = "版本号："
        '
        'PModType
        '
        Me.PModType.Controls.Add(Me.LblModType)
        Me.PModType.Controls.Add(Me.Label35)
        Me.PModType.Location = New System.Drawing.Point(57, 104)
        Me.PModType.Name = "PModType"
        Me.PModType.Size = New System.Drawing.Size(200, 20)
        Me.PModType.TabIndex = 22
        Me.PModType.Visible = False
        '
        'LblModType
        '
        Me.LblModType.AutoSize = True
        Me.LblModType.Location = New System.Drawing.Point(83, 2)
        Me.LblModType.Name = "LblModType"
        Me.LblModType.Size = New System.Drawing.Size(41, 12)
        Me.LblModType.TabIndex = 1
        Me.LblModType.Text = "******"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(46, 2)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(41, 12)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "型号："
        '
        'PUI
        '
        Me.PUI.Controls.Add(Me.TxtIbb)
        Me.PUI.Controls.Add(Me.LblIbb)
        Me.PUI.Controls.Add(Me.TxtI0)
        Me.PUI.Controls.Add(Me.Lbli0)
        Me.PUI.Controls.Add(Me.TxtUbb)
        Me.PUI.Controls.Add(Me.LblUbb)
        Me.PUI.Controls.Add(Me.TxtU0)
        Me.PUI.Controls.Add(Me.Lblu0)
        Me.PUI.Location = New System.Drawing.Point(28, 47)
        Me.PUI.Name = "PUI"
        Me.PUI.Size = New System.Drawing.Size(353, 57)
        Me.PUI.TabIndex = 20
        '
        'TxtIbb
        '
        Me.TxtIbb.Location = New System.Drawing.Point(285, 30)
        Me.TxtIbb.Name = "TxtIbb"
        Me.TxtIbb.Size = New System.Drawing.Size(63, 21)
        Me.TxtIbb.TabIndex = 30
        Me.TxtIbb.Text = "1"
        '
        'LblIbb
        '
        Me.LblIbb.AutoSize = True
        Me.LblIbb.Location = New System.Drawing.Point(203, 34)
        Me.LblIbb.Name = "LblIbb"
        Me.LblIbb.Size = New System.Drawing.Size(89, 12)
        Me.LblIbb.TabIndex = 29
        Me.LblIbb.Text = "进线电流变比："
        '
        'TxtI0
        '
        Me.TxtI0.Location = New System.Drawing.Point(109, 30)
        Me.TxtI0.Name = "TxtI0"
        Me.TxtI0.Size = New System.Drawing.Size(78, 21)
        Me.TxtI0.TabIndex = 28
        Me.TxtI0.Text = "5"
        '
        'Lbli0
        '
        Me.Lbli0.AutoSize = True
        Me.Lbli0.Location = New System.Drawing.Point(8, 34)
        Me.Lbli0.Name = "Lbli0"
        Me.Lbli0.Size = New System.Drawing.Size(107, 12)
        Me.Lbli0.TabIndex = 27
        Me.Lbli0.Text = "进线电流量程(A)："
        '
        'TxtUbb
        '
        Me.TxtUbb.Location = New System.Drawing.Point(285, 3)
        Me.TxtUbb.Name = "TxtUbb"
        Me.TxtUbb.Size = New System.Drawing.Size(63, 21)
        Me.TxtUbb.TabIndex = 26
        Me.TxtUbb.Text = "1"
        '
        'LblUbb
        '
        Me.LblUbb.AutoSize = True
        Me.LblUbb.Location = New System.Drawing.Point(227, 7)
        Me.LblUbb.Name = "LblUbb"
        Me.LblUbb.Size = New System.Drawing.Size(65, 12)
        Me.LblUbb.TabIndex = 25
        Me.LblUbb.Text = "电压变比："
        '
        'TxtU0
        '
        Me.TxtU0.Location = New System.Drawing.Point(109, 3)
        Me.TxtU0.Name = "TxtU0"
        Me.TxtU0.Size = New System.Drawing.Size(78, 21)
        Me.TxtU0.TabIndex = 24
        Me.TxtU0.Text = "250"
        '
        'Lblu0
        '
        Me.Lblu0.AutoSize = True
        Me.Lblu0.Location = New System.Drawing.Point(32, 7)
        Me.Lblu0.Name = "Lblu0"
        Me.Lblu0.Size = New System.Drawing.Size(83, 12)
        Me.Lblu0.TabIndex = 23
        Me.Lblu0.Text = "电压量程(V)："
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
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(64, 361)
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
        Me.LblSearchAddr.BackColor = System.Drawing.Color.FromArgb(255, 128, 0)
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
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(218, 228, 246)
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(882, 507)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "参数采集"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage11)
        Me.TabControl2.Location = New System.Drawing.Point(6, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(822, 450)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(218, 228, 246)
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
        Me.TabPage4.Size = New System.Drawing.Size(814, 424)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "基本电参数"
        '
        'LblDN
        '
        Me.LblDN.AutoSize = True
        Me.LblDN.Location = New System.Drawing.Point(415, 14)
        Me.LblDN.Name = "LblDN"
        Me.LblDN.Size = New System.Drawing.Size(65, 12)
        Me.LblDN.TabIndex = 117
        Me.LblDN.Text = "电能信息："
        '
        'LvDN
        '
        Me.LvDN.BackColor = System.Drawing.Color.White
        Me.LvDN.FullRowSelect = True
        Me.LvDN.GridLines = True
        Me.LvDN.Location = New System.Drawing.Point(417, 29)
        Me.LvDN.Name = "LvDN"
        Me.LvDN.Size = New System.Drawing.Size(391, 269)
        Me.LvDN.TabIndex = 116
        Me.LvDN.UseCompatibleStateImageBehavior = False
        Me.LvDN.View = System.Windows.Forms.View.Details
        '
        'BtnQuery
        '
        Me.BtnQuery.AutoSize = True
        Me.BtnQuery.Location = New System.Drawing.Point(502, 348)
        Me.BtnQuery.Name = "BtnQuery"
        Me.BtnQuery.Size = New System.Drawing.Size(113, 12)
        Me.BtnQuery.TabIndex = 115
        Me.BtnQuery.TabStop = True
        Me.BtnQuery.Text = "历史数据查询和导出"
        '
        'BtnManual
        '
        Me.BtnManual.Location = New System.Drawing.Point(421, 304)
        Me.BtnManual.Name = "BtnManual"
        Me.BtnManual.Size = New System.Drawing.Size(116, 29)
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
        Me.GSave.Location = New System.Drawing.Point(418, 363)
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
        Me.ChkSave.Location = New System.Drawing.Point(418, 347)
        Me.ChkSave.Name = "ChkSave"
        Me.ChkSave.Size = New System.Drawing.Size(72, 16)
        Me.ChkSave.TabIndex = 111
        Me.ChkSave.Text = "启动存储"
        Me.ChkSave.UseVisualStyleBackColor = True
        '
        'BtnStopGather
        '
        Me.BtnStopGather.Location = New System.Drawing.Point(701, 304)
        Me.BtnStopGather.Name = "BtnStopGather"
        Me.BtnStopGather.Size = New System.Drawing.Size(98, 29)
        Me.BtnStopGather.TabIndex = 110
        Me.BtnStopGather.Text = "停止自动采集"
        Me.BtnStopGather.UseVisualStyleBackColor = True
        '
        'BtnStartGather
        '
        Me.BtnStartGather.Location = New System.Drawing.Point(597, 304)
        Me.BtnStartGather.Name = "BtnStartGather"
        Me.BtnStartGather.Size = New System.Drawing.Size(98, 29)
        Me.BtnStartGather.TabIndex = 109
        Me.BtnStartGather.Text = "开始自动采集"
        Me.BtnStartGather.UseVisualStyleBackColor = True
        '
        'LblDCS
        '
        Me.LblDCS.AutoSize = True
        Me.LblDCS.Location = New System.Drawing.Point(6, 14)
        Me.LblDCS.Name = "LblDCS"
        Me.LblDCS.Size = New System.Drawing.Size(77, 12)
        Me.LblDCS.TabIndex = 17
        Me.LblDCS.Text = "电参数信息："
        '
        'LVDCS
        '
        Me.LVDCS.BackColor = System.Drawing.Color.White
        Me.LVDCS.FullRowSelect = True
        Me.LVDCS.GridLines = True
        Me.LVDCS.Location = New System.Drawing.Point(6, 29)
        Me.LVDCS.Name = "LVDCS"
        Me.LVDCS.Size = New System.Drawing.Size(405, 390)
        Me.LVDCS.TabIndex = 12
        Me.LVDCS.UseCompatibleStateImageBehavior = False
        Me.LVDCS.View = System.Windows.Forms.View.Details
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(218, 228, 246)
        Me.TabPage6.Controls.Add(Me.CmbParaType)
        Me.TabPage6.Controls.Add(Me.BtnReadDCSSJ)
        Me.TabPage6.Controls.Add(Me.LblSJDCS)
        Me.TabPage6.Controls.Add(Me.LV)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(814, 424)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "出线参数"
        '
        'CmbParaType
        '
        Me.CmbParaType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbParaType.FormattingEnabled = True
        Me.CmbParaType.Location = New System.Drawing.Point(14, 38)
        Me.CmbParaType.Name = "CmbParaType"
        Me.CmbParaType.Size = New System.Drawing.Size(160, 20)
        Me.CmbParaType.TabIndex = 122
        '
        'BtnReadDCSSJ
        '
        Me.BtnReadDCSSJ.Location = New System.Drawing.Point(27, 76)
        Me.BtnReadDCSSJ.Name = "BtnReadDCSSJ"
        Me.BtnReadDCSSJ.Size = New System.Drawing.Size(124, 34)
        Me.BtnReadDCSSJ.TabIndex = 121
        Me.BtnReadDCSSJ.Text = "读取"
        Me.BtnReadDCSSJ.UseVisualStyleBackColor = True
        '
        'LblSJDCS
        '
        Me.LblSJDCS.AutoSize = True
        Me.LblSJDCS.Location = New System.Drawing.Point(12, 19)
        Me.LblSJDCS.Name = "LblSJDCS"
        Me.LblSJDCS.Size = New System.Drawing.Size(89, 12)
        Me.LblSJDCS.TabIndex = 118
        Me.LblSJDCS.Text = "出线参数类型："
        '
        'LV
        '
        Me.LV.BackColor = System.Drawing.Color.White
        Me.LV.FullRowSelect = True
        Me.LV.GridLines = True
        Me.LV.Location = New System.Drawing.Point(194, 5)
        Me.LV.Name = "LV"
        Me.LV.Size = New System.Drawing.Size(573, 408)
        Me.LV.TabIndex = 13
        Me.LV.UseCompatibleStateImageBehavior = False
        Me.LV.View = System.Windows.Forms.View.Details
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.Color.FromArgb(218, 228, 246)
        Me.TabPage11.Controls.Add(Me.CmdReadXL)
        Me.TabPage11.Controls.Add(Me.LVXL)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(814, 424)
        Me.TabPage11.TabIndex = 3
        Me.TabPage11.Text = "需量参数"
        '
        'CmdReadXL
        '
        Me.CmdReadXL.Location = New System.Drawing.Point(41, 39)
        Me.CmdReadXL.Name = "CmdReadXL"
        Me.CmdReadXL.Size = New System.Drawing.Size(124, 34)
        Me.CmdReadXL.TabIndex = 123
        Me.CmdReadXL.Text = "读取电流功率需量"
        Me.CmdReadXL.UseVisualStyleBackColor = True
        '
        'LVXL
        '
        Me.LVXL.BackColor = System.Drawing.Color.White
        Me.LVXL.FullRowSelect = True
        Me.LVXL.GridLines = True
        Me.LVXL.Location = New System.Drawing.Point(204, 8)
        Me.LVXL.Name = "LVXL"
        Me.LVXL.Size = New System.Drawing.Size(573, 408)
        Me.LVXL.TabIndex = 122
        Me.LVXL.UseCompatibleStateImageBehavior = False
        Me.LVXL.View = System.Windows.Forms.View.Details
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(218, 228, 246)
        Me.TabPage3.Controls.Add(Me.TabControl3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(882, 507)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "参数配置"
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
End Class
