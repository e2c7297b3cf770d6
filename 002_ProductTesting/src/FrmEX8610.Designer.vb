Partial Class FrmEX8610
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LblSbLx = New System.Windows.Forms.Label
        Me.Label142 = New System.Windows.Forms.Label
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.LblModName = New System.Windows.Forms.Label
        Me.GSingle = New System.Windows.Forms.GroupBox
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
        Me.PModType = New System.Windows.Forms.Panel
        Me.LblModType = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Pbbh = New System.Windows.Forms.Panel
        Me.LblVersion = New System.Windows.Forms.Label
        Me.LblBBH = New System.Windows.Forms.Label
        Me.GMax = New System.Windows.Forms.GroupBox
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
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.lblAnalog5 = New System.Windows.Forms.Label
        Me.txtAnalog5 = New System.Windows.Forms.TextBox
        Me.txtAnalog4 = New System.Windows.Forms.TextBox
        Me.lblAnalog4 = New System.Windows.Forms.Label
        Me.txtAnalog3 = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.lblAnalog3 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.lblAnalog2 = New System.Windows.Forms.Label
        Me.txtAnalog2 = New System.Windows.Forms.TextBox
        Me.txtAnalog1 = New System.Windows.Forms.TextBox
        Me.lblAnalog1 = New System.Windows.Forms.Label
        Me.txtAnalog0 = New System.Windows.Forms.TextBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.lblAnalog0 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.cmdAnalog = New System.Windows.Forms.Button
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.cmdYaoXin = New System.Windows.Forms.Button
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label152 = New System.Windows.Forms.Label
        Me.Label153 = New System.Windows.Forms.Label
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label154 = New System.Windows.Forms.Label
        Me.Label155 = New System.Windows.Forms.Label
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label143 = New System.Windows.Forms.Label
        Me.Label144 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label145 = New System.Windows.Forms.Label
        Me.Label146 = New System.Windows.Forms.Label
        Me.Label147 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label148 = New System.Windows.Forms.Label
        Me.Label149 = New System.Windows.Forms.Label
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.Grate0 = New System.Windows.Forms.GroupBox
        Me.BtnReadElec = New System.Windows.Forms.Button
        Me.TxtElec15 = New System.Windows.Forms.TextBox
        Me.Label150 = New System.Windows.Forms.Label
        Me.TxtElec14 = New System.Windows.Forms.TextBox
        Me.Label151 = New System.Windows.Forms.Label
        Me.TxtElec13 = New System.Windows.Forms.TextBox
        Me.Label156 = New System.Windows.Forms.Label
        Me.TxtElec12 = New System.Windows.Forms.TextBox
        Me.Label157 = New System.Windows.Forms.Label
        Me.TxtElec11 = New System.Windows.Forms.TextBox
        Me.Label158 = New System.Windows.Forms.Label
        Me.TxtElec10 = New System.Windows.Forms.TextBox
        Me.Label159 = New System.Windows.Forms.Label
        Me.TxtElec9 = New System.Windows.Forms.TextBox
        Me.Label160 = New System.Windows.Forms.Label
        Me.TxtElec8 = New System.Windows.Forms.TextBox
        Me.Label161 = New System.Windows.Forms.Label
        Me.TxtElec7 = New System.Windows.Forms.TextBox
        Me.Label162 = New System.Windows.Forms.Label
        Me.TxtElec6 = New System.Windows.Forms.TextBox
        Me.Label163 = New System.Windows.Forms.Label
        Me.TxtElec5 = New System.Windows.Forms.TextBox
        Me.Label164 = New System.Windows.Forms.Label
        Me.TxtElec4 = New System.Windows.Forms.TextBox
        Me.Label165 = New System.Windows.Forms.Label
        Me.TxtElec3 = New System.Windows.Forms.TextBox
        Me.Label166 = New System.Windows.Forms.Label
        Me.TxtElec2 = New System.Windows.Forms.TextBox
        Me.Label167 = New System.Windows.Forms.Label
        Me.TxtElec1 = New System.Windows.Forms.TextBox
        Me.Label168 = New System.Windows.Forms.Label
        Me.TxtElec0 = New System.Windows.Forms.TextBox
        Me.Label169 = New System.Windows.Forms.Label
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.Label179 = New System.Windows.Forms.Label
        Me.Label178 = New System.Windows.Forms.Label
        Me.Label177 = New System.Windows.Forms.Label
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.CmdClearSwitch = New System.Windows.Forms.Button
        Me.CmdReadYX = New System.Windows.Forms.Button
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.WarnPanel = New System.Windows.Forms.TableLayoutPanel
        Me.P124 = New System.Windows.Forms.Panel
        Me.P225 = New System.Windows.Forms.Panel
        Me.P123 = New System.Windows.Forms.Panel
        Me.P325 = New System.Windows.Forms.Panel
        Me.P122 = New System.Windows.Forms.Panel
        Me.P224 = New System.Windows.Forms.Panel
        Me.P121 = New System.Windows.Forms.Panel
        Me.P110 = New System.Windows.Forms.Panel
        Me.P120 = New System.Windows.Forms.Panel
        Me.P223 = New System.Windows.Forms.Panel
        Me.P119 = New System.Windows.Forms.Panel
        Me.P324 = New System.Windows.Forms.Panel
        Me.P118 = New System.Windows.Forms.Panel
        Me.P222 = New System.Windows.Forms.Panel
        Me.P117 = New System.Windows.Forms.Panel
        Me.P19 = New System.Windows.Forms.Panel
        Me.P116 = New System.Windows.Forms.Panel
        Me.P221 = New System.Windows.Forms.Panel
        Me.P18 = New System.Windows.Forms.Panel
        Me.P323 = New System.Windows.Forms.Panel
        Me.P115 = New System.Windows.Forms.Panel
        Me.P220 = New System.Windows.Forms.Panel
        Me.P17 = New System.Windows.Forms.Panel
        Me.P219 = New System.Windows.Forms.Panel
        Me.P322 = New System.Windows.Forms.Panel
        Me.P114 = New System.Windows.Forms.Panel
        Me.P113 = New System.Windows.Forms.Panel
        Me.P112 = New System.Windows.Forms.Panel
        Me.P111 = New System.Windows.Forms.Panel
        Me.P218 = New System.Windows.Forms.Panel
        Me.PU24 = New System.Windows.Forms.Panel
        Me.P217 = New System.Windows.Forms.Panel
        Me.P321 = New System.Windows.Forms.Panel
        Me.P29 = New System.Windows.Forms.Panel
        Me.PU23 = New System.Windows.Forms.Panel
        Me.P216 = New System.Windows.Forms.Panel
        Me.P320 = New System.Windows.Forms.Panel
        Me.P215 = New System.Windows.Forms.Panel
        Me.P214 = New System.Windows.Forms.Panel
        Me.P213 = New System.Windows.Forms.Panel
        Me.P212 = New System.Windows.Forms.Panel
        Me.P211 = New System.Windows.Forms.Panel
        Me.P210 = New System.Windows.Forms.Panel
        Me.P28 = New System.Windows.Forms.Panel
        Me.PU22 = New System.Windows.Forms.Panel
        Me.P319 = New System.Windows.Forms.Panel
        Me.PU21 = New System.Windows.Forms.Panel
        Me.P318 = New System.Windows.Forms.Panel
        Me.PU20 = New System.Windows.Forms.Panel
        Me.P317 = New System.Windows.Forms.Panel
        Me.PU19 = New System.Windows.Forms.Panel
        Me.P39 = New System.Windows.Forms.Panel
        Me.PU18 = New System.Windows.Forms.Panel
        Me.P316 = New System.Windows.Forms.Panel
        Me.PU17 = New System.Windows.Forms.Panel
        Me.P315 = New System.Windows.Forms.Panel
        Me.P314 = New System.Windows.Forms.Panel
        Me.P313 = New System.Windows.Forms.Panel
        Me.P312 = New System.Windows.Forms.Panel
        Me.P311 = New System.Windows.Forms.Panel
        Me.P310 = New System.Windows.Forms.Panel
        Me.P38 = New System.Windows.Forms.Panel
        Me.PU16 = New System.Windows.Forms.Panel
        Me.PU8 = New System.Windows.Forms.Panel
        Me.PU15 = New System.Windows.Forms.Panel
        Me.Label171 = New System.Windows.Forms.Label
        Me.P31 = New System.Windows.Forms.Panel
        Me.P32 = New System.Windows.Forms.Panel
        Me.P33 = New System.Windows.Forms.Panel
        Me.P34 = New System.Windows.Forms.Panel
        Me.P35 = New System.Windows.Forms.Panel
        Me.P36 = New System.Windows.Forms.Panel
        Me.P37 = New System.Windows.Forms.Panel
        Me.Label172 = New System.Windows.Forms.Label
        Me.P21 = New System.Windows.Forms.Panel
        Me.P22 = New System.Windows.Forms.Panel
        Me.P23 = New System.Windows.Forms.Panel
        Me.P24 = New System.Windows.Forms.Panel
        Me.P25 = New System.Windows.Forms.Panel
        Me.P26 = New System.Windows.Forms.Panel
        Me.P27 = New System.Windows.Forms.Panel
        Me.Label175 = New System.Windows.Forms.Label
        Me.P11 = New System.Windows.Forms.Panel
        Me.P12 = New System.Windows.Forms.Panel
        Me.P13 = New System.Windows.Forms.Panel
        Me.P14 = New System.Windows.Forms.Panel
        Me.P15 = New System.Windows.Forms.Panel
        Me.P16 = New System.Windows.Forms.Panel
        Me.Label174 = New System.Windows.Forms.Label
        Me.PU2 = New System.Windows.Forms.Panel
        Me.PU3 = New System.Windows.Forms.Panel
        Me.PU4 = New System.Windows.Forms.Panel
        Me.PU5 = New System.Windows.Forms.Panel
        Me.PU6 = New System.Windows.Forms.Panel
        Me.Label173 = New System.Windows.Forms.Label
        Me.L0 = New System.Windows.Forms.Label
        Me.L1 = New System.Windows.Forms.Label
        Me.L2 = New System.Windows.Forms.Label
        Me.L3 = New System.Windows.Forms.Label
        Me.L4 = New System.Windows.Forms.Label
        Me.L5 = New System.Windows.Forms.Label
        Me.L6 = New System.Windows.Forms.Label
        Me.Label170 = New System.Windows.Forms.Label
        Me.Label176 = New System.Windows.Forms.Label
        Me.Label180 = New System.Windows.Forms.Label
        Me.Label181 = New System.Windows.Forms.Label
        Me.Label182 = New System.Windows.Forms.Label
        Me.Label183 = New System.Windows.Forms.Label
        Me.Label184 = New System.Windows.Forms.Label
        Me.Label185 = New System.Windows.Forms.Label
        Me.Label186 = New System.Windows.Forms.Label
        Me.Label187 = New System.Windows.Forms.Label
        Me.Label188 = New System.Windows.Forms.Label
        Me.Label189 = New System.Windows.Forms.Label
        Me.Label190 = New System.Windows.Forms.Label
        Me.Label191 = New System.Windows.Forms.Label
        Me.Label192 = New System.Windows.Forms.Label
        Me.Label193 = New System.Windows.Forms.Label
        Me.Label194 = New System.Windows.Forms.Label
        Me.Label195 = New System.Windows.Forms.Label
        Me.PU7 = New System.Windows.Forms.Panel
        Me.PU9 = New System.Windows.Forms.Panel
        Me.PU10 = New System.Windows.Forms.Panel
        Me.PU11 = New System.Windows.Forms.Panel
        Me.PU12 = New System.Windows.Forms.Panel
        Me.PU13 = New System.Windows.Forms.Panel
        Me.PU14 = New System.Windows.Forms.Panel
        Me.PU1 = New System.Windows.Forms.Panel
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label198 = New System.Windows.Forms.Label
        Me.Label199 = New System.Windows.Forms.Label
        Me.Label196 = New System.Windows.Forms.Label
        Me.Label197 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.BtnReadElecQ = New System.Windows.Forms.Button
        Me.LVXBI3 = New System.Windows.Forms.ListView
        Me.LVXBU3 = New System.Windows.Forms.ListView
        Me.LVXBI2 = New System.Windows.Forms.ListView
        Me.LVXBU2 = New System.Windows.Forms.ListView
        Me.LVXBI1 = New System.Windows.Forms.ListView
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Lblxb5 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Lblxb4 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Lblxb3 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Lblxb2 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Lblxb1 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Lblxb0 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.LVXBU1 = New System.Windows.Forms.ListView
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.LVMin = New System.Windows.Forms.ListView
        Me.LVMax = New System.Windows.Forms.ListView
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.CmdWriteModPz = New System.Windows.Forms.Button
        Me.CmdReadModPz = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.RA1 = New System.Windows.Forms.RadioButton
        Me.RA0 = New System.Windows.Forms.RadioButton
        Me.LblSetAddr = New System.Windows.Forms.Label
        Me.TxtSetAddr = New System.Windows.Forms.TextBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.RC1 = New System.Windows.Forms.RadioButton
        Me.RC0 = New System.Windows.Forms.RadioButton
        Me.LblSetBTL = New System.Windows.Forms.Label
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.RB1 = New System.Windows.Forms.RadioButton
        Me.RB0 = New System.Windows.Forms.RadioButton
        Me.TxtCRCTime = New System.Windows.Forms.TextBox
        Me.CmbSetBTL = New System.Windows.Forms.ComboBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.LblSetVerfy = New System.Windows.Forms.Label
        Me.TxtVer = New System.Windows.Forms.TextBox
        Me.CmbSetVerfy = New System.Windows.Forms.ComboBox
        Me.LblXL = New System.Windows.Forms.Label
        Me.LblSetUbb = New System.Windows.Forms.Label
        Me.TxtBGLight = New System.Windows.Forms.TextBox
        Me.TxtSetUbb = New System.Windows.Forms.TextBox
        Me.LblBG = New System.Windows.Forms.Label
        Me.LblSetIB = New System.Windows.Forms.Label
        Me.TxtSetIbb = New System.Windows.Forms.TextBox
        Me.Gpara = New System.Windows.Forms.GroupBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.lblRange5 = New System.Windows.Forms.Label
        Me.txtRange5 = New System.Windows.Forms.TextBox
        Me.txtRange4 = New System.Windows.Forms.TextBox
        Me.lblRange4 = New System.Windows.Forms.Label
        Me.txtRange3 = New System.Windows.Forms.TextBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.lblRange3 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.lblRange2 = New System.Windows.Forms.Label
        Me.txtRange2 = New System.Windows.Forms.TextBox
        Me.txtRange1 = New System.Windows.Forms.TextBox
        Me.lblRange1 = New System.Windows.Forms.Label
        Me.txtRange0 = New System.Windows.Forms.TextBox
        Me.Label89 = New System.Windows.Forms.Label
        Me.lblRange0 = New System.Windows.Forms.Label
        Me.cmbType1 = New System.Windows.Forms.ComboBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.cmbType0 = New System.Windows.Forms.ComboBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.cmbCyc = New System.Windows.Forms.ComboBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.BtnSetRange = New System.Windows.Forms.Button
        Me.BtnReadRange = New System.Windows.Forms.Button
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.CmdReadZX = New System.Windows.Forms.Button
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.CmdSetYuan = New System.Windows.Forms.Button
        Me.rad1 = New System.Windows.Forms.RadioButton
        Me.rad0 = New System.Windows.Forms.RadioButton
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.txtDMDSWin = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.CmdSetZX = New System.Windows.Forms.Button
        Me.Check6 = New System.Windows.Forms.CheckBox
        Me.Check5 = New System.Windows.Forms.CheckBox
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Gtime208 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.BtnSetTime208 = New System.Windows.Forms.Button
        Me.BtnReadTime208 = New System.Windows.Forms.Button
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.TxtSecond = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.TxtMinute = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.TxtHour = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.TxtDay = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.TxtMonth = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.TxtYear = New System.Windows.Forms.TextBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.GclearDN = New System.Windows.Forms.GroupBox
        Me.LblClearDN7 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN6 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN5 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN4 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN3 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN2 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN1 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN0 = New System.Windows.Forms.LinkLabel
        Me.PElec = New System.Windows.Forms.Panel
        Me.BtnClearElec = New System.Windows.Forms.Button
        Me.BtnReadDND = New System.Windows.Forms.Button
        Me.CmbDNType = New System.Windows.Forms.ComboBox
        Me.LblDNType = New System.Windows.Forms.Label
        Me.TxtSetDND0 = New System.Windows.Forms.TextBox
        Me.LblDN2 = New System.Windows.Forms.Label
        Me.TxtSetDND5 = New System.Windows.Forms.TextBox
        Me.LblDN1 = New System.Windows.Forms.Label
        Me.LblDN3 = New System.Windows.Forms.Label
        Me.TxtSetDND1 = New System.Windows.Forms.TextBox
        Me.LblDN0 = New System.Windows.Forms.Label
        Me.LblDN5 = New System.Windows.Forms.Label
        Me.TxtSetDND2 = New System.Windows.Forms.TextBox
        Me.TxtSetDND4 = New System.Windows.Forms.TextBox
        Me.TxtSetDND3 = New System.Windows.Forms.TextBox
        Me.LblDN4 = New System.Windows.Forms.Label
        Me.BtnSetPWD = New System.Windows.Forms.Button
        Me.TxtPWD = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.GKG = New System.Windows.Forms.GroupBox
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label200 = New System.Windows.Forms.Label
        Me.PINOff6 = New System.Windows.Forms.PictureBox
        Me.PINOn6 = New System.Windows.Forms.PictureBox
        Me.PINOn7 = New System.Windows.Forms.PictureBox
        Me.PINOff7 = New System.Windows.Forms.PictureBox
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.Label201 = New System.Windows.Forms.Label
        Me.Label202 = New System.Windows.Forms.Label
        Me.PINOff4 = New System.Windows.Forms.PictureBox
        Me.PINOff5 = New System.Windows.Forms.PictureBox
        Me.PINOn4 = New System.Windows.Forms.PictureBox
        Me.PINOn5 = New System.Windows.Forms.PictureBox
        Me.GkgOut1 = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.PINOn2 = New System.Windows.Forms.PictureBox
        Me.PINOff2 = New System.Windows.Forms.PictureBox
        Me.PINOn3 = New System.Windows.Forms.PictureBox
        Me.PINOff3 = New System.Windows.Forms.PictureBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.GKGOut = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.POutOn1 = New System.Windows.Forms.PictureBox
        Me.POutOff1 = New System.Windows.Forms.PictureBox
        Me.POutOn0 = New System.Windows.Forms.PictureBox
        Me.POutOff0 = New System.Windows.Forms.PictureBox
        Me.GKGIN = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.PINOn1 = New System.Windows.Forms.PictureBox
        Me.PINOff0 = New System.Windows.Forms.PictureBox
        Me.PINOff1 = New System.Windows.Forms.PictureBox
        Me.PINOn0 = New System.Windows.Forms.PictureBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupBox30 = New System.Windows.Forms.GroupBox
        Me.CmbJDQ = New System.Windows.Forms.ComboBox
        Me.fraRelay5 = New System.Windows.Forms.GroupBox
        Me.TxtMCtimer0 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.BtnSetJDQ = New System.Windows.Forms.Button
        Me.BtnReadJDQ = New System.Windows.Forms.Button
        Me.fraRelay11 = New System.Windows.Forms.GroupBox
        Me.Reg30Bit0 = New System.Windows.Forms.CheckBox
        Me.Reg30Bit1 = New System.Windows.Forms.CheckBox
        Me.Reg30Bit2 = New System.Windows.Forms.CheckBox
        Me.Reg30Bit3 = New System.Windows.Forms.CheckBox
        Me.CheckBox17 = New System.Windows.Forms.CheckBox
        Me.Reg30Bit4 = New System.Windows.Forms.CheckBox
        Me.fraRelay10 = New System.Windows.Forms.GroupBox
        Me.Reg30Bit5 = New System.Windows.Forms.CheckBox
        Me.Reg30Bit6 = New System.Windows.Forms.CheckBox
        Me.Reg30Bit7 = New System.Windows.Forms.CheckBox
        Me.Reg30Bit8 = New System.Windows.Forms.CheckBox
        Me.CheckBox24 = New System.Windows.Forms.CheckBox
        Me.Reg2FBit0 = New System.Windows.Forms.CheckBox
        Me.fraRelay9 = New System.Windows.Forms.GroupBox
        Me.Reg30Bit9 = New System.Windows.Forms.CheckBox
        Me.Reg30Bit10 = New System.Windows.Forms.CheckBox
        Me.Reg30Bit11 = New System.Windows.Forms.CheckBox
        Me.Reg30Bit12 = New System.Windows.Forms.CheckBox
        Me.Reg30Bit13 = New System.Windows.Forms.CheckBox
        Me.Reg30Bit14 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.Reg30Bit15 = New System.Windows.Forms.CheckBox
        Me.fraRelay8 = New System.Windows.Forms.GroupBox
        Me.Reg2FBit1 = New System.Windows.Forms.CheckBox
        Me.fraRelay7 = New System.Windows.Forms.GroupBox
        Me.Reg2FBit2 = New System.Windows.Forms.CheckBox
        Me.Reg2FBit3 = New System.Windows.Forms.CheckBox
        Me.Reg2FBit4 = New System.Windows.Forms.CheckBox
        Me.fraRelay6 = New System.Windows.Forms.GroupBox
        Me.Reg2FBit5 = New System.Windows.Forms.CheckBox
        Me.Reg2FBit6 = New System.Windows.Forms.CheckBox
        Me.Reg2FBit7 = New System.Windows.Forms.CheckBox
        Me.fraRelay4 = New System.Windows.Forms.GroupBox
        Me.TxtFWtimer0 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.fraRelay3 = New System.Windows.Forms.GroupBox
        Me.TxtCFtimer0 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.fraRelay2 = New System.Windows.Forms.GroupBox
        Me.radRelevancy2 = New System.Windows.Forms.RadioButton
        Me.radRelevancy0 = New System.Windows.Forms.RadioButton
        Me.radRelevancy1 = New System.Windows.Forms.RadioButton
        Me.fraRelay1 = New System.Windows.Forms.GroupBox
        Me.radState0 = New System.Windows.Forms.RadioButton
        Me.radState1 = New System.Windows.Forms.RadioButton
        Me.fraRelay0 = New System.Windows.Forms.GroupBox
        Me.radRelay1 = New System.Windows.Forms.RadioButton
        Me.radRelay0 = New System.Windows.Forms.RadioButton
        Me.fraRelay12 = New System.Windows.Forms.GroupBox
        Me.TxtWarnx11 = New System.Windows.Forms.TextBox
        Me.TxtWarn11 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.TxtWarnx10 = New System.Windows.Forms.TextBox
        Me.TxtWarnx16 = New System.Windows.Forms.TextBox
        Me.TxtWarnx15 = New System.Windows.Forms.TextBox
        Me.TxtWarn10 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TxtWarn16 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.TxtWarn15 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.TxtWarnx14 = New System.Windows.Forms.TextBox
        Me.TxtWarnx13 = New System.Windows.Forms.TextBox
        Me.TxtWarnx12 = New System.Windows.Forms.TextBox
        Me.TxtWarn14 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.TxtWarn13 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.TxtWarn12 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.TxtWarnx5 = New System.Windows.Forms.TextBox
        Me.TxtWarnx4 = New System.Windows.Forms.TextBox
        Me.TxtWarnx3 = New System.Windows.Forms.TextBox
        Me.TxtWarn5 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TxtWarn4 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TxtWarn3 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TxtWarnx9 = New System.Windows.Forms.TextBox
        Me.TxtWarn9 = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.TxtWarnx8 = New System.Windows.Forms.TextBox
        Me.TxtWarnx7 = New System.Windows.Forms.TextBox
        Me.TxtWarnx6 = New System.Windows.Forms.TextBox
        Me.TxtWarn8 = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.TxtWarn7 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.TxtWarn6 = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.BtnSetSX = New System.Windows.Forms.Button
        Me.BtnReadSX = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.TxtWarnx2 = New System.Windows.Forms.TextBox
        Me.TxtWarnx1 = New System.Windows.Forms.TextBox
        Me.TxtWarnx0 = New System.Windows.Forms.TextBox
        Me.TxtWarn2 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.TxtWarn1 = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.TxtWarn0 = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Grate = New System.Windows.Forms.GroupBox
        Me.BtnClearRateElec = New System.Windows.Forms.Button
        Me.BtnRWRateElec = New System.Windows.Forms.Button
        Me.TxtRateElec15 = New System.Windows.Forms.TextBox
        Me.Label132 = New System.Windows.Forms.Label
        Me.TxtRateElec14 = New System.Windows.Forms.TextBox
        Me.Label131 = New System.Windows.Forms.Label
        Me.TxtRateElec13 = New System.Windows.Forms.TextBox
        Me.Label130 = New System.Windows.Forms.Label
        Me.TxtRateElec12 = New System.Windows.Forms.TextBox
        Me.Label129 = New System.Windows.Forms.Label
        Me.TxtRateElec11 = New System.Windows.Forms.TextBox
        Me.Label128 = New System.Windows.Forms.Label
        Me.TxtRateElec10 = New System.Windows.Forms.TextBox
        Me.Label127 = New System.Windows.Forms.Label
        Me.TxtRateElec9 = New System.Windows.Forms.TextBox
        Me.Label126 = New System.Windows.Forms.Label
        Me.TxtRateElec8 = New System.Windows.Forms.TextBox
        Me.Label125 = New System.Windows.Forms.Label
        Me.TxtRateElec7 = New System.Windows.Forms.TextBox
        Me.Label124 = New System.Windows.Forms.Label
        Me.TxtRateElec6 = New System.Windows.Forms.TextBox
        Me.Label123 = New System.Windows.Forms.Label
        Me.TxtRateElec5 = New System.Windows.Forms.TextBox
        Me.Label122 = New System.Windows.Forms.Label
        Me.TxtRateElec4 = New System.Windows.Forms.TextBox
        Me.Label121 = New System.Windows.Forms.Label
        Me.TxtRateElec3 = New System.Windows.Forms.TextBox
        Me.Label120 = New System.Windows.Forms.Label
        Me.TxtRateElec2 = New System.Windows.Forms.TextBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.TxtRateElec1 = New System.Windows.Forms.TextBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.TxtRateElec0 = New System.Windows.Forms.TextBox
        Me.Label117 = New System.Windows.Forms.Label
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.BtnSetRateTime = New System.Windows.Forms.Button
        Me.BtnReadRateTime = New System.Windows.Forms.Button
        Me.CmbRateMinute = New System.Windows.Forms.ComboBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.CmbRateHour = New System.Windows.Forms.ComboBox
        Me.Label115 = New System.Windows.Forms.Label
        Me.CmbRate = New System.Windows.Forms.ComboBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.CmbTime = New System.Windows.Forms.ComboBox
        Me.Label113 = New System.Windows.Forms.Label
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
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.TimeReadYaoXin = New System.Windows.Forms.Timer(Me.components)
        Me.CmbIJX = New System.Windows.Forms.ComboBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GSingle.SuspendLayout()
        Me.PUI.SuspendLayout()
        Me.PAddr.SuspendLayout()
        Me.PModType.SuspendLayout()
        Me.Pbbh.SuspendLayout()
        Me.GMax.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GSave.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage15.SuspendLayout()
        Me.Grate0.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.WarnPanel.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.Gpara.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Gtime208.SuspendLayout()
        Me.GclearDN.SuspendLayout()
        Me.PElec.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GKG.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        CType(Me.PINOff6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOn6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOn7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOff7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox23.SuspendLayout()
        CType(Me.PINOff4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOff5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOn4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOn5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GkgOut1.SuspendLayout()
        CType(Me.PINOn2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOff2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOn3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOff3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GKGOut.SuspendLayout()
        CType(Me.POutOn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POutOff1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POutOn0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POutOff0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GKGIN.SuspendLayout()
        CType(Me.PINOn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOff0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOff1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOn0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.fraRelay5.SuspendLayout()
        Me.fraRelay11.SuspendLayout()
        Me.fraRelay10.SuspendLayout()
        Me.fraRelay9.SuspendLayout()
        Me.fraRelay8.SuspendLayout()
        Me.fraRelay7.SuspendLayout()
        Me.fraRelay6.SuspendLayout()
        Me.fraRelay4.SuspendLayout()
        Me.fraRelay3.SuspendLayout()
        Me.fraRelay2.SuspendLayout()
        Me.fraRelay1.SuspendLayout()
        Me.fraRelay0.SuspendLayout()
        Me.fraRelay12.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Grate.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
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
        Me.TabPage1.Controls.Add(Me.LblSbLx)
        Me.TabPage1.Controls.Add(Me.Label142)
        Me.TabPage1.Controls.Add(Me.RadioButton2)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.RadioButton1)
        Me.TabPage1.Controls.Add(Me.LblModName)
        Me.TabPage1.Controls.Add(Me.GSingle)
        Me.TabPage1.Controls.Add(Me.GMax)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(844, 459)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "设备搜索"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LblSbLx
        '
        Me.LblSbLx.AutoSize = True
        Me.LblSbLx.Location = New System.Drawing.Point(461, 36)
        Me.LblSbLx.Name = "LblSbLx"
        Me.LblSbLx.Size = New System.Drawing.Size(29, 12)
        Me.LblSbLx.TabIndex = 15
        Me.LblSbLx.Text = "XXXX"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(399, 36)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(59, 12)
        Me.Label142.TabIndex = 14
        Me.Label142.Text = "设备类型:"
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
        Me.GSingle.Controls.Add(Me.PUI)
        Me.GSingle.Controls.Add(Me.PAddr)
        Me.GSingle.Controls.Add(Me.Label15)
        Me.GSingle.Controls.Add(Me.Label14)
        Me.GSingle.Controls.Add(Me.Label13)
        Me.GSingle.Controls.Add(Me.Lblinf)
        Me.GSingle.Controls.Add(Me.BtnStopZNJC)
        Me.GSingle.Controls.Add(Me.BtnZNJC)
        Me.GSingle.Controls.Add(Me.PModType)
        Me.GSingle.Controls.Add(Me.Pbbh)
        Me.GSingle.Location = New System.Drawing.Point(6, 57)
        Me.GSingle.Name = "GSingle"
        Me.GSingle.Size = New System.Drawing.Size(754, 390)
        Me.GSingle.TabIndex = 4
        Me.GSingle.TabStop = False
        Me.GSingle.Text = "单台设备搜索"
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
        'PModType
        '
        Me.PModType.Controls.Add(Me.LblModType)
        Me.PModType.Controls.Add(Me.Label35)
        Me.PModType.Location = New System.Drawing.Point(28, 123)
        Me.PModType.Name = "PModType"
        Me.PModType.Size = New System.Drawing.Size(200, 47)
        Me.PModType.TabIndex = 22
        Me.PModType.Visible = False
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
        Me.Label35.Location = New System.Drawing.Point(36, 12)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(41, 12)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "型号："
        '
        'Pbbh
        '
        Me.Pbbh.Controls.Add(Me.LblVersion)
        Me.Pbbh.Controls.Add(Me.LblBBH)
        Me.Pbbh.Location = New System.Drawing.Point(25, 96)
        Me.Pbbh.Name = "Pbbh"
        Me.Pbbh.Size = New System.Drawing.Size(200, 41)
        Me.Pbbh.TabIndex = 23
        Me.Pbbh.Visible = False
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
        Me.LblSearchAddr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub
End Class
