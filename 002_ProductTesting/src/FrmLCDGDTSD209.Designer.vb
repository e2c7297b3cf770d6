Partial Class FrmLCDGDTSD209
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
        Me.Lbli0 = New System.Windows.Forms.Label
        Me.TxtUbb = New System.Windows.Forms.TextBox
        Me.LblUbb = New System.Windows.Forms.Label
        Me.TxtU0 = New System.Windows.Forms.TextBox
        Me.Lblu0 = New System.Windows.Forms.Label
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
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.BtnReadDNSJ = New System.Windows.Forms.Button
        Me.BtnReadDCSSJ = New System.Windows.Forms.Button
        Me.LblSJDN = New System.Windows.Forms.Label
        Me.LV2 = New System.Windows.Forms.ListView
        Me.LblSJDCS = New System.Windows.Forms.Label
        Me.Lv1 = New System.Windows.Forms.ListView
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.CmbHisNum_SJ = New System.Windows.Forms.ComboBox
        Me.LvHis_SJ = New System.Windows.Forms.ListView
        Me.Label36 = New System.Windows.Forms.Label
        Me.CmdReadHisSJ = New System.Windows.Forms.Button
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.CmdReadXB2 = New System.Windows.Forms.Button
        Me.CmdReadXB = New System.Windows.Forms.Button
        Me.LVXB2 = New System.Windows.Forms.ListView
        Me.LVXB1 = New System.Windows.Forms.ListView
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.TxtElecLost = New System.Windows.Forms.TextBox
        Me.ReadLostNum = New System.Windows.Forms.Button
        Me.CmdReadHis = New System.Windows.Forms.Button
        Me.CmbHisNum = New System.Windows.Forms.ComboBox
        Me.CmbHisType = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.LVHis = New System.Windows.Forms.ListView
        Me.Label23 = New System.Windows.Forms.Label
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.grpStaus = New System.Windows.Forms.GroupBox
        Me.BtnReadStaus = New System.Windows.Forms.Button
        Me.txtStaus3 = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.txtStaus2 = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.txtStaus1 = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtStaus0 = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.btnReadTemp = New System.Windows.Forms.Button
        Me.btnReadAnalog = New System.Windows.Forms.Button
        Me.Label53 = New System.Windows.Forms.Label
        Me.lstTemp = New System.Windows.Forms.ListView
        Me.Label54 = New System.Windows.Forms.Label
        Me.lstAnalog = New System.Windows.Forms.ListView
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.GPForPower2 = New System.Windows.Forms.GroupBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.radForPower2B = New System.Windows.Forms.RadioButton
        Me.radForPower2A = New System.Windows.Forms.RadioButton
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.radForPower29 = New System.Windows.Forms.RadioButton
        Me.radForPower28 = New System.Windows.Forms.RadioButton
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.radForPower2F = New System.Windows.Forms.RadioButton
        Me.radForPower2E = New System.Windows.Forms.RadioButton
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.radForPower2D = New System.Windows.Forms.RadioButton
        Me.radForPower2C = New System.Windows.Forms.RadioButton
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.radForPower23 = New System.Windows.Forms.RadioButton
        Me.radForPower22 = New System.Windows.Forms.RadioButton
        Me.GroupBox25 = New System.Windows.Forms.GroupBox
        Me.radForPower21 = New System.Windows.Forms.RadioButton
        Me.radForPower20 = New System.Windows.Forms.RadioButton
        Me.GroupBox26 = New System.Windows.Forms.GroupBox
        Me.radForPower27 = New System.Windows.Forms.RadioButton
        Me.radForPower26 = New System.Windows.Forms.RadioButton
        Me.GroupBox27 = New System.Windows.Forms.GroupBox
        Me.radForPower25 = New System.Windows.Forms.RadioButton
        Me.radForPower24 = New System.Windows.Forms.RadioButton
        Me.GPForPower1 = New System.Windows.Forms.GroupBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.radForPower1B = New System.Windows.Forms.RadioButton
        Me.radForPower1A = New System.Windows.Forms.RadioButton
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.radForPower19 = New System.Windows.Forms.RadioButton
        Me.radForPower18 = New System.Windows.Forms.RadioButton
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.radForPower1F = New System.Windows.Forms.RadioButton
        Me.radForPower1E = New System.Windows.Forms.RadioButton
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.radForPower1D = New System.Windows.Forms.RadioButton
        Me.radForPower1C = New System.Windows.Forms.RadioButton
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.radForPower13 = New System.Windows.Forms.RadioButton
        Me.radForPower12 = New System.Windows.Forms.RadioButton
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.radForPower11 = New System.Windows.Forms.RadioButton
        Me.radForPower10 = New System.Windows.Forms.RadioButton
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.radForPower17 = New System.Windows.Forms.RadioButton
        Me.radForPower16 = New System.Windows.Forms.RadioButton
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.radForPower15 = New System.Windows.Forms.RadioButton
        Me.radForPower14 = New System.Windows.Forms.RadioButton
        Me.GPActPower = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.radActPower1 = New System.Windows.Forms.RadioButton
        Me.radActPower0 = New System.Windows.Forms.RadioButton
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.radActPower3 = New System.Windows.Forms.RadioButton
        Me.radActPower2 = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.radActPower7 = New System.Windows.Forms.RadioButton
        Me.radActPower6 = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.radActPower5 = New System.Windows.Forms.RadioButton
        Me.radActPower4 = New System.Windows.Forms.RadioButton
        Me.GPBB = New System.Windows.Forms.GroupBox
        Me.ChkZX1 = New System.Windows.Forms.CheckBox
        Me.ChkZX0 = New System.Windows.Forms.CheckBox
        Me.ChkZX5 = New System.Windows.Forms.CheckBox
        Me.ChkZX4 = New System.Windows.Forms.CheckBox
        Me.ChkZX3 = New System.Windows.Forms.CheckBox
        Me.ChkZX2 = New System.Windows.Forms.CheckBox
        Me.BtnSetPara = New System.Windows.Forms.Button
        Me.BtnReadPara = New System.Windows.Forms.Button
        Me.GI = New System.Windows.Forms.GroupBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.PulseOutput1 = New System.Windows.Forms.RadioButton
        Me.PulseOutput0 = New System.Windows.Forms.RadioButton
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.RC1 = New System.Windows.Forms.RadioButton
        Me.RC0 = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.RB1 = New System.Windows.Forms.RadioButton
        Me.RB0 = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RA1 = New System.Windows.Forms.RadioButton
        Me.RA0 = New System.Windows.Forms.RadioButton
        Me.Gpara = New System.Windows.Forms.GroupBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtI0S = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtU0S = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.TxtPassword = New System.Windows.Forms.TextBox
        Me.LabSetI0 = New System.Windows.Forms.Label
        Me.TxtSetMC = New System.Windows.Forms.TextBox
        Me.LblSetMC = New System.Windows.Forms.Label
        Me.TxtSetIbb = New System.Windows.Forms.TextBox
        Me.LblSetIBB = New System.Windows.Forms.Label
        Me.TxtSetUbb = New System.Windows.Forms.TextBox
        Me.LblSetUbb = New System.Windows.Forms.Label
        Me.CmbSetVerfy = New System.Windows.Forms.ComboBox
        Me.LblSetVerfy = New System.Windows.Forms.Label
        Me.CmbSetBTL = New System.Windows.Forms.ComboBox
        Me.LblSetBTL = New System.Windows.Forms.Label
        Me.TxtSetAddr = New System.Windows.Forms.TextBox
        Me.LblSetAddr = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.BtnSetPWD = New System.Windows.Forms.Button
        Me.TxtPWD = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GclearDN = New System.Windows.Forms.GroupBox
        Me.LblClearDN4 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN3 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN2 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN1 = New System.Windows.Forms.LinkLabel
        Me.LblClearDN0 = New System.Windows.Forms.LinkLabel
        Me.LblDNDW5 = New System.Windows.Forms.Label
        Me.TxtDN5 = New System.Windows.Forms.TextBox
        Me.LblDN5 = New System.Windows.Forms.Label
        Me.LblDNDW4 = New System.Windows.Forms.Label
        Me.TxtDN4 = New System.Windows.Forms.TextBox
        Me.LblDN4 = New System.Windows.Forms.Label
        Me.LblDNDW3 = New System.Windows.Forms.Label
        Me.TxtDN3 = New System.Windows.Forms.TextBox
        Me.LblDN3 = New System.Windows.Forms.Label
        Me.LblDNDW2 = New System.Windows.Forms.Label
        Me.TxtDN2 = New System.Windows.Forms.TextBox
        Me.LblDN2 = New System.Windows.Forms.Label
        Me.LblDNDW1 = New System.Windows.Forms.Label
        Me.TxtDN1 = New System.Windows.Forms.TextBox
        Me.LblDN1 = New System.Windows.Forms.Label
        Me.CmbDNType = New System.Windows.Forms.ComboBox
        Me.LblDNDW0 = New System.Windows.Forms.Label
        Me.TxtDN0 = New System.Windows.Forms.TextBox
        Me.LblDN0 = New System.Windows.Forms.Label
        Me.BtnSetDN = New System.Windows.Forms.Button
        Me.BtnReadDN = New System.Windows.Forms.Button
        Me.LblSetDN = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.GXZ = New System.Windows.Forms.GroupBox
        Me.BtnSetXZ = New System.Windows.Forms.Button
        Me.BtnReadXZ = New System.Windows.Forms.Button
        Me.TxtXZ3 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TxtXZ2 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TxtXZ1 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TxtXZ0 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.GPB = New System.Windows.Forms.GroupBox
        Me.BtnSetpb = New System.Windows.Forms.Button
        Me.BtnReadPB = New System.Windows.Forms.Button
        Me.TxtPB = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GMCOut = New System.Windows.Forms.GroupBox
        Me.TxtPWDZL = New System.Windows.Forms.TextBox
        Me.LblPWD = New System.Windows.Forms.Label
        Me.BtnSetZLZX = New System.Windows.Forms.Button
        Me.BtnSetMC20810 = New System.Windows.Forms.Button
        Me.BtnSetMC2086 = New System.Windows.Forms.Button
        Me.BtnReadMC208 = New System.Windows.Forms.Button
        Me.CmbMC208 = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.GMC = New System.Windows.Forms.GroupBox
        Me.BtnSet208 = New System.Windows.Forms.Button
        Me.BtnRead208 = New System.Windows.Forms.Button
        Me.TxtPWD208 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.TxtMC208 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.ChkZX2081 = New System.Windows.Forms.CheckBox
        Me.ChkZX2080 = New System.Windows.Forms.CheckBox
        Me.ChkZX2085 = New System.Windows.Forms.CheckBox
        Me.ChkZX2084 = New System.Windows.Forms.CheckBox
        Me.ChkZX2083 = New System.Windows.Forms.CheckBox
        Me.ChkZX2082 = New System.Windows.Forms.CheckBox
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
        Me.TxtWeek = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TxtDay = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TxtMonth = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.TxtYear = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.GUI208 = New System.Windows.Forms.GroupBox
        Me.BtnSetUI208 = New System.Windows.Forms.Button
        Me.BtnReadUI208 = New System.Windows.Forms.Button
        Me.TxtIBB208 = New System.Windows.Forms.TextBox
        Me.L4 = New System.Windows.Forms.Label
        Me.TxtUBB208 = New System.Windows.Forms.TextBox
        Me.L3 = New System.Windows.Forms.Label
        Me.TxtI0208 = New System.Windows.Forms.TextBox
        Me.L2 = New System.Windows.Forms.Label
        Me.TxtU0208 = New System.Windows.Forms.TextBox
        Me.L1 = New System.Windows.Forms.Label
        Me.Gbtl208 = New System.Windows.Forms.GroupBox
        Me.BtnSetBtl208 = New System.Windows.Forms.Button
        Me.BtnReadBTL208 = New System.Windows.Forms.Button
        Me.CmbSetStopBit208 = New System.Windows.Forms.ComboBox
        Me.LblStopBit = New System.Windows.Forms.Label
        Me.CmbSetParity208 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.CmbSetDataBit208 = New System.Windows.Forms.ComboBox
        Me.LblDataBit = New System.Windows.Forms.Label
        Me.CmbSetBTL208 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GAddr208 = New System.Windows.Forms.GroupBox
        Me.BtnSetAddr208 = New System.Windows.Forms.Button
        Me.BtnReadAddr208 = New System.Windows.Forms.Button
        Me.TxtSetAddr208 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.TxtSaveTimeNum = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label153 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.CmdFLSD = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.名称 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.费率 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.时 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.分 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CmdSetFL = New System.Windows.Forms.Button
        Me.CmdReadFL = New System.Windows.Forms.Button
        Me.Label93 = New System.Windows.Forms.Label
        Me.TxtFLNum = New System.Windows.Forms.TextBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnSetDevType = New System.Windows.Forms.Button
        Me.btnReadDevType = New System.Windows.Forms.Button
        Me.cmbDevType4 = New System.Windows.Forms.ComboBox
        Me.cmbDevType3 = New System.Windows.Forms.ComboBox
        Me.cmbDevType2 = New System.Windows.Forms.ComboBox
        Me.cmbDevType1 = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtDevInfo4 = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtDevInfo1 = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtDevInfo3 = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtDevInfo2 = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.devCount = New System.Windows.Forms.TextBox
        Me.TimerSave = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CheckXunHuan = New System.Windows.Forms.CheckBox
        Me.CmbDtAddr = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TxtPause = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.BtnPort = New System.Windows.Forms.LinkLabel
        Me.CmbCommModel = New System.Windows.Forms.ComboBox
        Me.TxtPort = New System.Windows.Forms.TextBox
        Me.TvwGPRS = New System.Windows.Forms.TreeView
        Me.ButnStop = New System.Windows.Forms.Button
        Me.ButnStartServe = New System.Windows.Forms.Button
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.TxtServerIP = New System.Windows.Forms.TextBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.TL1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TL2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TL3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimSearchData = New System.Windows.Forms.Timer(Me.components)
        Me.TimReadData = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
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
        Me.TabPage6.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.grpStaus.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GPForPower2.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GPForPower1.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GPActPower.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GPBB.SuspendLayout()
        Me.GI.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Gpara.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GclearDN.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GXZ.SuspendLayout()
        Me.GPB.SuspendLayout()
        Me.GMCOut.SuspendLayout()
        Me.GMC.SuspendLayout()
        Me.Gtime208.SuspendLayout()
        Me.GUI208.SuspendLayout()
        Me.Gbtl208.SuspendLayout()
        Me.GAddr208.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage13.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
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
        Me.TabControl1.Size = New System.Drawing.Size(852, 523)
        Me.TabControl1.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.RadioButton2)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.RadioButton1)
        Me.TabPage1.Controls.Add(Me.LblModName)
        Me.TabPage1.Controls.Add(Me.GSingle)
        Me.TabPage1.Controls.Add(Me.GMax)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(844, 498)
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
        Me.GSingle.Location = New System.Drawing.Point(12, 65)
        Me.GSingle.Name = "GSingle"
        Me.GSingle.Size = New System.Drawing.Size(754, 390)
        Me.GSingle.TabIndex = 4
        Me.GSingle.TabStop = False
        Me.GSingle.Text = "单台设备搜索"
        '
        'BtnReadType
        '
        Me.BtnReadType.Location = New System.Drawing.Point(398, 128)
        Me.BtnReadType.Name = "BtnReadType"
        Me.BtnReadType.Size = New System.Drawing.Size(156, 27)
        Me.BtnReadType.TabIndex = 23
        Me.BtnReadType.Text = "读取设备型号和版本号"
        Me.BtnReadType.UseVisualStyleBackColor = True
        Me.BtnReadType.Visible = False
        '
        'PModType
        '
        Me.PModType.Controls.Add(Me.LblModType)
        Me.PModType.Controls.Add(Me.Label35)
        Me.PModType.Location = New System.Drawing.Point(29, 107)
        Me.PModType.Name = "PModType"
        Me.PModType.Size = New System.Drawing.Size(177, 34)
        Me.PModType.TabIndex = 22
        '
        'LblModType
        '
        Me.LblModType.AutoSize = True
        Me.LblModType.Location = New System.Drawing.Point(79, 12)
        Me.LblModType.Name = "LblModType"
        Me.LblModType.Size = New System.Drawing.Size(41, 12)
        Me.LblModType.TabIndex = 1
        Me.LblModType.Text = "******"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(40, 12)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(41, 12)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "型号："
        '
        'Pbbh
        '
        Me.Pbbh.Controls.Add(Me.LblVersion)
        Me.Pbbh.Controls.Add(Me.LblBBH)
        Me.Pbbh.Location = New System.Drawing.Point(211, 107)
        Me.Pbbh.Name = "Pbbh"
        Me.Pbbh.Size = New System.Drawing.Size(172, 33)
        Me.Pbbh.TabIndex = 21
        '
        'LblVersion
        '
        Me.LblVersion.AutoSize = True
        Me.LblVersion.Location = New System.Drawing.Point(59, 12)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(41, 12)
        Me.LblVersion.TabIndex = 1
        Me.LblVersion.Text = "******"
        '
        'LblBBH
        '
        Me.LblBBH.AutoSize = True
        Me.LblBBH.Location = New System.Drawing.Point(10, 12)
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
        Me.PUI.Controls.Add(Me.Lbli0)
        Me.PUI.Controls.Add(Me.TxtUbb)
        Me.PUI.Controls.Add(Me.LblUbb)
        Me.PUI.Controls.Add(Me.TxtU0)
        Me.PUI.Controls.Add(Me.Lblu0)
        Me.PUI.Location = New System.Drawing.Point(6, 47)
        Me.PUI.Name = "PUI"
        Me.PUI.Size = New System.Drawing.Size(375, 57)
        Me.PUI.TabIndex = 20
        '
        'TxtIbb
        '
        Me.TxtIbb.Location = New System.Drawing.Point(272, 30)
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
        Me.TxtI0.Location = New System.Drawing.Point(99, 30)
        Me.TxtI0.Name = "TxtI0"
        Me.TxtI0.Size = New System.Drawing.Size(78, 21)
        Me.TxtI0.TabIndex = 28
        Me.TxtI0.Text = "5"
        '
        'Lbli0
        '
        Me.Lbli0.AutoSize = True
        Me.Lbli0.Location = New System.Drawing.Point(21, 34)
        Me.Lbli0.Name = "Lbli0"
        Me.Lbli0.Size = New System.Drawing.Size(83, 12)
        Me.Lbli0.TabIndex = 27
        Me.Lbli0.Text = "电流量程(A)："
        '
        'TxtUbb
        '
        Me.TxtUbb.Location = New System.Drawing.Point(272, 3)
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
        Me.TxtU0.Location = New System.Drawing.Point(99, 3)
        Me.TxtU0.Name = "TxtU0"
        Me.TxtU0.Size = New System.Drawing.Size(78, 21)
        Me.TxtU0.TabIndex = 24
        Me.TxtU0.Text = "220"
        '
        'Lblu0
        '
        Me.Lblu0.AutoSize = True
        Me.Lblu0.Location = New System.Drawing.Point(21, 8)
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
        Me.TxtAddr.Location = New System.Drawing.Point(79, 1)
        Me.TxtAddr.Name = "TxtAddr"
        Me.TxtAddr.Size = New System.Drawing.Size(78, 21)
        Me.TxtAddr.TabIndex = 14
        Me.TxtAddr.Text = "1"
        '
        'LblAddr
        '
        Me.LblAddr.AutoSize = True
        Me.LblAddr.Location = New System.Drawing.Point(16, 4)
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
        Me.GMax.Location = New System.Drawing.Point(12, 65)
        Me.GMax.Name = "GMax"
        Me.GMax.Size = New System.Drawing.Size(754, 390)
        Me.GMax.TabIndex = 7
        Me.GMax.TabStop = False
        Me.GMax.Text = "多台设备搜索"
        Me.GMax.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(594, 52)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(139, 27)
        Me.Button3.TabIndex = 24
        Me.Button3.Text = "读取全部型号和版本号"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'LVAddr
        '
        Me.LVAddr.BackColor = System.Drawing.Color.White
        Me.LVAddr.FullRowSelect = True
        Me.LVAddr.Location = New System.Drawing.Point(6, 82)
        Me.LVAddr.Name = "LVAddr"
        Me.LVAddr.Size = New System.Drawing.Size(727, 302)
        Me.LVAddr.TabIndex = 11
        Me.LVAddr.UseCompatibleStateImageBehavior = False
        Me.LVAddr.View = System.Windows.Forms.View.Details
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(4, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(305, 12)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "搜索设备列表(选中一行可以读取其设备型号和版本号)："
        '
        'LblSearchAddr
        '
        Me.LblSearchAddr.AutoSize = True
        Me.LblSearchAddr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblSearchAddr.Location = New System.Drawing.Point(398, 26)
        Me.LblSearchAddr.Name = "LblSearchAddr"
        Me.LblSearchAddr.Size = New System.Drawing.Size(65, 12)
        Me.LblSearchAddr.TabIndex = 9
        Me.LblSearchAddr.Text = "搜索地址号"
        '
        'BtnStopSearch
        '
        Me.BtnStopSearch.Location = New System.Drawing.Point(317, 20)
        Me.BtnStopSearch.Name = "BtnStopSearch"
        Me.BtnStopSearch.Size = New System.Drawing.Size(75, 23)
        Me.BtnStopSearch.TabIndex = 8
        Me.BtnStopSearch.Text = "停止搜索"
        Me.BtnStopSearch.UseVisualStyleBackColor = True
        '
        'BtnStartSearch
        '
        Me.BtnStartSearch.Location = New System.Drawing.Point(236, 20)
        Me.BtnStartSearch.Name = "BtnStartSearch"
        Me.BtnStartSearch.Size = New System.Drawing.Size(75, 23)
        Me.BtnStartSearch.TabIndex = 7
        Me.BtnStartSearch.Text = "开始搜索"
        Me.BtnStartSearch.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(138, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "——"
        '
        'TxtStopAddr
        '
        Me.TxtStopAddr.Location = New System.Drawing.Point(168, 22)
        Me.TxtStopAddr.Name = "TxtStopAddr"
        Me.TxtStopAddr.Size = New System.Drawing.Size(40, 21)
        Me.TxtStopAddr.TabIndex = 5
        Me.TxtStopAddr.Text = "247"
        Me.TxtStopAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtStartAddr
        '
        Me.TxtStartAddr.Location = New System.Drawing.Point(95, 22)
        Me.TxtStartAddr.Name = "TxtStartAddr"
        Me.TxtStartAddr.Size = New System.Drawing.Size(40, 21)
        Me.TxtStartAddr.TabIndex = 4
        Me.TxtStartAddr.Text = "1"
        Me.TxtStartAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(11, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 12)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "搜索地址范围："
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(844, 498)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "参数采集"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Controls.Add(Me.TabPage10)
        Me.TabControl2.Controls.Add(Me.TabPage12)
        Me.TabControl2.Controls.Add(Me.TabPage14)
        Me.TabControl2.Location = New System.Drawing.Point(6, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(822, 487)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage4
        '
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
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(814, 462)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "基本电参数"
        Me.TabPage4.UseVisualStyleBackColor = True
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
        Me.LvDN.Size = New System.Drawing.Size(391, 304)
        Me.LvDN.TabIndex = 116
        Me.LvDN.UseCompatibleStateImageBehavior = False
        Me.LvDN.View = System.Windows.Forms.View.Details
        '
        'BtnQuery
        '
        Me.BtnQuery.AutoSize = True
        Me.BtnQuery.Location = New System.Drawing.Point(502, 387)
        Me.BtnQuery.Name = "BtnQuery"
        Me.BtnQuery.Size = New System.Drawing.Size(113, 12)
        Me.BtnQuery.TabIndex = 115
        Me.BtnQuery.TabStop = True
        Me.BtnQuery.Text = "历史数据查询和导出"
        '
        'BtnManual
        '
        Me.BtnManual.Location = New System.Drawing.Point(421, 343)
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
        Me.GSave.Location = New System.Drawing.Point(418, 402)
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
        Me.ChkSave.Location = New System.Drawing.Point(418, 386)
        Me.ChkSave.Name = "ChkSave"
        Me.ChkSave.Size = New System.Drawing.Size(72, 16)
        Me.ChkSave.TabIndex = 111
        Me.ChkSave.Text = "启动存储"
        Me.ChkSave.UseVisualStyleBackColor = True
        '
        'BtnStopGather
        '
        Me.BtnStopGather.Location = New System.Drawing.Point(701, 343)
        Me.BtnStopGather.Name = "BtnStopGather"
        Me.BtnStopGather.Size = New System.Drawing.Size(98, 29)
        Me.BtnStopGather.TabIndex = 110
        Me.BtnStopGather.Text = "停止自动采集"
        Me.BtnStopGather.UseVisualStyleBackColor = True
        '
        'BtnStartGather
        '
        Me.BtnStartGather.Location = New System.Drawing.Point(597, 343)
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
        Me.LVDCS.Size = New System.Drawing.Size(405, 425)
        Me.LVDCS.TabIndex = 12
        Me.LVDCS.UseCompatibleStateImageBehavior = False
        Me.LVDCS.View = System.Windows.Forms.View.Details
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.BtnReadDNSJ)
        Me.TabPage6.Controls.Add(Me.BtnReadDCSSJ)
        Me.TabPage6.Controls.Add(Me.LblSJDN)
        Me.TabPage6.Controls.Add(Me.LV2)
        Me.TabPage6.Controls.Add(Me.LblSJDCS)
        Me.TabPage6.Controls.Add(Me.Lv1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 21)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(814, 462)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "寄存器实际值电参数"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'BtnReadDNSJ
        '
        Me.BtnReadDNSJ.Location = New System.Drawing.Point(469, 5)
        Me.BtnReadDNSJ.Name = "BtnReadDNSJ"
        Me.BtnReadDNSJ.Size = New System.Drawing.Size(62, 22)
        Me.BtnReadDNSJ.TabIndex = 122
        Me.BtnReadDNSJ.Text = "读取"
        Me.BtnReadDNSJ.UseVisualStyleBackColor = True
        '
        'BtnReadDCSSJ
        '
        Me.BtnReadDCSSJ.Location = New System.Drawing.Point(86, 5)
        Me.BtnReadDCSSJ.Name = "BtnReadDCSSJ"
        Me.BtnReadDCSSJ.Size = New System.Drawing.Size(74, 22)
        Me.BtnReadDCSSJ.TabIndex = 121
        Me.BtnReadDCSSJ.Text = "读取"
        Me.BtnReadDCSSJ.UseVisualStyleBackColor = True
        '
        'LblSJDN
        '
        Me.LblSJDN.AutoSize = True
        Me.LblSJDN.Location = New System.Drawing.Point(398, 10)
        Me.LblSJDN.Name = "LblSJDN"
        Me.LblSJDN.Size = New System.Drawing.Size(65, 12)
        Me.LblSJDN.TabIndex = 120
        Me.LblSJDN.Text = "电能信息："
        '
        'LV2
        '
        Me.LV2.BackColor = System.Drawing.Color.White
        Me.LV2.FullRowSelect = True
        Me.LV2.GridLines = True
        Me.LV2.Location = New System.Drawing.Point(400, 33)
        Me.LV2.Name = "LV2"
        Me.LV2.Size = New System.Drawing.Size(391, 419)
        Me.LV2.TabIndex = 119
        Me.LV2.UseCompatibleStateImageBehavior = False
        Me.LV2.View = System.Windows.Forms.View.Details
        '
        'LblSJDCS
        '
        Me.LblSJDCS.AutoSize = True
        Me.LblSJDCS.Location = New System.Drawing.Point(3, 10)
        Me.LblSJDCS.Name = "LblSJDCS"
        Me.LblSJDCS.Size = New System.Drawing.Size(77, 12)
        Me.LblSJDCS.TabIndex = 118
        Me.LblSJDCS.Text = "电参数信息："
        '
        'Lv1
        '
        Me.Lv1.BackColor = System.Drawing.Color.White
        Me.Lv1.FullRowSelect = True
        Me.Lv1.GridLines = True
        Me.Lv1.Location = New System.Drawing.Point(3, 33)
        Me.Lv1.Name = "Lv1"
        Me.Lv1.Size = New System.Drawing.Size(391, 420)
        Me.Lv1.TabIndex = 13
        Me.Lv1.UseCompatibleStateImageBehavior = False
        Me.Lv1.View = System.Windows.Forms.View.Details
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.CmbHisNum_SJ)
        Me.TabPage9.Controls.Add(Me.LvHis_SJ)
        Me.TabPage9.Controls.Add(Me.Label36)
        Me.TabPage9.Controls.Add(Me.CmdReadHisSJ)
        Me.TabPage9.Location = New System.Drawing.Point(4, 21)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(814, 462)
        Me.TabPage9.TabIndex = 3
        Me.TabPage9.Text = "事件记录"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'CmbHisNum_SJ
        '
        Me.CmbHisNum_SJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHisNum_SJ.FormattingEnabled = True
        Me.CmbHisNum_SJ.Location = New System.Drawing.Point(549, 122)
        Me.CmbHisNum_SJ.Name = "CmbHisNum_SJ"
        Me.CmbHisNum_SJ.Size = New System.Drawing.Size(85, 20)
        Me.CmbHisNum_SJ.TabIndex = 126
        '
        'LvHis_SJ
        '
        Me.LvHis_SJ.BackColor = System.Drawing.Color.White
        Me.LvHis_SJ.FullRowSelect = True
        Me.LvHis_SJ.GridLines = True
        Me.LvHis_SJ.Location = New System.Drawing.Point(6, 13)
        Me.LvHis_SJ.Name = "LvHis_SJ"
        Me.LvHis_SJ.Size = New System.Drawing.Size(494, 438)
        Me.LvHis_SJ.TabIndex = 124
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
