Partial Class FrmEDAZL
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
        Me.BtnReadType = New System.Windows.Forms.Button
        Me.PModType = New System.Windows.Forms.Panel
        Me.LblModType = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Pbbh = New System.Windows.Forms.Panel
        Me.LblVersion = New System.Windows.Forms.Label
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
        Me.PAddr = New System.Windows.Forms.Panel
        Me.TxtAddr = New System.Windows.Forms.TextBox
        Me.LblAddr = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Lblinf = New System.Windows.Forms.Label
        Me.BtnStopZNJC = New System.Windows.Forms.Button
        Me.BtnZNJC = New System.Windows.Forms.Button
        Me.GMax = New System.Windows.Forms.GroupBox
        Me.Button3 = New System.Windows.Forms.Button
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
        Me.LvDN = New System.Windows.Forms.ListView
        Me.LblDN = New System.Windows.Forms.Label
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
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GMC = New System.Windows.Forms.GroupBox
        Me.BtnSetMC = New System.Windows.Forms.Button
        Me.BtnReadMC = New System.Windows.Forms.Button
        Me.CmbMCData = New System.Windows.Forms.ComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.TxtSetIBB = New System.Windows.Forms.TextBox
        Me.LblSetIBB = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.TxtSetI0 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CmbLS = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.BtnSetLS = New System.Windows.Forms.Button
        Me.BtnReadLS = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.BtnSetDN3 = New System.Windows.Forms.Button
        Me.BtnSetDN2 = New System.Windows.Forms.Button
        Me.BtnSetDN1 = New System.Windows.Forms.Button
        Me.BtnSetDN0 = New System.Windows.Forms.Button
        Me.BtnReadDN = New System.Windows.Forms.Button
        Me.GclearDN = New System.Windows.Forms.GroupBox
        Me.LblClearDN3 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN2 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN1 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN0 = New System.Windows.Forms.LinkLabel
        Me.TxtDN3 = New System.Windows.Forms.TextBox
        Me.TxtDN2 = New System.Windows.Forms.TextBox
        Me.TxtDN1 = New System.Windows.Forms.TextBox
        Me.TxtDN0 = New System.Windows.Forms.TextBox
        Me.LblDNDW3 = New System.Windows.Forms.Label
        Me.LblDN3 = New System.Windows.Forms.Label
        Me.LblDNDW2 = New System.Windows.Forms.Label
        Me.LblDN2 = New System.Windows.Forms.Label
        Me.LblDNDW1 = New System.Windows.Forms.Label
        Me.LblDN1 = New System.Windows.Forms.Label
        Me.LblDNDW0 = New System.Windows.Forms.Label
        Me.LblDN0 = New System.Windows.Forms.Label
        Me.BtnSetPWD = New System.Windows.Forms.Button
        Me.TxtPWD = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Gtime208 = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.BtnSetTime208 = New System.Windows.Forms.Button
        Me.BtnReadTime208 = New System.Windows.Forms.Button
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.TxtSecond = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.TxtMinute = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.TxtHour = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.TxtDay = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TxtMonth = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.TxtYear = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Gpara = New System.Windows.Forms.GroupBox
        Me.BtnSetPara = New System.Windows.Forms.Button
        Me.BtnReadPara = New System.Windows.Forms.Button
        Me.TxtErr = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtCRC = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtLXTime = New System.Windows.Forms.TextBox
        Me.LblSetMC = New System.Windows.Forms.Label
        Me.TxtSaveTime = New System.Windows.Forms.TextBox
        Me.LblSetIB = New System.Windows.Forms.Label
        Me.TxtAddr645 = New System.Windows.Forms.TextBox
        Me.LblSetUbb = New System.Windows.Forms.Label
        Me.CmbSetVerfy = New System.Windows.Forms.ComboBox
        Me.LblSetVerfy = New System.Windows.Forms.Label
        Me.CmbSetBTL = New System.Windows.Forms.ComboBox
        Me.LblSetBTL = New System.Windows.Forms.Label
        Me.TxtSetAddr = New System.Windows.Forms.TextBox
        Me.LblSetAddr = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.TableLayoutPanel
        Me.PN6 = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.PN5 = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.PN4 = New System.Windows.Forms.Panel
        Me.Label23 = New System.Windows.Forms.Label
        Me.PN3 = New System.Windows.Forms.Panel
        Me.Label27 = New System.Windows.Forms.Label
        Me.PN2 = New System.Windows.Forms.Panel
        Me.Label31 = New System.Windows.Forms.Label
        Me.PN1 = New System.Windows.Forms.Panel
        Me.Label32 = New System.Windows.Forms.Label
        Me.PN0 = New System.Windows.Forms.Panel
        Me.Label33 = New System.Windows.Forms.Label
        Me.LblNlz6 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.LblNlz5 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.LblNlz4 = New System.Windows.Forms.Label
        Me.LblNlz0 = New System.Windows.Forms.Label
        Me.LblNlz3 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.LblNlz2 = New System.Windows.Forms.Label
        Me.LblNlz1 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.TableLayoutPanel
        Me.P0 = New System.Windows.Forms.Panel
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.P2 = New System.Windows.Forms.Panel
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.P4 = New System.Windows.Forms.Panel
        Me.P3 = New System.Windows.Forms.Panel
        Me.P1 = New System.Windows.Forms.Panel
        Me.Label62 = New System.Windows.Forms.Label
        Me.Groupbox8 = New System.Windows.Forms.TableLayoutPanel
        Me.PW6 = New System.Windows.Forms.Panel
        Me.Label64 = New System.Windows.Forms.Label
        Me.PW5 = New System.Windows.Forms.Panel
        Me.Label65 = New System.Windows.Forms.Label
        Me.PW4 = New System.Windows.Forms.Panel
        Me.Label66 = New System.Windows.Forms.Label
        Me.PW3 = New System.Windows.Forms.Panel
        Me.Label67 = New System.Windows.Forms.Label
        Me.PW2 = New System.Windows.Forms.Panel
        Me.Label68 = New System.Windows.Forms.Label
        Me.PW1 = New System.Windows.Forms.Panel
        Me.Label69 = New System.Windows.Forms.Label
        Me.PW0 = New System.Windows.Forms.Panel
        Me.Label70 = New System.Windows.Forms.Label
        Me.LblWP6 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.LblWP5 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.LblWP4 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.LblWP3 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.LblWP2 = New System.Windows.Forms.Label
        Me.LblWlz0 = New System.Windows.Forms.Label
        Me.LblWP1 = New System.Windows.Forms.Label
        Me.LblWlz1 = New System.Windows.Forms.Label
        Me.LblWP0 = New System.Windows.Forms.Label
        Me.LblWlz2 = New System.Windows.Forms.Label
        Me.LblWlz3 = New System.Windows.Forms.Label
        Me.LblWlz4 = New System.Windows.Forms.Label
        Me.LblWlz5 = New System.Windows.Forms.Label
        Me.LblWlz6 = New System.Windows.Forms.Label
        Me.TxtErrorCount = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.BtnReadErrorTime = New System.Windows.Forms.Button
        Me.CmbGroupNum = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TxtSetDND5 = New System.Windows.Forms.TextBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.TxtSetDND4 = New System.Windows.Forms.TextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.BtnClearDND = New System.Windows.Forms.Button
        Me.BtnReadDND = New System.Windows.Forms.Button
        Me.TxtSetDND3 = New System.Windows.Forms.TextBox
        Me.TxtSetDND2 = New System.Windows.Forms.TextBox
        Me.TxtSetDND1 = New System.Windows.Forms.TextBox
        Me.TxtSetDND0 = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Button12 = New System.Windows.Forms.Button
        Me.TxtDNPWD = New System.Windows.Forms.TextBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.TxtAddr645DDSD = New System.Windows.Forms.TextBox
        Me.BtnSet645Addr = New System.Windows.Forms.Button
        Me.BtnRead645Addr = New System.Windows.Forms.Button
        Me.Label55 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.BtnSetTimeD = New System.Windows.Forms.Button
        Me.BtnReadTimeD = New System.Windows.Forms.Button
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.TxtSecondDDSD = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.TxtMinuteDDSD = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.TxtHourDDSD = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.TxtDayDDSD = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.TxtMonthDDSD = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.TxtYearddsd = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.BtnSetBTL = New System.Windows.Forms.Button
        Me.CmbSetVerfyHW = New System.Windows.Forms.ComboBox
        Me.LblHWJY = New System.Windows.Forms.Label
        Me.CmbSetBTLHW = New System.Windows.Forms.ComboBox
        Me.LblHWBTL = New System.Windows.Forms.Label
        Me.CmbSetVerfyD = New System.Windows.Forms.ComboBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.CmbSetBtld = New System.Windows.Forms.ComboBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.BtnSetPara114 = New System.Windows.Forms.Button
        Me.TxtXXTimeD = New System.Windows.Forms.TextBox
        Me.TxtSaveTimeD = New System.Windows.Forms.TextBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.PUID = New System.Windows.Forms.Panel
        Me.TxtSetIbbD = New System.Windows.Forms.TextBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.TxtSetUbbD = New System.Windows.Forms.TextBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.TxtSetI0D = New System.Windows.Forms.TextBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.TxtSetU0D = New System.Windows.Forms.TextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.BtnSetParaD = New System.Windows.Forms.Button
        Me.BtnReadParaD = New System.Windows.Forms.Button
        Me.TxtsetAddrD = New System.Windows.Forms.TextBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.BtnCC = New System.Windows.Forms.Button
        Me.BtnAddMoney = New System.Windows.Forms.Button
        Me.TxtSetDN1156 = New System.Windows.Forms.TextBox
        Me.Label129 = New System.Windows.Forms.Label
        Me.LblDN1156 = New System.Windows.Forms.Label
        Me.TxtSetDN1155 = New System.Windows.Forms.TextBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.LblDN1155 = New System.Windows.Forms.Label
        Me.TxtSetDN1154 = New System.Windows.Forms.TextBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.LblDN1154 = New System.Windows.Forms.Label
        Me.BtnClearDN115 = New System.Windows.Forms.Button
        Me.BtnReadDN115 = New System.Windows.Forms.Button
        Me.TxtSetDN1153 = New System.Windows.Forms.TextBox
        Me.TxtSetDN1152 = New System.Windows.Forms.TextBox
        Me.TxtSetDN1151 = New System.Windows.Forms.TextBox
        Me.TxtSetDN1150 = New System.Windows.Forms.TextBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.LblDN1153 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.LblDN1152 = New System.Windows.Forms.Label
        Me.Label124 = New System.Windows.Forms.Label
        Me.LblDN1151 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.LblDN1150 = New System.Windows.Forms.Label
        Me.Button17 = New System.Windows.Forms.Button
        Me.TxtDNPwd115 = New System.Windows.Forms.TextBox
        Me.Label128 = New System.Windows.Forms.Label
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Label103 = New System.Windows.Forms.Label
        Me.BtnReadKG = New System.Windows.Forms.Button
        Me.Label102 = New System.Windows.Forms.Label
        Me.Poff = New System.Windows.Forms.PictureBox
        Me.Pon = New System.Windows.Forms.PictureBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.TxtDianBiao = New System.Windows.Forms.TextBox
        Me.BtnSetDianBiao = New System.Windows.Forms.Button
        Me.BtnReadDianBiao = New System.Windows.Forms.Button
        Me.Label101 = New System.Windows.Forms.Label
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.Txt645Addr115 = New System.Windows.Forms.TextBox
        Me.BtnSet645Addr115 = New System.Windows.Forms.Button
        Me.BtnRead645Addr115 = New System.Windows.Forms.Button
        Me.Label100 = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.BtnSetGL115 = New System.Windows.Forms.Button
        Me.TxtGLData = New System.Windows.Forms.TextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.BtnSetYFF115 = New System.Windows.Forms.Button
        Me.ChkGLBB = New System.Windows.Forms.CheckBox
        Me.ChkYFF = New System.Windows.Forms.CheckBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.TxtIbb115 = New System.Windows.Forms.TextBox
        Me.Label95 = New System.Windows.Forms.Label
        Me.TxtUbb115 = New System.Windows.Forms.TextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.TxtI0115 = New System.Windows.Forms.TextBox
        Me.Label97 = New System.Windows.Forms.Label
        Me.TxtU0115 = New System.Windows.Forms.TextBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.BtnSetBTL115 = New System.Windows.Forms.Button
        Me.CmbSetVerfy115 = New System.Windows.Forms.ComboBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.CmbSetBTL115 = New System.Windows.Forms.ComboBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.TxtSetAddr115 = New System.Windows.Forms.TextBox
        Me.Label94 = New System.Windows.Forms.Label
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.BtnDN11 = New System.Windows.Forms.Button
        Me.BtnDN10 = New System.Windows.Forms.Button
        Me.BtnDN9 = New System.Windows.Forms.Button
        Me.BtnDN8 = New System.Windows.Forms.Button
        Me.BtnDN7 = New System.Windows.Forms.Button
        Me.BtnDN6 = New System.Windows.Forms.Button
        Me.BtnDN5 = New System.Windows.Forms.Button
        Me.BtnDN4 = New System.Windows.Forms.Button
        Me.TxtSetDN11 = New System.Windows.Forms.TextBox
        Me.TxtSetDN10 = New System.Windows.Forms.TextBox
        Me.L6dw1 = New System.Windows.Forms.Label
        Me.L6F = New System.Windows.Forms.Label
        Me.L6dw0 = New System.Windows.Forms.Label
        Me.L6Z = New System.Windows.Forms.Label
        Me.TxtSetDN9 = New System.Windows.Forms.TextBox
        Me.TxtSetDN8 = New System.Windows.Forms.TextBox
        Me.L5dw1 = New System.Windows.Forms.Label
        Me.L5F = New System.Windows.Forms.Label
        Me.L5dw0 = New System.Windows.Forms.Label
        Me.L5Z = New System.Windows.Forms.Label
        Me.TxtSetDN7 = New System.Windows.Forms.TextBox
        Me.TxtSetDN6 = New System.Windows.Forms.TextBox
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.Label121 = New System.Windows.Forms.Label
        Me.Label123 = New System.Windows.Forms.Label
        Me.TxtSetDN5 = New System.Windows.Forms.TextBox
        Me.TxtSetDN4 = New System.Windows.Forms.TextBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.Label115 = New System.Windows.Forms.Label
        Me.BtnDN3 = New System.Windows.Forms.Button
        Me.BtnDN2 = New System.Windows.Forms.Button
        Me.BtnDN1 = New System.Windows.Forms.Button
        Me.BtnDN0 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.LClearElec11 = New System.Windows.Forms.LinkLabel
        Me.LClearElec10 = New System.Windows.Forms.LinkLabel
        Me.LClearElec9 = New System.Windows.Forms.LinkLabel
        Me.LClearElec8 = New System.Windows.Forms.LinkLabel
        Me.LClearElec7 = New System.Windows.Forms.LinkLabel
        Me.LClearElec6 = New System.Windows.Forms.LinkLabel
        Me.LClearElec5 = New System.Windows.Forms.LinkLabel
        Me.LClearElec4 = New System.Windows.Forms.LinkLabel
        Me.LClearElec3 = New System.Windows.Forms.LinkLabel
        Me.LClearElec2 = New System.Windows.Forms.LinkLabel
        Me.LClearElec1 = New System.Windows.Forms.LinkLabel
        Me.LClearElec0 = New System.Windows.Forms.LinkLabel
        Me.TxtSetDN3 = New System.Windows.Forms.TextBox
        Me.TxtSetDN2 = New System.Windows.Forms.TextBox
        Me.TxtSetDN1 = New System.Windows.Forms.TextBox
        Me.TxtSetDN0 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.Label110 = New System.Windows.Forms.Label
        Me.Button10 = New System.Windows.Forms.Button
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.CheckXunHuan = New System.Windows.Forms.CheckBox
        Me.CmbCommModel = New System.Windows.Forms.ComboBox
        Me.CmbDtAddr = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TxtPort = New System.Windows.Forms.TextBox
        Me.TxtPause = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.BtnPort = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ChkHW = New System.Windows.Forms.CheckBox
        Me.TvwGPRS = New System.Windows.Forms.TreeView
        Me.ButnStop = New System.Windows.Forms.Button
        Me.ButnStartServe = New System.Windows.Forms.Button
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.TxtServerIP = New System.Windows.Forms.TextBox
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine
        Me.TL3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimSearchData = New System.Windows.Forms.Timer(Me.components)
        Me.TimReadData = New System.Windows.Forms.Timer(Me.components)
        Me.TL2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TL1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TimerSave = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GSingle.SuspendLayout()
        Me.PModType.SuspendLayout()
        Me.Pbbh.SuspendLayout()
        Me.PUI.SuspendLayout()
        Me.PAddr.SuspendLayout()
        Me.GMax.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GSave.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GMC.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GclearDN.SuspendLayout()
        Me.Gtime208.SuspendLayout()
        Me.Gpara.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Groupbox8.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PUID.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        CType(Me.Poff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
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
        Me.TabControl1.TabIndex = 109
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
        Me.GSingle.Controls.Add(Me.BtnReadType)
        Me.GSingle.Controls.Add(Me.PModType)
        Me.GSingle.Controls.Add(Me.Pbbh)
        Me.GSingle.Controls.Add(Me.PUI)
        Me.GSingle.Controls.Add(Me.PAddr)
        Me.GSingle.Controls.Add(Me.Label15)
        Me.GSingle.Controls.Add(Me.Label14)
        Me.GSingle.Controls.Add(Me.Label13)
        Me.GSingle.Controls.Add(Me.Lblinf)
        Me.GSingle.Controls.Add(Me.BtnStopZNJC)
        Me.GSingle.Controls.Add(Me.BtnZNJC)
        Me.GSingle.Location = New System.Drawing.Point(6, 57)
        Me.GSingle.Name = "GSingle"
        Me.GSingle.Size = New System.Drawing.Size(754, 390)
        Me.GSingle.TabIndex = 4
        Me.GSingle.TabStop = False
        Me.GSingle.Text = "单台设备搜索"
        '
        'BtnReadType
        '
        Me.BtnReadType.Location = New System.Drawing.Point(398, 109)
        Me.BtnReadType.Name = "BtnReadType"
        Me.BtnReadType.Size = New System.Drawing.Size(125, 27)
        Me.BtnReadType.TabIndex = 25
        Me.BtnReadType.Text = "读取版本号"
        Me.BtnReadType.UseVisualStyleBackColor = True
        '
        'PModType
        '
        Me.PModType.Controls.Add(Me.LblModType)
        Me.PModType.Controls.Add(Me.Label35)
        Me.PModType.Location = New System.Drawing.Point(28, 131)
        Me.PModType.Name = "PModType"
        Me.PModType.Size = New System.Drawing.Size(200, 41)
        Me.PModType.TabIndex = 22
        '
        'LblModType
        '
        Me.LblModType.AutoSize = True
        Me.LblModType.Location = New System.Drawing.Point(83, 12)
        Me.LblModType.Name = "LblModType"
        Me.LblModType.Size = New System.Drawing.Size(41, 12)
        Me.LblModType.TabIndex = 1
        Me.LblModType.Text = "******"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(46, 12)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(41, 12)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "型号："
        '
        'Pbbh
        '
        Me.Pbbh.Controls.Add(Me.LblVersion)
        Me.Pbbh.Controls.Add(Me.LblBBH)
        Me.Pbbh.Location = New System.Drawing.Point(28, 104)
        Me.Pbbh.Name = "Pbbh"
        Me.Pbbh.Size = New System.Drawing.Size(200, 41)
        Me.Pbbh.TabIndex = 21
        '
        'LblVersion
        '
        Me.LblVersion.AutoSize = True
        Me.LblVersion.Location = New System.Drawing.Point(83, 12)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(41, 12)
        Me.LblVersion.TabIndex = 1
        Me.LblVersion.Text = "******"
        '
        'LblBBH
        '
        Me.LblBBH.AutoSize = True
        Me.LblBBH.Location = New System.Drawing.Point(34, 12)
        Me.LblBBH.Name = "LblBBH"
        Me.LblBBH.Size = New System.Drawing.Size(53, 12)
        Me.LblBBH.TabIndex = 0
        Me.LblBBH.Text = "版本号："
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
        Me.GMax.Controls.Add(Me.Button3)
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
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(623, 37)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(125, 27)
        Me.Button3.TabIndex = 26
        Me.Button3.Text = "读取全部设备版本号"
        Me.Button3.UseVisualStyleBackColor = True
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
        Me.TabControl2.Location = New System.Drawing.Point(6, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(822, 450)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.LvDN)
        Me.TabPage4.Controls.Add(Me.LblDN)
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
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'LvDN
        '
        Me.LvDN.BackColor = System.Drawing.Color.White
        Me.LvDN.FullRowSelect = True
        Me.LvDN.GridLines = True
        Me.LvDN.Location = New System.Drawing.Point(417, 29)
        Me.LvDN.Name = "LvDN"
        Me.LvDN.Size = New System.Drawing.Size(391, 267)
        Me.LvDN.TabIndex = 120
        Me.LvDN.UseCompatibleStateImageBehavior = False
        Me.LvDN.View = System.Windows.Forms.View.Details
        '
        'LblDN
        '
        Me.LblDN.AutoSize = True
        Me.LblDN.Location = New System.Drawing.Point(415, 14)
        Me.LblDN.Name = "LblDN"
        Me.LblDN.Size = New System.Drawing.Size(65, 12)
        Me.LblDN.TabIndex = 119
        Me.LblDN.Text = "电能信息："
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
        Me.BtnStopGather.Location = New System.Drawing.Point(674, 302)
        Me.BtnStopGather.Name = "BtnStopGather"
        Me.BtnStopGather.Size = New System.Drawing.Size(98, 29)
        Me.BtnStopGather.TabIndex = 110
        Me.BtnStopGather.Text = "停止自动采集"
        Me.BtnStopGather.UseVisualStyleBackColor = True
        '
        'BtnStartGather
        '
        Me.BtnStartGather.Location = New System.Drawing.Point(570, 302)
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
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TabControl3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(844, 458)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "参数配置"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Location = New System.Drawing.Point(6, 8)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(832, 445)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GMC)
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        Me.TabPage5.Controls.Add(Me.GroupBox2)
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Controls.Add(Me.Gtime208)
        Me.TabPage5.Controls.Add(Me.Gpara)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(824, 419)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "基本参数设置"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GMC
        '
        Me.GMC.Controls.Add(Me.BtnSetMC)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
