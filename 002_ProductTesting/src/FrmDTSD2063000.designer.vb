Partial Class FrmDTSD2063000
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDTSD2063000))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.LblModName = New System.Windows.Forms.Label()
        Me.GSingle = New System.Windows.Forms.GroupBox()
        Me.BtnReadType = New System.Windows.Forms.Button()
        Me.PModType = New System.Windows.Forms.Panel()
        Me.LblModType = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Pbbh = New System.Windows.Forms.Panel()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me.LblBBH = New System.Windows.Forms.Label()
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
        Me.Button3 = New System.Windows.Forms.Button()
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
        Me.BtnReadDNSJ = New System.Windows.Forms.Button()
        Me.BtnReadDCSSJ = New System.Windows.Forms.Button()
        Me.LblSJDN = New System.Windows.Forms.Label()
        Me.LV2 = New System.Windows.Forms.ListView()
        Me.LblSJDCS = New System.Windows.Forms.Label()
        Me.Lv1 = New System.Windows.Forms.ListView()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.CmbHisNum_SJ = New System.Windows.Forms.ComboBox()
        Me.LvHis_SJ = New System.Windows.Forms.ListView()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.CmdReadHisSJ = New System.Windows.Forms.Button()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.CmdReadXB = New System.Windows.Forms.Button()
        Me.LVXB2 = New System.Windows.Forms.ListView()
        Me.LVXB1 = New System.Windows.Forms.ListView()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.TxtElecLost = New System.Windows.Forms.TextBox()
        Me.ReadLostNum = New System.Windows.Forms.Button()
        Me.CmdReadHis = New System.Windows.Forms.Button()
        Me.CmbHisNum = New System.Windows.Forms.ComboBox()
        Me.CmbHisType = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LVHis = New System.Windows.Forms.ListView()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.BtnSetPara = New System.Windows.Forms.Button()
        Me.BtnReadPara = New System.Windows.Forms.Button()
        Me.GI = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.RC1 = New System.Windows.Forms.RadioButton()
        Me.RC0 = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RB1 = New System.Windows.Forms.RadioButton()
        Me.RB0 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RA1 = New System.Windows.Forms.RadioButton()
        Me.RA0 = New System.Windows.Forms.RadioButton()
        Me.Gpara = New System.Windows.Forms.GroupBox()
        Me.TxtSetI0 = New System.Windows.Forms.TextBox()
        Me.LabSetI0 = New System.Windows.Forms.Label()
        Me.ChkZX1 = New System.Windows.Forms.CheckBox()
        Me.ChkZX0 = New System.Windows.Forms.CheckBox()
        Me.ChkZX5 = New System.Windows.Forms.CheckBox()
        Me.ChkZX4 = New System.Windows.Forms.CheckBox()
        Me.ChkZX3 = New System.Windows.Forms.CheckBox()
        Me.ChkZX2 = New System.Windows.Forms.CheckBox()
        Me.TxtSetMC = New System.Windows.Forms.TextBox()
        Me.LblSetMC = New System.Windows.Forms.Label()
        Me.TxtSetIbb = New System.Windows.Forms.TextBox()
        Me.LblSetIBB = New System.Windows.Forms.Label()
        Me.TxtSetUbb = New System.Windows.Forms.TextBox()
        Me.LblSetUbb = New System.Windows.Forms.Label()
        Me.CmbSetVerfy = New System.Windows.Forms.ComboBox()
        Me.LblSetVerfy = New System.Windows.Forms.Label()
        Me.CmbSetBTL = New System.Windows.Forms.ComboBox()
        Me.LblSetBTL = New System.Windows.Forms.Label()
        Me.TxtSetAddr = New System.Windows.Forms.TextBox()
        Me.LblSetAddr = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.BtnSetPWD = New System.Windows.Forms.Button()
        Me.TxtPWD = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.GclearDN = New System.Windows.Forms.GroupBox()
        Me.LblClearDN4 = New System.Windows.Forms.LinkLabel()
        Me.LblClearDN3 = New System.Windows.Forms.LinkLabel()
        Me.LblClearDN2 = New System.Windows.Forms.LinkLabel()
        Me.LblClearDN1 = New System.Windows.Forms.LinkLabel()
        Me.LblClearDN0 = New System.Windows.Forms.LinkLabel()
        Me.LblDNDW5 = New System.Windows.Forms.Label()
        Me.TxtDN5 = New System.Windows.Forms.TextBox()
        Me.LblDN5 = New System.Windows.Forms.Label()
        Me.LblDNDW4 = New System.Windows.Forms.Label()
        Me.TxtDN4 = New System.Windows.Forms.TextBox()
        Me.LblDN4 = New System.Windows.Forms.Label()
        Me.LblDNDW3 = New System.Windows.Forms.Label()
        Me.TxtDN3 = New System.Windows.Forms.TextBox()
        Me.LblDN3 = New System.Windows.Forms.Label()
        Me.LblDNDW2 = New System.Windows.Forms.Label()
        Me.TxtDN2 = New System.Windows.Forms.TextBox()
        Me.LblDN2 = New System.Windows.Forms.Label()
        Me.LblDNDW1 = New System.Windows.Forms.Label()
        Me.TxtDN1 = New System.Windows.Forms.TextBox()
        Me.LblDN1 = New System.Windows.Forms.Label()
        Me.CmbDNType = New System.Windows.Forms.ComboBox()
        Me.LblDNDW0 = New System.Windows.Forms.Label()
        Me.TxtDN0 = New System.Windows.Forms.TextBox()
        Me.LblDN0 = New System.Windows.Forms.Label()
        Me.BtnSetDN = New System.Windows.Forms.Button()
        Me.BtnReadDN = New System.Windows.Forms.Button()
        Me.LblSetDN = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GXZ = New System.Windows.Forms.GroupBox()
        Me.BtnSetXZ = New System.Windows.Forms.Button()
        Me.BtnReadXZ = New System.Windows.Forms.Button()
        Me.TxtXZ3 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtXZ2 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtXZ1 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtXZ0 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GPB = New System.Windows.Forms.GroupBox()
        Me.BtnSetpb = New System.Windows.Forms.Button()
        Me.BtnReadPB = New System.Windows.Forms.Button()
        Me.TxtPB = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GMCOut = New System.Windows.Forms.GroupBox()
        Me.TxtPWDZL = New System.Windows.Forms.TextBox()
        Me.LblPWD = New System.Windows.Forms.Label()
        Me.BtnSetZLZX = New System.Windows.Forms.Button()
        Me.BtnSetMC20810 = New System.Windows.Forms.Button()
        Me.BtnSetMC2086 = New System.Windows.Forms.Button()
        Me.BtnReadMC208 = New System.Windows.Forms.Button()
        Me.CmbMC208 = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GMC = New System.Windows.Forms.GroupBox()
        Me.BtnSet208 = New System.Windows.Forms.Button()
        Me.BtnRead208 = New System.Windows.Forms.Button()
        Me.TxtPWD208 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtMC208 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ChkZX2081 = New System.Windows.Forms.CheckBox()
        Me.ChkZX2080 = New System.Windows.Forms.CheckBox()
        Me.ChkZX2085 = New System.Windows.Forms.CheckBox()
        Me.ChkZX2084 = New System.Windows.Forms.CheckBox()
        Me.ChkZX2083 = New System.Windows.Forms.CheckBox()
        Me.ChkZX2082 = New System.Windows.Forms.CheckBox()
        Me.Gtime208 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.BtnSetTime208 = New System.Windows.Forms.Button()
        Me.BtnReadTime208 = New System.Windows.Forms.Button()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.TxtSecond = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TxtMinute = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtHour = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxtWeek = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtDay = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtMonth = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtYear = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GUI208 = New System.Windows.Forms.GroupBox()
        Me.BtnSetUI208 = New System.Windows.Forms.Button()
        Me.BtnReadUI208 = New System.Windows.Forms.Button()
        Me.TxtIBB208 = New System.Windows.Forms.TextBox()
        Me.L4 = New System.Windows.Forms.Label()
        Me.TxtUBB208 = New System.Windows.Forms.TextBox()
        Me.L3 = New System.Windows.Forms.Label()
        Me.TxtI0208 = New System.Windows.Forms.TextBox()
        Me.L2 = New System.Windows.Forms.Label()
        Me.TxtU0208 = New System.Windows.Forms.TextBox()
        Me.L1 = New System.Windows.Forms.Label()
        Me.Gbtl208 = New System.Windows.Forms.GroupBox()
        Me.BtnSetBtl208 = New System.Windows.Forms.Button()
        Me.BtnReadBTL208 = New System.Windows.Forms.Button()
        Me.CmbSetStopBit208 = New System.Windows.Forms.ComboBox()
        Me.LblStopBit = New System.Windows.Forms.Label()
        Me.CmbSetParity208 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbSetDataBit208 = New System.Windows.Forms.ComboBox()
        Me.LblDataBit = New System.Windows.Forms.Label()
        Me.CmbSetBTL208 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GAddr208 = New System.Windows.Forms.GroupBox()
        Me.BtnSetAddr208 = New System.Windows.Forms.Button()
        Me.BtnReadAddr208 = New System.Windows.Forms.Button()
        Me.TxtSetAddr208 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.TxtSaveTimeNum = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.CmdFLSD = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.名称 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.费率 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.时 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.分 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmdSetFL = New System.Windows.Forms.Button()
        Me.CmdReadFL = New System.Windows.Forms.Button()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.TxtFLNum = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.TimerSave = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckXunHuan = New System.Windows.Forms.CheckBox()
        Me.CmbDtAddr = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtPause = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine()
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TL1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TL2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TL3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimSearchData = New System.Windows.Forms.Timer(Me.components)
        Me.TimReadData = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.CmdReadXB2 = New System.Windows.Forms.Button()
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
        Me.TabPage3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GI.SuspendLayout()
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
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(164, 52)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(852, 523)
        Me.TabControl1.TabIndex = 8
        'TabPage1
        Me.TabPage1.Controls.Add(Me.RadioButton2)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.RadioButton1)
        Me.TabPage1.Controls.Add(Me.LblModName)
        Me.TabPage1.Controls.Add(Me.GSingle)
        Me.TabPage1.Controls.Add(Me.GMax)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(844, 497)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "设备搜索"
        Me.TabPage1.UseVisualStyleBackColor = True
        'RadioButton2
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(284, 35)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.Text = "多台设备搜索"
        Me.RadioButton2.UseVisualStyleBackColor = True
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(48, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "请选择检测方式："
        'RadioButton1
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(169, 35)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "单台设备搜索"
        Me.RadioButton1.UseVisualStyleBackColor = True
        'LblModName
        Me.LblModName.AutoSize = True
        Me.LblModName.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblModName.Location = New System.Drawing.Point(144, 13)
        Me.LblModName.Name = "LblModName"
        Me.LblModName.Size = New System.Drawing.Size(120, 19)
        Me.LblModName.TabIndex = 6
        Me.LblModName.Text = "MIVOTIX-DTSD206"
        'GSingle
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
        Me.GSingle.Location = New System.Drawing.Point(6, 35)
        Me.GSingle.Name = "GSingle"
        Me.GSingle.Size = New System.Drawing.Size(754, 390)
        Me.GSingle.TabIndex = 4
        Me.GSingle.TabStop = False
        Me.GSingle.Text = "单台设备搜索"
        'BtnReadType
        Me.BtnReadType.Location = New System.Drawing.Point(398, 128)
        Me.BtnReadType.Name = "BtnReadType"
        Me.BtnReadType.Size = New System.Drawing.Size(156, 27)
        Me.BtnReadType.TabIndex = 23
        Me.BtnReadType.Text = "读取设备型号和版本号"
        Me.BtnReadType.UseVisualStyleBackColor = True
        'PModType
        Me.PModType.Controls.Add(Me.LblModType)
        Me.PModType.Controls.Add(Me.Label35)
        Me.PModType.Location = New System.Drawing.Point(28, 131)
        Me.PModType.Name = "PModType"
        Me.PModType.Size = New System.Drawing.Size(200, 41)
        Me.PModType.TabIndex = 22
        'LblModType
        Me.LblModType.AutoSize = True
        Me.LblModType.Location = New System.Drawing.Point(83, 12)
        Me.LblModType.Name = "LblModType"
        Me.LblModType.Size = New System.Drawing.Size(41, 12)
        Me.LblModType.TabIndex = 1
        Me.LblModType.Text = "******"
        'Label35
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(46, 12)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(41, 12)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "型号："
        'Pbbh
        Me.Pbbh.Controls.Add(Me.LblVersion)
        Me.Pbbh.Controls.Add(Me.LblBBH)
        Me.Pbbh.Location = New System.Drawing.Point(28, 104)
        Me.Pbbh.Name = "Pbbh"
        Me.Pbbh.Size = New System.Drawing.Size(200, 41)
        Me.Pbbh.TabIndex = 21
        'LblVersion
        Me.LblVersion.AutoSize = True
        Me.LblVersion.Location = New System.Drawing.Point(83, 12)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(41, 12)
        Me.LblVersion.TabIndex = 1
        Me.LblVersion.Text = "******"
        'LblBBH
        Me.LblBBH.AutoSize = True
        Me.LblBBH.Location = New System.Drawing.Point(34, 12)
        Me.LblBBH.Name = "LblBBH"
        Me.LblBBH.Size = New System.Drawing.Size(53, 12)
        Me.LblBBH.TabIndex = 0
        Me.LblBBH.Text = "版本号："
        'PUI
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
        'TxtIbb
        Me.TxtIbb.Location = New System.Drawing.Point(272, 30)
        Me.TxtIbb.Name = "TxtIbb"
        Me.TxtIbb.Size = New System.Drawing.Size(78, 21)
        Me.TxtIbb.TabIndex = 30
        Me.TxtIbb.Text = "1"
        'LblIbb
        Me.LblIbb.AutoSize = True
        Me.LblIbb.Location = New System.Drawing.Point(203, 34)
        Me.LblIbb.Name = "LblIbb"
        Me.LblIbb.Size = New System.Drawing.Size(65, 12)
        Me.LblIbb.TabIndex = 29
        Me.LblIbb.Text = "电流变比："
        'TxtI0
        Me.TxtI0.Location = New System.Drawing.Point(99, 30)
        Me.TxtI0.Name = "TxtI0"
        Me.TxtI0.Size = New System.Drawing.Size(78, 21)
        Me.TxtI0.TabIndex = 28
        Me.TxtI0.Text = "5"
        'Lbli0
        Me.Lbli0.AutoSize = True
        Me.Lbli0.Location = New System.Drawing.Point(21, 34)
        Me.Lbli0.Name = "Lbli0"
        Me.Lbli0.Size = New System.Drawing.Size(83, 12)
        Me.Lbli0.TabIndex = 27
        Me.Lbli0.Text = "电流量程(A)："
        'TxtUbb
        Me.TxtUbb.Location = New System.Drawing.Point(272, 3)
        Me.TxtUbb.Name = "TxtUbb"
        Me.TxtUbb.Size = New System.Drawing.Size(78, 21)
        Me.TxtUbb.TabIndex = 26
        Me.TxtUbb.Text = "1"
        'LblUbb
        Me.LblUbb.AutoSize = True
        Me.LblUbb.Location = New System.Drawing.Point(203, 7)
        Me.LblUbb.Name = "LblUbb"
        Me.LblUbb.Size = New System.Drawing.Size(65, 12)
        Me.LblUbb.TabIndex = 25
        Me.LblUbb.Text = "电压变比："
        'TxtU0
        Me.TxtU0.Location = New System.Drawing.Point(99, 3)
        Me.TxtU0.Name = "TxtU0"
        Me.TxtU0.Size = New System.Drawing.Size(78, 21)
        Me.TxtU0.TabIndex = 24
        Me.TxtU0.Text = "250"
        'Lblu0
        Me.Lblu0.AutoSize = True
        Me.Lblu0.Location = New System.Drawing.Point(3, 8)
        Me.Lblu0.Name = "Lblu0"
        Me.Lblu0.Size = New System.Drawing.Size(101, 12)
        Me.Lblu0.TabIndex = 23
        Me.Lblu0.Text = "1路电流量程(A)："
        'PAddr
        Me.PAddr.Controls.Add(Me.TxtAddr)
        Me.PAddr.Controls.Add(Me.LblAddr)
        Me.PAddr.Location = New System.Drawing.Point(28, 16)
        Me.PAddr.Name = "PAddr"
        Me.PAddr.Size = New System.Drawing.Size(177, 28)
        Me.PAddr.TabIndex = 19
        'TxtAddr
        Me.TxtAddr.Location = New System.Drawing.Point(79, 1)
        Me.TxtAddr.Name = "TxtAddr"
        Me.TxtAddr.Size = New System.Drawing.Size(78, 21)
        Me.TxtAddr.TabIndex = 14
        Me.TxtAddr.Text = "1"
        'LblAddr
        Me.LblAddr.AutoSize = True
        Me.LblAddr.Location = New System.Drawing.Point(16, 4)
        Me.LblAddr.Name = "LblAddr"
        Me.LblAddr.Size = New System.Drawing.Size(65, 12)
        Me.LblAddr.TabIndex = 13
        Me.LblAddr.Text = "检测地址："
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(64, 361)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(299, 12)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "2、单台智能检测时，一个串口总线上只能接一个设备。"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(64, 331)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(287, 12)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "1、手工输入设备配置时，必须要正确填写设备配置；"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(26, 307)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "使用说明："
        'Lblinf
        Me.Lblinf.AutoSize = True
        Me.Lblinf.ForeColor = System.Drawing.Color.Red
        Me.Lblinf.Location = New System.Drawing.Point(398, 68)
        Me.Lblinf.Name = "Lblinf"
        Me.Lblinf.Size = New System.Drawing.Size(95, 12)
        Me.Lblinf.TabIndex = 15
        Me.Lblinf.Text = "智能搜索信息..."
        'BtnStopZNJC
        Me.BtnStopZNJC.Location = New System.Drawing.Point(539, 32)
        Me.BtnStopZNJC.Name = "BtnStopZNJC"
        Me.BtnStopZNJC.Size = New System.Drawing.Size(80, 27)
        Me.BtnStopZNJC.TabIndex = 14
        Me.BtnStopZNJC.Text = "停止搜索"
        Me.BtnStopZNJC.UseVisualStyleBackColor = True
        'BtnZNJC
        Me.BtnZNJC.Location = New System.Drawing.Point(398, 32)
        Me.BtnZNJC.Name = "BtnZNJC"
        Me.BtnZNJC.Size = New System.Drawing.Size(125, 27)
        Me.BtnZNJC.TabIndex = 13
        Me.BtnZNJC.Text = "单台设备智能搜索"
        Me.BtnZNJC.UseVisualStyleBackColor = True
        'GMax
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
        'Button3
        Me.Button3.Location = New System.Drawing.Point(594, 52)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(139, 27)
        Me.Button3.TabIndex = 24
        Me.Button3.Text = "读取全部型号和版本号"
        Me.Button3.UseVisualStyleBackColor = True
        'LVAddr
        Me.LVAddr.BackColor = System.Drawing.Color.White
        Me.LVAddr.FullRowSelect = True
        Me.LVAddr.Location = New System.Drawing.Point(6, 82)
        Me.LVAddr.Name = "LVAddr"
        Me.LVAddr.Size = New System.Drawing.Size(727, 302)
        Me.LVAddr.TabIndex = 11
        Me.LVAddr.UseCompatibleStateImageBehavior = False
        Me.LVAddr.View = System.Windows.Forms.View.Details
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(4, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(305, 12)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "搜索设备列表(选中一行可以读取其设备型号和版本号)："
        'LblSearchAddr
        Me.LblSearchAddr.AutoSize = True
        Me.LblSearchAddr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblSearchAddr.Location = New System.Drawing.Point(398, 26)
        Me.LblSearchAddr.Name = "LblSearchAddr"
        Me.LblSearchAddr.Size = New System.Drawing.Size(65, 12)
        Me.LblSearchAddr.TabIndex = 9
        Me.LblSearchAddr.Text = "搜索地址号"
        'BtnStopSearch
        Me.BtnStopSearch.Location = New System.Drawing.Point(317, 20)
        Me.BtnStopSearch.Name = "BtnStopSearch"
        Me.BtnStopSearch.Size = New System.Drawing.Size(75, 23)
        Me.BtnStopSearch.TabIndex = 8
        Me.BtnStopSearch.Text = "停止搜索"
        Me.BtnStopSearch.UseVisualStyleBackColor = True
        'BtnStartSearch
        Me.BtnStartSearch.Location = New System.Drawing.Point(236, 20)
        Me.BtnStartSearch.Name = "BtnStartSearch"
        Me.BtnStartSearch.Size = New System.Drawing.Size(75, 23)
        Me.BtnStartSearch.TabIndex = 7
        Me.BtnStartSearch.Text = "开始搜索"
        Me.BtnStartSearch.UseVisualStyleBackColor = True
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(138, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "——"
        'TxtStopAddr
        Me.TxtStopAddr.Location = New System.Drawing.Point(168, 22)
        Me.TxtStopAddr.Name = "TxtStopAddr"
        Me.TxtStopAddr.Size = New System.Drawing.Size(40, 21)
        Me.TxtStopAddr.TabIndex = 5
        Me.TxtStopAddr.Text = "247"
        Me.TxtStopAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'TxtStartAddr
        Me.TxtStartAddr.Location = New System.Drawing.Point(95, 22)
        Me.TxtStartAddr.Name = "TxtStartAddr"
        Me.TxtStartAddr.Size = New System.Drawing.Size(40, 21)
        Me.TxtStartAddr.TabIndex = 4
        Me.TxtStartAddr.Text = "1"
        Me.TxtStartAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(11, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 12)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "搜索地址范围："
        'TabPage2
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(844, 497)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "参数采集"
        Me.TabPage2.UseVisualStyleBackColor = True
        'TabControl2
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Controls.Add(Me.TabPage10)
        Me.TabControl2.Controls.Add(Me.TabPage12)
        Me.TabControl2.Location = New System.Drawing.Point(6, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(822, 451)
        Me.TabControl2.TabIndex = 0
        'TabPage4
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
        Me.TabPage4.Size = New System.Drawing.Size(814, 446)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "基本电参数"
        Me.TabPage4.UseVisualStyleBackColor = True
        'LblDN
        Me.LblDN.AutoSize = True
        Me.LblDN.Location = New System.Drawing.Point(415, 14)
        Me.LblDN.Name = "LblDN"
        Me.LblDN.Size = New System.Drawing.Size(65, 12)
        Me.LblDN.TabIndex = 117
        Me.LblDN.Text = "电能信息："
        'LvDN
        Me.LvDN.BackColor = System.Drawing.Color.White
        Me.LvDN.FullRowSelect = True
        Me.LvDN.GridLines = True
        Me.LvDN.Location = New System.Drawing.Point(417, 29)
        Me.LvDN.Name = "LvDN"
        Me.LvDN.Size = New System.Drawing.Size(391, 269)
        Me.LvDN.TabIndex = 116
        Me.LvDN.UseCompatibleStateImageBehavior = False
        Me.LvDN.View = System.Windows.Forms.View.Details
        'BtnQuery
        Me.BtnQuery.AutoSize = True
        Me.BtnQuery.Location = New System.Drawing.Point(502, 348)
        Me.BtnQuery.Name = "BtnQuery"
        Me.BtnQuery.Size = New System.Drawing.Size(113, 12)
        Me.BtnQuery.TabIndex = 115
        Me.BtnQuery.TabStop = True
        Me.BtnQuery.Text = "历史数据查询和导出"
        'BtnManual
        Me.BtnManual.Location = New System.Drawing.Point(421, 304)
        Me.BtnManual.Name = "BtnManual"
        Me.BtnManual.Size = New System.Drawing.Size(116, 29)
        Me.BtnManual.TabIndex = 114
        Me.BtnManual.Text = "手动抄读数据"
        Me.BtnManual.UseVisualStyleBackColor = True
        'GSave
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
        'BtnSet
        Me.BtnSet.Location = New System.Drawing.Point(323, 14)
        Me.BtnSet.Name = "BtnSet"
        Me.BtnSet.Size = New System.Drawing.Size(58, 23)
        Me.BtnSet.TabIndex = 64
        Me.BtnSet.Text = "设置"
        Me.BtnSet.UseVisualStyleBackColor = True
        'TxtSaveSpan
        Me.TxtSaveSpan.Location = New System.Drawing.Point(251, 15)
        Me.TxtSaveSpan.Name = "TxtSaveSpan"
        Me.TxtSaveSpan.Size = New System.Drawing.Size(66, 21)
        Me.TxtSaveSpan.TabIndex = 63
        Me.TxtSaveSpan.Text = "5"
        Me.TxtSaveSpan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label50
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(177, 19)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(77, 12)
        Me.Label50.TabIndex = 62
        Me.Label50.Text = "存储间隔值："
        'RbtnMinute
        Me.RbtnMinute.AutoSize = True
        Me.RbtnMinute.Checked = True
        Me.RbtnMinute.Location = New System.Drawing.Point(130, 17)
        Me.RbtnMinute.Name = "RbtnMinute"
        Me.RbtnMinute.Size = New System.Drawing.Size(47, 16)
        Me.RbtnMinute.TabIndex = 60
        Me.RbtnMinute.TabStop = True
        Me.RbtnMinute.Text = "分钟"
        Me.RbtnMinute.UseVisualStyleBackColor = True
        'RbtnHour
        Me.RbtnHour.AutoSize = True
        Me.RbtnHour.Location = New System.Drawing.Point(86, 17)
        Me.RbtnHour.Name = "RbtnHour"
        Me.RbtnHour.Size = New System.Drawing.Size(47, 16)
        Me.RbtnHour.TabIndex = 59
        Me.RbtnHour.Text = "小时"
        Me.RbtnHour.UseVisualStyleBackColor = True
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 58
        Me.Label4.Text = "存储间隔类型："
        'ChkSave
        Me.ChkSave.AutoSize = True
        Me.ChkSave.Location = New System.Drawing.Point(418, 347)
        Me.ChkSave.Name = "ChkSave"
        Me.ChkSave.Size = New System.Drawing.Size(72, 16)
        Me.ChkSave.TabIndex = 111
        Me.ChkSave.Text = "启动存储"
        Me.ChkSave.UseVisualStyleBackColor = True
        'BtnStopGather
        Me.BtnStopGather.Location = New System.Drawing.Point(701, 304)
        Me.BtnStopGather.Name = "BtnStopGather"
        Me.BtnStopGather.Size = New System.Drawing.Size(98, 29)
        Me.BtnStopGather.TabIndex = 110
        Me.BtnStopGather.Text = "停止自动采集"
        Me.BtnStopGather.UseVisualStyleBackColor = True
        'BtnStartGather
        Me.BtnStartGather.Location = New System.Drawing.Point(597, 304)
        Me.BtnStartGather.Name = "BtnStartGather"
        Me.BtnStartGather.Size = New System.Drawing.Size(98, 29)
        Me.BtnStartGather.TabIndex = 109
        Me.BtnStartGather.Text = "开始自动采集"
        Me.BtnStartGather.UseVisualStyleBackColor = True
        'LblDCS
        Me.LblDCS.AutoSize = True
        Me.LblDCS.Location = New System.Drawing.Point(6, 14)
        Me.LblDCS.Name = "LblDCS"
        Me.LblDCS.Size = New System.Drawing.Size(77, 12)
        Me.LblDCS.TabIndex = 17
        Me.LblDCS.Text = "电参数信息："
        'LVDCS
        Me.LVDCS.BackColor = System.Drawing.Color.White
        Me.LVDCS.FullRowSelect = True
        Me.LVDCS.GridLines = True
        Me.LVDCS.Location = New System.Drawing.Point(6, 29)
        Me.LVDCS.Name = "LVDCS"
        Me.LVDCS.Size = New System.Drawing.Size(405, 384)
        Me.LVDCS.TabIndex = 12
        Me.LVDCS.UseCompatibleStateImageBehavior = False
        Me.LVDCS.View = System.Windows.Forms.View.Details
        'TabPage6
        Me.TabPage6.Controls.Add(Me.BtnReadDNSJ)
        Me.TabPage6.Controls.Add(Me.BtnReadDCSSJ)
        Me.TabPage6.Controls.Add(Me.LblSJDN)
        Me.TabPage6.Controls.Add(Me.LV2)
        Me.TabPage6.Controls.Add(Me.LblSJDCS)
        Me.TabPage6.Controls.Add(Me.Lv1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(814, 446)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "寄存器实际值电参数"
        Me.TabPage6.UseVisualStyleBackColor = True
        'BtnReadDNSJ
        Me.BtnReadDNSJ.Location = New System.Drawing.Point(469, 5)
        Me.BtnReadDNSJ.Name = "BtnReadDNSJ"
        Me.BtnReadDNSJ.Size = New System.Drawing.Size(62, 22)
        Me.BtnReadDNSJ.TabIndex = 122
        Me.BtnReadDNSJ.Text = "读取"
        Me.BtnReadDNSJ.UseVisualStyleBackColor = True
        'BtnReadDCSSJ
        Me.BtnReadDCSSJ.Location = New System.Drawing.Point(86, 5)
        Me.BtnReadDCSSJ.Name = "BtnReadDCSSJ"
        Me.BtnReadDCSSJ.Size = New System.Drawing.Size(74, 22)
        Me.BtnReadDCSSJ.TabIndex = 121
        Me.BtnReadDCSSJ.Text = "读取"
        Me.BtnReadDCSSJ.UseVisualStyleBackColor = True
        'LblSJDN
        Me.LblSJDN.AutoSize = True
        Me.LblSJDN.Location = New System.Drawing.Point(398, 10)
        Me.LblSJDN.Name = "LblSJDN"
        Me.LblSJDN.Size = New System.Drawing.Size(65, 12)
        Me.LblSJDN.TabIndex = 120
        Me.LblSJDN.Text = "电能信息："
        'LV2
        Me.LV2.BackColor = System.Drawing.Color.White
        Me.LV2.FullRowSelect = True
        Me.LV2.GridLines = True
        Me.LV2.Location = New System.Drawing.Point(400, 33)
        Me.LV2.Name = "LV2"
        Me.LV2.Size = New System.Drawing.Size(391, 381)
        Me.LV2.TabIndex = 119
        Me.LV2.UseCompatibleStateImageBehavior = False
        Me.LV2.View = System.Windows.Forms.View.Details
        'LblSJDCS
        Me.LblSJDCS.AutoSize = True
        Me.LblSJDCS.Location = New System.Drawing.Point(3, 10)
        Me.LblSJDCS.Name = "LblSJDCS"
        Me.LblSJDCS.Size = New System.Drawing.Size(77, 12)
        Me.LblSJDCS.TabIndex = 118
        Me.LblSJDCS.Text = "电参数信息："
        'Lv1
        Me.Lv1.BackColor = System.Drawing.Color.White
        Me.Lv1.FullRowSelect = True
        Me.Lv1.GridLines = True
        Me.Lv1.Location = New System.Drawing.Point(3, 33)
        Me.Lv1.Name = "Lv1"
        Me.Lv1.Size = New System.Drawing.Size(391, 381)
        Me.Lv1.TabIndex = 13
        Me.Lv1.UseCompatibleStateImageBehavior = False
        Me.Lv1.View = System.Windows.Forms.View.Details
        'TabPage9
        Me.TabPage9.Controls.Add(Me.CmbHisNum_SJ)
        Me.TabPage9.Controls.Add(Me.LvHis_SJ)
        Me.TabPage9.Controls.Add(Me.Label36)
        Me.TabPage9.Controls.Add(Me.CmdReadHisSJ)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(814, 446)
        Me.TabPage9.TabIndex = 3
        Me.TabPage9.Text = "事件记录"
        Me.TabPage9.UseVisualStyleBackColor = True
        'CmbHisNum_SJ
        Me.CmbHisNum_SJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHisNum_SJ.FormattingEnabled = True
        Me.CmbHisNum_SJ.Location = New System.Drawing.Point(549, 122)
        Me.CmbHisNum_SJ.Name = "CmbHisNum_SJ"
        Me.CmbHisNum_SJ.Size = New System.Drawing.Size(85, 20)
        Me.CmbHisNum_SJ.TabIndex = 126
        'LvHis_SJ
        Me.LvHis_SJ.BackColor = System.Drawing.Color.White
        Me.LvHis_SJ.FullRowSelect = True
        Me.LvHis_SJ.GridLines = True
        Me.LvHis_SJ.Location = New System.Drawing.Point(6, 13)
        Me.LvHis_SJ.Name = "LvHis_SJ"
        Me.LvHis_SJ.Size = New System.Drawing.Size(494, 396)
        Me.LvHis_SJ.TabIndex = 124
        Me.LvHis_SJ.UseCompatibleStateImageBehavior = False
        Me.LvHis_SJ.View = System.Windows.Forms.View.Details
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(527, 102)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(125, 12)
        Me.Label36.TabIndex = 127
        Me.Label36.Text = "请选择事件记录条数："
        'CmdReadHisSJ
        Me.CmdReadHisSJ.Location = New System.Drawing.Point(549, 158)
        Me.CmdReadHisSJ.Name = "CmdReadHisSJ"
        Me.CmdReadHisSJ.Size = New System.Drawing.Size(84, 22)
        Me.CmdReadHisSJ.TabIndex = 125
        Me.CmdReadHisSJ.Text = "读事件记录"
        Me.CmdReadHisSJ.UseVisualStyleBackColor = True
        'TabPage10
        Me.TabPage10.Controls.Add(Me.CmdReadXB2)
        Me.TabPage10.Controls.Add(Me.CmdReadXB)
        Me.TabPage10.Controls.Add(Me.LVXB2)
        Me.TabPage10.Controls.Add(Me.LVXB1)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(814, 425)
        Me.TabPage10.TabIndex = 4
        Me.TabPage10.Text = "电能质量"
        Me.TabPage10.UseVisualStyleBackColor = True
        'CmdReadXB
        Me.CmdReadXB.Location = New System.Drawing.Point(148, 387)
        Me.CmdReadXB.Name = "CmdReadXB"
        Me.CmdReadXB.Size = New System.Drawing.Size(74, 22)
        Me.CmdReadXB.TabIndex = 122
        Me.CmdReadXB.Text = "读取"
        Me.CmdReadXB.UseVisualStyleBackColor = True
        'LVXB2
        Me.LVXB2.BackColor = System.Drawing.Color.White
        Me.LVXB2.FullRowSelect = True
        Me.LVXB2.GridLines = True
        Me.LVXB2.Location = New System.Drawing.Point(349, 6)
        Me.LVXB2.Name = "LVXB2"
        Me.LVXB2.Size = New System.Drawing.Size(349, 375)
        Me.LVXB2.TabIndex = 14
        Me.LVXB2.UseCompatibleStateImageBehavior = False
        Me.LVXB2.View = System.Windows.Forms.View.Details
        'LVXB1
        Me.LVXB1.BackColor = System.Drawing.Color.White
        Me.LVXB1.FullRowSelect = True
        Me.LVXB1.GridLines = True
        Me.LVXB1.Location = New System.Drawing.Point(6, 6)
        Me.LVXB1.Name = "LVXB1"
        Me.LVXB1.Size = New System.Drawing.Size(337, 375)
        Me.LVXB1.TabIndex = 13
        Me.LVXB1.UseCompatibleStateImageBehavior = False
        Me.LVXB1.View = System.Windows.Forms.View.Details
        'TabPage12
        Me.TabPage12.Controls.Add(Me.TxtElecLost)
        Me.TabPage12.Controls.Add(Me.ReadLostNum)
        Me.TabPage12.Controls.Add(Me.CmdReadHis)
        Me.TabPage12.Controls.Add(Me.CmbHisNum)
        Me.TabPage12.Controls.Add(Me.CmbHisType)
        Me.TabPage12.Controls.Add(Me.Label11)
        Me.TabPage12.Controls.Add(Me.LVHis)
        Me.TabPage12.Controls.Add(Me.Label23)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(814, 420)
        Me.TabPage12.TabIndex = 5
        Me.TabPage12.Text = "历史数据"
        Me.TabPage12.UseVisualStyleBackColor = True
        'TxtElecLost
        Me.TxtElecLost.Location = New System.Drawing.Point(692, 188)
        Me.TxtElecLost.Name = "TxtElecLost"
        Me.TxtElecLost.Size = New System.Drawing.Size(94, 21)
        Me.TxtElecLost.TabIndex = 125
        'ReadLostNum
        Me.ReadLostNum.Location = New System.Drawing.Point(602, 188)
        Me.ReadLostNum.Name = "ReadLostNum"
        Me.ReadLostNum.Size = New System.Drawing.Size(84, 22)
        Me.ReadLostNum.TabIndex = 124
        Me.ReadLostNum.Text = "读掉电次数"
        Me.ReadLostNum.UseVisualStyleBackColor = True
        'CmdReadHis
        Me.CmdReadHis.Location = New System.Drawing.Point(602, 108)
        Me.CmdReadHis.Name = "CmdReadHis"
        Me.CmdReadHis.Size = New System.Drawing.Size(74, 22)
        Me.CmdReadHis.TabIndex = 123
        Me.CmdReadHis.Text = "读 取"
        Me.CmdReadHis.UseVisualStyleBackColor = True
        'CmbHisNum
        Me.CmbHisNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHisNum.FormattingEnabled = True
        Me.CmbHisNum.Location = New System.Drawing.Point(602, 70)
        Me.CmbHisNum.Name = "CmbHisNum"
        Me.CmbHisNum.Size = New System.Drawing.Size(85, 20)
        Me.CmbHisNum.TabIndex = 17
        'CmbHisType
        Me.CmbHisType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHisType.FormattingEnabled = True
        Me.CmbHisType.Location = New System.Drawing.Point(602, 35)
        Me.CmbHisType.Name = "CmbHisType"
        Me.CmbHisType.Size = New System.Drawing.Size(168, 20)
        Me.CmbHisType.TabIndex = 15
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(506, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 12)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "请选择数据类型："
        'LVHis
        Me.LVHis.BackColor = System.Drawing.Color.White
        Me.LVHis.FullRowSelect = True
        Me.LVHis.GridLines = True
        Me.LVHis.Location = New System.Drawing.Point(6, 6)
        Me.LVHis.Name = "LVHis"
        Me.LVHis.Size = New System.Drawing.Size(494, 415)
        Me.LVHis.TabIndex = 14
        Me.LVHis.UseCompatibleStateImageBehavior = False
        Me.LVHis.View = System.Windows.Forms.View.Details
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(529, 73)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 12)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "请选择条数："
        'TabPage3
        Me.TabPage3.Controls.Add(Me.TabControl3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(844, 497)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "参数配置"
        Me.TabPage3.UseVisualStyleBackColor = True
        'TabControl3
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage11)
        Me.TabControl3.Location = New System.Drawing.Point(6, 8)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(832, 487)
        Me.TabControl3.TabIndex = 0
        'TabPage5
        Me.TabPage5.Controls.Add(Me.BtnSetPara)
        Me.TabPage5.Controls.Add(Me.BtnReadPara)
        Me.TabPage5.Controls.Add(Me.GI)
        Me.TabPage5.Controls.Add(Me.Gpara)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(824, 461)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "基本参数设置"
        Me.TabPage5.UseVisualStyleBackColor = True
        'BtnSetPara
        Me.BtnSetPara.Location = New System.Drawing.Point(343, 390)
        Me.BtnSetPara.Name = "BtnSetPara"
        Me.BtnSetPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetPara.TabIndex = 3
        Me.BtnSetPara.Text = "设置"
        Me.BtnSetPara.UseVisualStyleBackColor = True
        'BtnReadPara
        Me.BtnReadPara.Location = New System.Drawing.Point(219, 390)
        Me.BtnReadPara.Name = "BtnReadPara"
        Me.BtnReadPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadPara.TabIndex = 2
        Me.BtnReadPara.Text = "读取"
        Me.BtnReadPara.UseVisualStyleBackColor = True
        'GI
        Me.GI.Controls.Add(Me.Panel3)
        Me.GI.Controls.Add(Me.Panel2)
        Me.GI.Controls.Add(Me.Panel1)
        Me.GI.Location = New System.Drawing.Point(530, 13)
        Me.GI.Name = "GI"
        Me.GI.Size = New System.Drawing.Size(181, 348)
        Me.GI.TabIndex = 1
        Me.GI.TabStop = False
        Me.GI.Text = "电流穿心方向设置"
        'Panel3
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.RC1)
        Me.Panel3.Controls.Add(Me.RC0)
        Me.Panel3.Location = New System.Drawing.Point(16, 190)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(145, 60)
        Me.Panel3.TabIndex = 2
        'RC1
        Me.RC1.AutoSize = True
        Me.RC1.Location = New System.Drawing.Point(9, 31)
        Me.RC1.Name = "RC1"
        Me.RC1.Size = New System.Drawing.Size(113, 16)
        Me.RC1.TabIndex = 1
        Me.RC1.Text = "C相电流反向接入"
        Me.RC1.UseVisualStyleBackColor = True
        'RC0
        Me.RC0.AutoSize = True
        Me.RC0.Checked = True
        Me.RC0.Location = New System.Drawing.Point(9, 5)
        Me.RC0.Name = "RC0"
        Me.RC0.Size = New System.Drawing.Size(113, 16)
        Me.RC0.TabIndex = 0
        Me.RC0.TabStop = True
        Me.RC0.Text = "C相电流正向接入"
        Me.RC0.UseVisualStyleBackColor = True
        'Panel2
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.RB1)
        Me.Panel2.Controls.Add(Me.RB0)
        Me.Panel2.Location = New System.Drawing.Point(16, 108)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(145, 60)
        Me.Panel2.TabIndex = 1
        'RB1
        Me.RB1.AutoSize = True
        Me.RB1.Location = New System.Drawing.Point(9, 31)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(113, 16)
        Me.RB1.TabIndex = 1
        Me.RB1.Text = "B相电流反向接入"
        Me.RB1.UseVisualStyleBackColor = True
        'RB0
        Me.RB0.AutoSize = True
        Me.RB0.Checked = True
        Me.RB0.Location = New System.Drawing.Point(9, 5)
        Me.RB0.Name = "RB0"
        Me.RB0.Size = New System.Drawing.Size(113, 16)
        Me.RB0.TabIndex = 0
        Me.RB0.TabStop = True
        Me.RB0.Text = "B相电流正向接入"
        Me.RB0.UseVisualStyleBackColor = True
        'Panel1
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.RA1)
        Me.Panel1.Controls.Add(Me.RA0)
        Me.Panel1.Location = New System.Drawing.Point(16, 26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(145, 60)
        Me.Panel1.TabIndex = 0
        'RA1
        Me.RA1.AutoSize = True
        Me.RA1.Location = New System.Drawing.Point(9, 31)
        Me.RA1.Name = "RA1"
        Me.RA1.Size = New System.Drawing.Size(113, 16)
        Me.RA1.TabIndex = 1
        Me.RA1.Text = "A相电流反向接入"
        Me.RA1.UseVisualStyleBackColor = True
        'RA0
        Me.RA0.AutoSize = True
        Me.RA0.Checked = True
        Me.RA0.Location = New System.Drawing.Point(9, 5)
        Me.RA0.Name = "RA0"
        Me.RA0.Size = New System.Drawing.Size(113, 16)
        Me.RA0.TabIndex = 0
        Me.RA0.TabStop = True
        Me.RA0.Text = "A相电流正向接入"
        Me.RA0.UseVisualStyleBackColor = True
        'Gpara
        Me.Gpara.Controls.Add(Me.TxtSetI0)
        Me.Gpara.Controls.Add(Me.LabSetI0)
        Me.Gpara.Controls.Add(Me.ChkZX1)
        Me.Gpara.Controls.Add(Me.ChkZX0)
        Me.Gpara.Controls.Add(Me.ChkZX5)
        Me.Gpara.Controls.Add(Me.ChkZX4)
        Me.Gpara.Controls.Add(Me.ChkZX3)
        Me.Gpara.Controls.Add(Me.ChkZX2)
        Me.Gpara.Controls.Add(Me.TxtSetMC)
        Me.Gpara.Controls.Add(Me.LblSetMC)
        Me.Gpara.Controls.Add(Me.TxtSetIbb)
        Me.Gpara.Controls.Add(Me.LblSetIBB)
        Me.Gpara.Controls.Add(Me.TxtSetUbb)
        Me.Gpara.Controls.Add(Me.LblSetUbb)
        Me.Gpara.Controls.Add(Me.CmbSetVerfy)
        Me.Gpara.Controls.Add(Me.LblSetVerfy)
        Me.Gpara.Controls.Add(Me.CmbSetBTL)
        Me.Gpara.Controls.Add(Me.LblSetBTL)
        Me.Gpara.Controls.Add(Me.TxtSetAddr)
        Me.Gpara.Controls.Add(Me.LblSetAddr)
        Me.Gpara.Location = New System.Drawing.Point(17, 13)
        Me.Gpara.Name = "Gpara"
        Me.Gpara.Size = New System.Drawing.Size(507, 348)
        Me.Gpara.TabIndex = 0
        Me.Gpara.TabStop = False
        Me.Gpara.Text = "基本参数配置"
        'TxtSetI0
        Me.TxtSetI0.Location = New System.Drawing.Point(239, 178)
        Me.TxtSetI0.Name = "TxtSetI0"
        Me.TxtSetI0.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetI0.TabIndex = 19
        Me.TxtSetI0.Visible = False
        'LabSetI0
        Me.LabSetI0.AutoSize = True
        Me.LabSetI0.Location = New System.Drawing.Point(114, 181)
        Me.LabSetI0.Name = "LabSetI0"
        Me.LabSetI0.Size = New System.Drawing.Size(119, 12)
        Me.LabSetI0.TabIndex = 18
        Me.LabSetI0.Text = "电流量程(1～5000)："
        Me.LabSetI0.Visible = False
        'ChkZX1
        Me.ChkZX1.AutoSize = True
        Me.ChkZX1.Location = New System.Drawing.Point(239, 227)
        Me.ChkZX1.Name = "ChkZX1"
        Me.ChkZX1.Size = New System.Drawing.Size(204, 16)
        Me.ChkZX1.TabIndex = 17
        Me.ChkZX1.Text = "ModBus实际值输出电能乘电流变比"
        Me.ChkZX1.UseVisualStyleBackColor = True
        'ChkZX0
        Me.ChkZX0.AutoSize = True
        Me.ChkZX0.Location = New System.Drawing.Point(239, 205)
        Me.ChkZX0.Name = "ChkZX0"
        Me.ChkZX0.Size = New System.Drawing.Size(216, 16)
        Me.ChkZX0.TabIndex = 16
        Me.ChkZX0.Text = "ModBus实际值输出电参数乘电流变比"
        Me.ChkZX0.UseVisualStyleBackColor = True
        'ChkZX5
        Me.ChkZX5.AutoSize = True
        Me.ChkZX5.Location = New System.Drawing.Point(239, 315)
        Me.ChkZX5.Name = "ChkZX5"
        Me.ChkZX5.Size = New System.Drawing.Size(150, 16)
        Me.ChkZX5.TabIndex = 15
        Me.ChkZX5.Text = "645通讯电能乘电流变比"
        Me.ChkZX5.UseVisualStyleBackColor = True
        'ChkZX4
        Me.ChkZX4.AutoSize = True
        Me.ChkZX4.Location = New System.Drawing.Point(239, 293)
        Me.ChkZX4.Name = "ChkZX4"
        Me.ChkZX4.Size = New System.Drawing.Size(162, 16)
        Me.ChkZX4.TabIndex = 14
        Me.ChkZX4.Text = "645通讯电参数乘电流变比"
        Me.ChkZX4.UseVisualStyleBackColor = True
        'ChkZX3
        Me.ChkZX3.AutoSize = True
        Me.ChkZX3.Location = New System.Drawing.Point(239, 271)
        Me.ChkZX3.Name = "ChkZX3"
        Me.ChkZX3.Size = New System.Drawing.Size(132, 16)
        Me.ChkZX3.TabIndex = 13
        Me.ChkZX3.Text = "显示电能乘电流变比"
        Me.ChkZX3.UseVisualStyleBackColor = True
        'ChkZX2
        Me.ChkZX2.AutoSize = True
        Me.ChkZX2.Location = New System.Drawing.Point(239, 249)
        Me.ChkZX2.Name = "ChkZX2"
        Me.ChkZX2.Size = New System.Drawing.Size(144, 16)
        Me.ChkZX2.TabIndex = 12
        Me.ChkZX2.Text = "显示电参数乘电流变比"
        Me.ChkZX2.UseVisualStyleBackColor = True
        'TxtSetMC
        Me.TxtSetMC.Location = New System.Drawing.Point(239, 153)
        Me.TxtSetMC.Name = "TxtSetMC"
        Me.TxtSetMC.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetMC.TabIndex = 11
        'LblSetMC
        Me.LblSetMC.AutoSize = True
        Me.LblSetMC.Location = New System.Drawing.Point(36, 156)
        Me.LblSetMC.Name = "LblSetMC"
        Me.LblSetMC.Size = New System.Drawing.Size(197, 12)
        Me.LblSetMC.TabIndex = 10
        Me.LblSetMC.Text = "                      脉冲常数："
        'TxtSetIbb
        Me.TxtSetIbb.Location = New System.Drawing.Point(239, 126)
        Me.TxtSetIbb.Name = "TxtSetIbb"
        Me.TxtSetIbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb.TabIndex = 9
        'LblSetIBB
        Me.LblSetIBB.AutoSize = True
        Me.LblSetIBB.Location = New System.Drawing.Point(114, 129)
        Me.LblSetIBB.Name = "LblSetIBB"
        Me.LblSetIBB.Size = New System.Drawing.Size(119, 12)
        Me.LblSetIBB.TabIndex = 8
        Me.LblSetIBB.Text = "电流变比(1～5000)："
        'TxtSetUbb
        Me.TxtSetUbb.Location = New System.Drawing.Point(239, 99)
        Me.TxtSetUbb.Name = "TxtSetUbb"
        Me.TxtSetUbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetUbb.TabIndex = 7
        'LblSetUbb
        Me.LblSetUbb.AutoSize = True
        Me.LblSetUbb.Location = New System.Drawing.Point(120, 102)
        Me.LblSetUbb.Name = "LblSetUbb"
        Me.LblSetUbb.Size = New System.Drawing.Size(113, 12)
        Me.LblSetUbb.TabIndex = 6
        Me.LblSetUbb.Text = "        电压变比："
        'CmbSetVerfy
        Me.CmbSetVerfy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy.FormattingEnabled = True
        Me.CmbSetVerfy.Location = New System.Drawing.Point(239, 73)
        Me.CmbSetVerfy.Name = "CmbSetVerfy"
        Me.CmbSetVerfy.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetVerfy.TabIndex = 5
        'LblSetVerfy
        Me.LblSetVerfy.AutoSize = True
        Me.LblSetVerfy.Location = New System.Drawing.Point(168, 80)
        Me.LblSetVerfy.Name = "LblSetVerfy"
        Me.LblSetVerfy.Size = New System.Drawing.Size(65, 12)
        Me.LblSetVerfy.TabIndex = 4
        Me.LblSetVerfy.Text = "通讯校验："
        'CmbSetBTL
        Me.CmbSetBTL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL.FormattingEnabled = True
        Me.CmbSetBTL.Location = New System.Drawing.Point(239, 47)
        Me.CmbSetBTL.Name = "CmbSetBTL"
        Me.CmbSetBTL.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetBTL.TabIndex = 3
        'LblSetBTL
        Me.LblSetBTL.AutoSize = True
        Me.LblSetBTL.Location = New System.Drawing.Point(156, 54)
        Me.LblSetBTL.Name = "LblSetBTL"
        Me.LblSetBTL.Size = New System.Drawing.Size(77, 12)
        Me.LblSetBTL.TabIndex = 2
        Me.LblSetBTL.Text = "通讯波特率："
        'TxtSetAddr
        Me.TxtSetAddr.Location = New System.Drawing.Point(239, 20)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 1
        'LblSetAddr
        Me.LblSetAddr.AutoSize = True
        Me.LblSetAddr.Location = New System.Drawing.Point(120, 26)
        Me.LblSetAddr.Name = "LblSetAddr"
        Me.LblSetAddr.Size = New System.Drawing.Size(113, 12)
        Me.LblSetAddr.TabIndex = 0
        Me.LblSetAddr.Text = "设备地址(1～247)："
        'TabPage7
        Me.TabPage7.Controls.Add(Me.BtnSetPWD)
        Me.TabPage7.Controls.Add(Me.TxtPWD)
        Me.TabPage7.Controls.Add(Me.Label1)
        Me.TabPage7.Controls.Add(Me.Panel4)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(824, 461)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "电能底数设置"
        Me.TabPage7.UseVisualStyleBackColor = True
        'BtnSetPWD
        Me.BtnSetPWD.Location = New System.Drawing.Point(494, 11)
        Me.BtnSetPWD.Name = "BtnSetPWD"
        Me.BtnSetPWD.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetPWD.TabIndex = 3
        Me.BtnSetPWD.Text = "设置"
        Me.BtnSetPWD.UseVisualStyleBackColor = True
        'TxtPWD
        Me.TxtPWD.Location = New System.Drawing.Point(295, 12)
        Me.TxtPWD.Name = "TxtPWD"
        Me.TxtPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPWD.Size = New System.Drawing.Size(193, 21)
        Me.TxtPWD.TabIndex = 2
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(128, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "请输入设置电能时所需密码："
        'Panel4
        Me.Panel4.Controls.Add(Me.GclearDN)
        Me.Panel4.Controls.Add(Me.LblDNDW5)
        Me.Panel4.Controls.Add(Me.TxtDN5)
        Me.Panel4.Controls.Add(Me.LblDN5)
        Me.Panel4.Controls.Add(Me.LblDNDW4)
        Me.Panel4.Controls.Add(Me.TxtDN4)
        Me.Panel4.Controls.Add(Me.LblDN4)
        Me.Panel4.Controls.Add(Me.LblDNDW3)
        Me.Panel4.Controls.Add(Me.TxtDN3)
        Me.Panel4.Controls.Add(Me.LblDN3)
        Me.Panel4.Controls.Add(Me.LblDNDW2)
        Me.Panel4.Controls.Add(Me.TxtDN2)
        Me.Panel4.Controls.Add(Me.LblDN2)
        Me.Panel4.Controls.Add(Me.LblDNDW1)
        Me.Panel4.Controls.Add(Me.TxtDN1)
        Me.Panel4.Controls.Add(Me.LblDN1)
        Me.Panel4.Controls.Add(Me.CmbDNType)
        Me.Panel4.Controls.Add(Me.LblDNDW0)
        Me.Panel4.Controls.Add(Me.TxtDN0)
        Me.Panel4.Controls.Add(Me.LblDN0)
        Me.Panel4.Controls.Add(Me.BtnSetDN)
        Me.Panel4.Controls.Add(Me.BtnReadDN)
        Me.Panel4.Controls.Add(Me.LblSetDN)
        Me.Panel4.Location = New System.Drawing.Point(130, 40)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(532, 264)
        Me.Panel4.TabIndex = 0
        'GclearDN
        Me.GclearDN.Controls.Add(Me.LblClearDN4)
        Me.GclearDN.Controls.Add(Me.LblClearDN3)
        Me.GclearDN.Controls.Add(Me.LblClearDN2)
        Me.GclearDN.Controls.Add(Me.LblClearDN1)
        Me.GclearDN.Controls.Add(Me.LblClearDN0)
        Me.GclearDN.Location = New System.Drawing.Point(380, 62)
        Me.GclearDN.Name = "GclearDN"
        Me.GclearDN.Size = New System.Drawing.Size(139, 148)
        Me.GclearDN.TabIndex = 26
        Me.GclearDN.TabStop = False
        Me.GclearDN.Text = "清除电能"
        'LblClearDN4
        Me.LblClearDN4.AutoSize = True
        Me.LblClearDN4.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN4.Location = New System.Drawing.Point(6, 126)
        Me.LblClearDN4.Name = "LblClearDN4"
        Me.LblClearDN4.Size = New System.Drawing.Size(91, 14)
        Me.LblClearDN4.TabIndex = 4
        Me.LblClearDN4.TabStop = True
        Me.LblClearDN4.Text = "清除全部电能"
        'LblClearDN3
        Me.LblClearDN3.AutoSize = True
        Me.LblClearDN3.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN3.Location = New System.Drawing.Point(6, 101)
        Me.LblClearDN3.Name = "LblClearDN3"
        Me.LblClearDN3.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN3.TabIndex = 3
        Me.LblClearDN3.TabStop = True
        Me.LblClearDN3.Text = "清除反向无功电能"
        'LblClearDN2
        Me.LblClearDN2.AutoSize = True
        Me.LblClearDN2.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN2.Location = New System.Drawing.Point(6, 76)
        Me.LblClearDN2.Name = "LblClearDN2"
        Me.LblClearDN2.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN2.TabIndex = 2
        Me.LblClearDN2.TabStop = True
        Me.LblClearDN2.Text = "清除正向无功电能"
        'LblClearDN1
        Me.LblClearDN1.AutoSize = True
        Me.LblClearDN1.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN1.Location = New System.Drawing.Point(6, 51)
        Me.LblClearDN1.Name = "LblClearDN1"
        Me.LblClearDN1.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN1.TabIndex = 1
        Me.LblClearDN1.TabStop = True
        Me.LblClearDN1.Text = "清除反向有功电能"
        'LblClearDN0
        Me.LblClearDN0.AutoSize = True
        Me.LblClearDN0.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN0.Location = New System.Drawing.Point(6, 26)
        Me.LblClearDN0.Name = "LblClearDN0"
        Me.LblClearDN0.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN0.TabIndex = 0
        Me.LblClearDN0.TabStop = True
        Me.LblClearDN0.Text = "清除正向有功电能"
        'LblDNDW5
        Me.LblDNDW5.AutoSize = True
        Me.LblDNDW5.Location = New System.Drawing.Point(327, 201)
        Me.LblDNDW5.Name = "LblDNDW5"
        Me.LblDNDW5.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW5.TabIndex = 25
        Me.LblDNDW5.Text = "kWh"
        Me.LblDNDW5.Visible = False
        'TxtDN5
        Me.TxtDN5.Location = New System.Drawing.Point(169, 197)
        Me.TxtDN5.Name = "TxtDN5"
        Me.TxtDN5.Size = New System.Drawing.Size(152, 21)
        Me.TxtDN5.TabIndex = 24
        Me.TxtDN5.Visible = False
        'LblDN5
        Me.LblDN5.AutoSize = True
        Me.LblDN5.Location = New System.Drawing.Point(44, 201)
        Me.LblDN5.Name = "LblDN5"
        Me.LblDN5.Size = New System.Drawing.Size(113, 12)
        Me.LblDN5.TabIndex = 23
        Me.LblDN5.Text = "组合有功费率1电能:"
        Me.LblDN5.Visible = False
        'LblDNDW4
        Me.LblDNDW4.AutoSize = True
        Me.LblDNDW4.Location = New System.Drawing.Point(327, 174)
        Me.LblDNDW4.Name = "LblDNDW4"
        Me.LblDNDW4.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW4.TabIndex = 22
        Me.LblDNDW4.Text = "kWh"
        'TxtDN4
        Me.TxtDN4.Location = New System.Drawing.Point(169, 170)
        Me.TxtDN4.Name = "TxtDN4"
        Me.TxtDN4.Size = New System.Drawing.Size(152, 21)
        Me.TxtDN4.TabIndex = 21
        'LblDN4
        Me.LblDN4.AutoSize = True
        Me.LblDN4.Location = New System.Drawing.Point(44, 174)
        Me.LblDN4.Name = "LblDN4"
        Me.LblDN4.Size = New System.Drawing.Size(113, 12)
        Me.LblDN4.TabIndex = 20
        Me.LblDN4.Text = "组合有功费率4电能:"
        'LblDNDW3
        Me.LblDNDW3.AutoSize = True
        Me.LblDNDW3.Location = New System.Drawing.Point(327, 147)
        Me.LblDNDW3.Name = "LblDNDW3"
        Me.LblDNDW3.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW3.TabIndex = 19
        Me.LblDNDW3.Text = "kWh"
        'TxtDN3
        Me.TxtDN3.Location = New System.Drawing.Point(169, 143)
        Me.TxtDN3.Name = "TxtDN3"
        Me.TxtDN3.Size = New System.Drawing.Size(152, 21)
        Me.TxtDN3.TabIndex = 18
        'LblDN3
        Me.LblDN3.AutoSize = True
        Me.LblDN3.Location = New System.Drawing.Point(44, 147)
        Me.LblDN3.Name = "LblDN3"
        Me.LblDN3.Size = New System.Drawing.Size(113, 12)
        Me.LblDN3.TabIndex = 17
        Me.LblDN3.Text = "组合有功费率3电能:"
        'LblDNDW2
        Me.LblDNDW2.AutoSize = True
        Me.LblDNDW2.Location = New System.Drawing.Point(327, 120)
        Me.LblDNDW2.Name = "LblDNDW2"
        Me.LblDNDW2.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW2.TabIndex = 16
        Me.LblDNDW2.Text = "kWh"
        'TxtDN2
        Me.TxtDN2.Location = New System.Drawing.Point(169, 116)
        Me.TxtDN2.Name = "TxtDN2"
        Me.TxtDN2.Size = New System.Drawing.Size(152, 21)
        Me.TxtDN2.TabIndex = 15
        'LblDN2
        Me.LblDN2.AutoSize = True
        Me.LblDN2.Location = New System.Drawing.Point(44, 120)
        Me.LblDN2.Name = "LblDN2"
        Me.LblDN2.Size = New System.Drawing.Size(113, 12)
        Me.LblDN2.TabIndex = 14
        Me.LblDN2.Text = "组合有功费率2电能:"
        'LblDNDW1
        Me.LblDNDW1.AutoSize = True
        Me.LblDNDW1.Location = New System.Drawing.Point(327, 93)
        Me.LblDNDW1.Name = "LblDNDW1"
        Me.LblDNDW1.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW1.TabIndex = 13
        Me.LblDNDW1.Text = "kWh"
        'TxtDN1
        Me.TxtDN1.Location = New System.Drawing.Point(169, 89)
        Me.TxtDN1.Name = "TxtDN1"
        Me.TxtDN1.Size = New System.Drawing.Size(152, 21)
        Me.TxtDN1.TabIndex = 12
        'LblDN1
        Me.LblDN1.AutoSize = True
        Me.LblDN1.Location = New System.Drawing.Point(44, 93)
        Me.LblDN1.Name = "LblDN1"
        Me.LblDN1.Size = New System.Drawing.Size(113, 12)
        Me.LblDN1.TabIndex = 11
        Me.LblDN1.Text = "组合有功费率1电能:"
        'CmbDNType
        Me.CmbDNType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDNType.FormattingEnabled = True
        Me.CmbDNType.Location = New System.Drawing.Point(137, 15)
        Me.CmbDNType.Name = "CmbDNType"
        Me.CmbDNType.Size = New System.Drawing.Size(168, 20)
        Me.CmbDNType.TabIndex = 4
        'LblDNDW0
        Me.LblDNDW0.AutoSize = True
        Me.LblDNDW0.Location = New System.Drawing.Point(327, 66)
        Me.LblDNDW0.Name = "LblDNDW0"
        Me.LblDNDW0.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW0.TabIndex = 10
        Me.LblDNDW0.Text = "kWh"
        'TxtDN0
        Me.TxtDN0.Location = New System.Drawing.Point(169, 62)
        Me.TxtDN0.Name = "TxtDN0"
        Me.TxtDN0.Size = New System.Drawing.Size(152, 21)
        Me.TxtDN0.TabIndex = 9
        'LblDN0
        Me.LblDN0.AutoSize = True
        Me.LblDN0.Location = New System.Drawing.Point(62, 66)
        Me.LblDN0.Name = "LblDN0"
        Me.LblDN0.Size = New System.Drawing.Size(95, 12)
        Me.LblDN0.TabIndex = 8
        Me.LblDN0.Text = "组合有功总电能:"
        'BtnSetDN
        Me.BtnSetDN.Location = New System.Drawing.Point(392, 14)
        Me.BtnSetDN.Name = "BtnSetDN"
        Me.BtnSetDN.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetDN.TabIndex = 7
        Me.BtnSetDN.Text = "设置"
        Me.BtnSetDN.UseVisualStyleBackColor = True
        'BtnReadDN
        Me.BtnReadDN.Location = New System.Drawing.Point(311, 14)
        Me.BtnReadDN.Name = "BtnReadDN"
        Me.BtnReadDN.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadDN.TabIndex = 6
        Me.BtnReadDN.Text = "读取"
        Me.BtnReadDN.UseVisualStyleBackColor = True
        'LblSetDN
        Me.LblSetDN.AutoSize = True
        Me.LblSetDN.Location = New System.Drawing.Point(41, 19)
        Me.LblSetDN.Name = "LblSetDN"
        Me.LblSetDN.Size = New System.Drawing.Size(101, 12)
        Me.LblSetDN.TabIndex = 5
        Me.LblSetDN.Text = "请选择电能类型："
        'TabPage8
        Me.TabPage8.Controls.Add(Me.GXZ)
        Me.TabPage8.Controls.Add(Me.GPB)
        Me.TabPage8.Controls.Add(Me.Button2)
        Me.TabPage8.Controls.Add(Me.Button1)
        Me.TabPage8.Controls.Add(Me.GMCOut)
        Me.TabPage8.Controls.Add(Me.GMC)
        Me.TabPage8.Controls.Add(Me.Gtime208)
        Me.TabPage8.Controls.Add(Me.GUI208)
        Me.TabPage8.Controls.Add(Me.Gbtl208)
        Me.TabPage8.Controls.Add(Me.GAddr208)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(824, 461)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "参数设置"
        Me.TabPage8.UseVisualStyleBackColor = True
        'GXZ
        Me.GXZ.Controls.Add(Me.BtnSetXZ)
        Me.GXZ.Controls.Add(Me.BtnReadXZ)
        Me.GXZ.Controls.Add(Me.TxtXZ3)
        Me.GXZ.Controls.Add(Me.Label22)
        Me.GXZ.Controls.Add(Me.TxtXZ2)
        Me.GXZ.Controls.Add(Me.Label21)
        Me.GXZ.Controls.Add(Me.TxtXZ1)
        Me.GXZ.Controls.Add(Me.Label20)
        Me.GXZ.Controls.Add(Me.TxtXZ0)
        Me.GXZ.Controls.Add(Me.Label12)
        Me.GXZ.Location = New System.Drawing.Point(561, 226)
        Me.GXZ.Name = "GXZ"
        Me.GXZ.Size = New System.Drawing.Size(241, 177)
        Me.GXZ.TabIndex = 32
        Me.GXZ.TabStop = False
        Me.GXZ.Text = "电流修正值"
        'BtnSetXZ
        Me.BtnSetXZ.Location = New System.Drawing.Point(134, 142)
        Me.BtnSetXZ.Name = "BtnSetXZ"
        Me.BtnSetXZ.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetXZ.TabIndex = 13
        Me.BtnSetXZ.Text = "设置"
        Me.BtnSetXZ.UseVisualStyleBackColor = True
        'BtnReadXZ
        Me.BtnReadXZ.Location = New System.Drawing.Point(57, 142)
        Me.BtnReadXZ.Name = "BtnReadXZ"
        Me.BtnReadXZ.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadXZ.TabIndex = 12
        Me.BtnReadXZ.Text = "读取"
        Me.BtnReadXZ.UseVisualStyleBackColor = True
        'TxtXZ3
        Me.TxtXZ3.Location = New System.Drawing.Point(134, 115)
        Me.TxtXZ3.Name = "TxtXZ3"
        Me.TxtXZ3.Size = New System.Drawing.Size(73, 21)
        Me.TxtXZ3.TabIndex = 11
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 119)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(131, 12)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "第4路电流修正值(‰)："
        'TxtXZ2
        Me.TxtXZ2.Location = New System.Drawing.Point(134, 85)
        Me.TxtXZ2.Name = "TxtXZ2"
        Me.TxtXZ2.Size = New System.Drawing.Size(73, 21)
        Me.TxtXZ2.TabIndex = 9
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 89)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(131, 12)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "第3路电流修正值(‰)："
        'TxtXZ1
        Me.TxtXZ1.Location = New System.Drawing.Point(134, 55)
        Me.TxtXZ1.Name = "TxtXZ1"
        Me.TxtXZ1.Size = New System.Drawing.Size(73, 21)
        Me.TxtXZ1.TabIndex = 7
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 59)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(131, 12)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "第2路电流修正值(‰)："
        'TxtXZ0
        Me.TxtXZ0.Location = New System.Drawing.Point(134, 25)
        Me.TxtXZ0.Name = "TxtXZ0"
        Me.TxtXZ0.Size = New System.Drawing.Size(73, 21)
        Me.TxtXZ0.TabIndex = 5
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(131, 12)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "第1路电流修正值(‰)："
        'GPB
        Me.GPB.Controls.Add(Me.BtnSetpb)
        Me.GPB.Controls.Add(Me.BtnReadPB)
        Me.GPB.Controls.Add(Me.TxtPB)
        Me.GPB.Controls.Add(Me.Label9)
        Me.GPB.Location = New System.Drawing.Point(561, 1)
        Me.GPB.Name = "GPB"
        Me.GPB.Size = New System.Drawing.Size(255, 68)
        Me.GPB.TabIndex = 31
        Me.GPB.TabStop = False
        'BtnSetpb
        Me.BtnSetpb.Location = New System.Drawing.Point(119, 36)
        Me.BtnSetpb.Name = "BtnSetpb"
        Me.BtnSetpb.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetpb.TabIndex = 5
        Me.BtnSetpb.Text = "设置"
        Me.BtnSetpb.UseVisualStyleBackColor = True
        'BtnReadPB
        Me.BtnReadPB.Location = New System.Drawing.Point(42, 36)
        Me.BtnReadPB.Name = "BtnReadPB"
        Me.BtnReadPB.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadPB.TabIndex = 4
        Me.BtnReadPB.Text = "读取"
        Me.BtnReadPB.UseVisualStyleBackColor = True
        'TxtPB
        Me.TxtPB.Location = New System.Drawing.Point(154, 11)
        Me.TxtPB.Name = "TxtPB"
        Me.TxtPB.Size = New System.Drawing.Size(73, 21)
        Me.TxtPB.TabIndex = 3
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(143, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "零点屏蔽值(1～1000‰)："
        'Button2
        Me.Button2.Location = New System.Drawing.Point(120, 11)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(78, 23)
        Me.Button2.TabIndex = 30
        Me.Button2.Text = "电能清零"
        Me.Button2.UseVisualStyleBackColor = True
        'Button1
        Me.Button1.Location = New System.Drawing.Point(6, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 23)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "编程开关打开"
        Me.Button1.UseVisualStyleBackColor = True
        'GMCOut
        Me.GMCOut.Controls.Add(Me.TxtPWDZL)
        Me.GMCOut.Controls.Add(Me.LblPWD)
        Me.GMCOut.Controls.Add(Me.BtnSetZLZX)
        Me.GMCOut.Controls.Add(Me.BtnSetMC20810)
        Me.GMCOut.Controls.Add(Me.BtnSetMC2086)
        Me.GMCOut.Controls.Add(Me.BtnReadMC208)
        Me.GMCOut.Controls.Add(Me.CmbMC208)
        Me.GMCOut.Controls.Add(Me.Label33)
        Me.GMCOut.Location = New System.Drawing.Point(561, 74)
        Me.GMCOut.Name = "GMCOut"
        Me.GMCOut.Size = New System.Drawing.Size(241, 141)
        Me.GMCOut.TabIndex = 5
        Me.GMCOut.TabStop = False
        'TxtPWDZL
        Me.TxtPWDZL.Location = New System.Drawing.Point(111, 47)
        Me.TxtPWDZL.Name = "TxtPWDZL"
        Me.TxtPWDZL.Size = New System.Drawing.Size(99, 21)
        Me.TxtPWDZL.TabIndex = 35
        'LblPWD
        Me.LblPWD.AutoSize = True
        Me.LblPWD.Location = New System.Drawing.Point(44, 50)
        Me.LblPWD.Name = "LblPWD"
        Me.LblPWD.Size = New System.Drawing.Size(71, 12)
        Me.LblPWD.TabIndex = 34
        Me.LblPWD.Text = "密码(6位)："
        'BtnSetZLZX
        Me.BtnSetZLZX.Location = New System.Drawing.Point(93, 74)
        Me.BtnSetZLZX.Name = "BtnSetZLZX"
        Me.BtnSetZLZX.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetZLZX.TabIndex = 33
        Me.BtnSetZLZX.Text = "设置"
        Me.BtnSetZLZX.UseVisualStyleBackColor = True
        'BtnSetMC20810
        Me.BtnSetMC20810.Location = New System.Drawing.Point(118, 105)
        Me.BtnSetMC20810.Name = "BtnSetMC20810"
        Me.BtnSetMC20810.Size = New System.Drawing.Size(107, 23)
        Me.BtnSetMC20810.TabIndex = 32
        Me.BtnSetMC20810.Text = "设置(10功能码)"
        Me.BtnSetMC20810.UseVisualStyleBackColor = True
        'BtnSetMC2086
        Me.BtnSetMC2086.Location = New System.Drawing.Point(5, 105)
        Me.BtnSetMC2086.Name = "BtnSetMC2086"
        Me.BtnSetMC2086.Size = New System.Drawing.Size(100, 23)
        Me.BtnSetMC2086.TabIndex = 31
        Me.BtnSetMC2086.Text = "设置(06功能码)"
        Me.BtnSetMC2086.UseVisualStyleBackColor = True
        'BtnReadMC208
        Me.BtnReadMC208.Location = New System.Drawing.Point(20, 74)
        Me.BtnReadMC208.Name = "BtnReadMC208"
        Me.BtnReadMC208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadMC208.TabIndex = 30
        Me.BtnReadMC208.Text = "读取"
        Me.BtnReadMC208.UseVisualStyleBackColor = True
        'CmbMC208
        Me.CmbMC208.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMC208.FormattingEnabled = True
        Me.CmbMC208.Location = New System.Drawing.Point(111, 20)
        Me.CmbMC208.Name = "CmbMC208"
        Me.CmbMC208.Size = New System.Drawing.Size(99, 20)
        Me.CmbMC208.TabIndex = 3
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(4, 26)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(101, 12)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "脉冲输出口设置："
        'GMC
        Me.GMC.Controls.Add(Me.BtnSet208)
        Me.GMC.Controls.Add(Me.BtnRead208)
        Me.GMC.Controls.Add(Me.TxtPWD208)
        Me.GMC.Controls.Add(Me.Label32)
        Me.GMC.Controls.Add(Me.TxtMC208)
        Me.GMC.Controls.Add(Me.Label31)
        Me.GMC.Controls.Add(Me.ChkZX2081)
        Me.GMC.Controls.Add(Me.ChkZX2080)
        Me.GMC.Controls.Add(Me.ChkZX2085)
        Me.GMC.Controls.Add(Me.ChkZX2084)
        Me.GMC.Controls.Add(Me.ChkZX2083)
        Me.GMC.Controls.Add(Me.ChkZX2082)
        Me.GMC.Location = New System.Drawing.Point(219, 202)
        Me.GMC.Name = "GMC"
        Me.GMC.Size = New System.Drawing.Size(252, 248)
        Me.GMC.TabIndex = 4
        Me.GMC.TabStop = False
        'BtnSet208
        Me.BtnSet208.Location = New System.Drawing.Point(140, 213)
        Me.BtnSet208.Name = "BtnSet208"
        Me.BtnSet208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSet208.TabIndex = 31
        Me.BtnSet208.Text = "设置"
        Me.BtnSet208.UseVisualStyleBackColor = True
        'BtnRead208
        Me.BtnRead208.Location = New System.Drawing.Point(63, 213)
        Me.BtnRead208.Name = "BtnRead208"
        Me.BtnRead208.Size = New System.Drawing.Size(60, 23)
        Me.BtnRead208.TabIndex = 30
        Me.BtnRead208.Text = "读取"
        Me.BtnRead208.UseVisualStyleBackColor = True
        'TxtPWD208
        Me.TxtPWD208.Location = New System.Drawing.Point(74, 186)
        Me.TxtPWD208.Name = "TxtPWD208"
        Me.TxtPWD208.Size = New System.Drawing.Size(157, 21)
        Me.TxtPWD208.TabIndex = 27
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(7, 189)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(71, 12)
        Me.Label32.TabIndex = 26
        Me.Label32.Text = "密码(6位)："
        'TxtMC208
        Me.TxtMC208.Location = New System.Drawing.Point(74, 159)
        Me.TxtMC208.Name = "TxtMC208"
        Me.TxtMC208.Size = New System.Drawing.Size(73, 21)
        Me.TxtMC208.TabIndex = 25
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(13, 162)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(65, 12)
        Me.Label31.TabIndex = 24
        Me.Label31.Text = "脉冲常数："
        'ChkZX2081
        Me.ChkZX2081.AutoSize = True
        Me.ChkZX2081.Location = New System.Drawing.Point(15, 42)
        Me.ChkZX2081.Name = "ChkZX2081"
        Me.ChkZX2081.Size = New System.Drawing.Size(204, 16)
        Me.ChkZX2081.TabIndex = 23
        Me.ChkZX2081.Text = "ModBus实际值输出电能乘电流变比"
        Me.ChkZX2081.UseVisualStyleBackColor = True
        'ChkZX2080
        Me.ChkZX2080.AutoSize = True
        Me.ChkZX2080.Location = New System.Drawing.Point(15, 20)
        Me.ChkZX2080.Name = "ChkZX2080"
        Me.ChkZX2080.Size = New System.Drawing.Size(216, 16)
        Me.ChkZX2080.TabIndex = 22
        Me.ChkZX2080.Text = "ModBus实际值输出电参数乘电流变比"
        Me.ChkZX2080.UseVisualStyleBackColor = True
        'ChkZX2085
        Me.ChkZX2085.AutoSize = True
        Me.ChkZX2085.Location = New System.Drawing.Point(15, 130)
        Me.ChkZX2085.Name = "ChkZX2085"
        Me.ChkZX2085.Size = New System.Drawing.Size(150, 16)
        Me.ChkZX2085.TabIndex = 21
        Me.ChkZX2085.Text = "645通讯电能乘电流变比"
        Me.ChkZX2085.UseVisualStyleBackColor = True
        'ChkZX2084
        Me.ChkZX2084.AutoSize = True
        Me.ChkZX2084.Location = New System.Drawing.Point(15, 108)
        Me.ChkZX2084.Name = "ChkZX2084"
        Me.ChkZX2084.Size = New System.Drawing.Size(162, 16)
        Me.ChkZX2084.TabIndex = 20
        Me.ChkZX2084.Text = "645通讯电参数乘电流变比"
        Me.ChkZX2084.UseVisualStyleBackColor = True
        'ChkZX2083
        Me.ChkZX2083.AutoSize = True
        Me.ChkZX2083.Location = New System.Drawing.Point(15, 86)
        Me.ChkZX2083.Name = "ChkZX2083"
        Me.ChkZX2083.Size = New System.Drawing.Size(132, 16)
        Me.ChkZX2083.TabIndex = 19
        Me.ChkZX2083.Text = "显示电能乘电流变比"
        Me.ChkZX2083.UseVisualStyleBackColor = True
        'ChkZX2082
        Me.ChkZX2082.AutoSize = True
        Me.ChkZX2082.Location = New System.Drawing.Point(15, 64)
        Me.ChkZX2082.Name = "ChkZX2082"
        Me.ChkZX2082.Size = New System.Drawing.Size(144, 16)
        Me.ChkZX2082.TabIndex = 18
        Me.ChkZX2082.Text = "显示电参数乘电流变比"
        Me.ChkZX2082.UseVisualStyleBackColor = True
        'Gtime208
        Me.Gtime208.Controls.Add(Me.Label34)
        Me.Gtime208.Controls.Add(Me.BtnSetTime208)
        Me.Gtime208.Controls.Add(Me.BtnReadTime208)
        Me.Gtime208.Controls.Add(Me.RadioButton4)
        Me.Gtime208.Controls.Add(Me.RadioButton3)
        Me.Gtime208.Controls.Add(Me.TxtSecond)
        Me.Gtime208.Controls.Add(Me.Label30)
        Me.Gtime208.Controls.Add(Me.TxtMinute)
        Me.Gtime208.Controls.Add(Me.Label29)
        Me.Gtime208.Controls.Add(Me.TxtHour)
        Me.Gtime208.Controls.Add(Me.Label28)
        Me.Gtime208.Controls.Add(Me.TxtWeek)
        Me.Gtime208.Controls.Add(Me.Label27)
        Me.Gtime208.Controls.Add(Me.TxtDay)
        Me.Gtime208.Controls.Add(Me.Label26)
        Me.Gtime208.Controls.Add(Me.TxtMonth)
        Me.Gtime208.Controls.Add(Me.Label25)
        Me.Gtime208.Controls.Add(Me.TxtYear)
        Me.Gtime208.Controls.Add(Me.Label24)
        Me.Gtime208.Location = New System.Drawing.Point(217, 87)
        Me.Gtime208.Name = "Gtime208"
        Me.Gtime208.Size = New System.Drawing.Size(338, 115)
        Me.Gtime208.TabIndex = 3
        Me.Gtime208.TabStop = False
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(13, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 12)
        Me.Label34.TabIndex = 30
        Me.Label34.Text = "20"
        'BtnSetTime208
        Me.BtnSetTime208.Location = New System.Drawing.Point(265, 74)
        Me.BtnSetTime208.Name = "BtnSetTime208"
        Me.BtnSetTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetTime208.TabIndex = 29
        Me.BtnSetTime208.Text = "设置"
        Me.BtnSetTime208.UseVisualStyleBackColor = True
        'BtnReadTime208
        Me.BtnReadTime208.Location = New System.Drawing.Point(199, 74)
        Me.BtnReadTime208.Name = "BtnReadTime208"
        Me.BtnReadTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadTime208.TabIndex = 28
        Me.BtnReadTime208.Text = "读取"
        Me.BtnReadTime208.UseVisualStyleBackColor = True
        'RadioButton4
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(114, 77)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(83, 16)
        Me.RadioButton4.TabIndex = 27
        Me.RadioButton4.Text = "自定义时间"
        Me.RadioButton4.UseVisualStyleBackColor = True
        'RadioButton3
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(20, 77)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton3.TabIndex = 26
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "系统时间"
        Me.RadioButton3.UseVisualStyleBackColor = True
        'TxtSecond
        Me.TxtSecond.Location = New System.Drawing.Point(161, 47)
        Me.TxtSecond.Name = "TxtSecond"
        Me.TxtSecond.Size = New System.Drawing.Size(47, 21)
        Me.TxtSecond.TabIndex = 24
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(205, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(17, 12)
        Me.Label30.TabIndex = 25
        Me.Label30.Text = "秒"
        'TxtMinute
        Me.TxtMinute.Location = New System.Drawing.Point(88, 47)
        Me.TxtMinute.Name = "TxtMinute"
        Me.TxtMinute.Size = New System.Drawing.Size(47, 21)
        Me.TxtMinute.TabIndex = 22
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(138, 50)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 12)
        Me.Label29.TabIndex = 23
        Me.Label29.Text = "分"
        'TxtHour
        Me.TxtHour.Location = New System.Drawing.Point(18, 47)
        Me.TxtHour.Name = "TxtHour"
        Me.TxtHour.Size = New System.Drawing.Size(47, 21)
        Me.TxtHour.TabIndex = 20
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(65, 51)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(17, 12)
        Me.Label28.TabIndex = 21
        Me.Label28.Text = "时"
        'TxtWeek
        Me.TxtWeek.Location = New System.Drawing.Point(265, 16)
        Me.TxtWeek.Name = "TxtWeek"
        Me.TxtWeek.Size = New System.Drawing.Size(47, 21)
        Me.TxtWeek.TabIndex = 18
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(242, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 12)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "周"
        'TxtDay
        Me.TxtDay.Location = New System.Drawing.Point(161, 16)
        Me.TxtDay.Name = "TxtDay"
        Me.TxtDay.Size = New System.Drawing.Size(47, 21)
        Me.TxtDay.TabIndex = 16
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(211, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 12)
        Me.Label26.TabIndex = 17
        Me.Label26.Text = "日"
        'TxtMonth
        Me.TxtMonth.Location = New System.Drawing.Point(88, 16)
        Me.TxtMonth.Name = "TxtMonth"
        Me.TxtMonth.Size = New System.Drawing.Size(47, 21)
        Me.TxtMonth.TabIndex = 14
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(138, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "月"
        'TxtYear
        Me.TxtYear.Location = New System.Drawing.Point(34, 16)
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(28, 21)
        Me.TxtYear.TabIndex = 12
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(59, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 12)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "年"
        'GUI208
        Me.GUI208.Controls.Add(Me.BtnSetUI208)
        Me.GUI208.Controls.Add(Me.BtnReadUI208)
        Me.GUI208.Controls.Add(Me.TxtIBB208)
        Me.GUI208.Controls.Add(Me.L4)
        Me.GUI208.Controls.Add(Me.TxtUBB208)
        Me.GUI208.Controls.Add(Me.L3)
        Me.GUI208.Controls.Add(Me.TxtI0208)
        Me.GUI208.Controls.Add(Me.L2)
        Me.GUI208.Controls.Add(Me.TxtU0208)
        Me.GUI208.Controls.Add(Me.L1)
        Me.GUI208.Location = New System.Drawing.Point(3, 199)
        Me.GUI208.Name = "GUI208"
        Me.GUI208.Size = New System.Drawing.Size(205, 163)
        Me.GUI208.TabIndex = 2
        Me.GUI208.TabStop = False
        'BtnSetUI208
        Me.BtnSetUI208.Location = New System.Drawing.Point(125, 128)
        Me.BtnSetUI208.Name = "BtnSetUI208"
        Me.BtnSetUI208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetUI208.TabIndex = 19
        Me.BtnSetUI208.Text = "设置"
        Me.BtnSetUI208.UseVisualStyleBackColor = True
        'BtnReadUI208
        Me.BtnReadUI208.Location = New System.Drawing.Point(48, 128)
        Me.BtnReadUI208.Name = "BtnReadUI208"
        Me.BtnReadUI208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadUI208.TabIndex = 18
        Me.BtnReadUI208.Text = "读取"
        Me.BtnReadUI208.UseVisualStyleBackColor = True
        'TxtIBB208
        Me.TxtIBB208.Location = New System.Drawing.Point(125, 101)
        Me.TxtIBB208.Name = "TxtIBB208"
        Me.TxtIBB208.Size = New System.Drawing.Size(73, 21)
        Me.TxtIBB208.TabIndex = 17
        'L4
        Me.L4.AutoSize = True
        Me.L4.Location = New System.Drawing.Point(30, 104)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(65, 12)
        Me.L4.TabIndex = 16
        Me.L4.Text = "电流变比："
        'TxtUBB208
        Me.TxtUBB208.Location = New System.Drawing.Point(125, 74)
        Me.TxtUBB208.Name = "TxtUBB208"
        Me.TxtUBB208.Size = New System.Drawing.Size(73, 21)
        Me.TxtUBB208.TabIndex = 15
        'L3
        Me.L3.AutoSize = True
        Me.L3.Location = New System.Drawing.Point(30, 77)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(65, 12)
        Me.L3.TabIndex = 14
        Me.L3.Text = "电压变比："
        'TxtI0208
        Me.TxtI0208.Location = New System.Drawing.Point(125, 47)
        Me.TxtI0208.Name = "TxtI0208"
        Me.TxtI0208.Size = New System.Drawing.Size(73, 21)
        Me.TxtI0208.TabIndex = 13
        'L2
        Me.L2.AutoSize = True
        Me.L2.Location = New System.Drawing.Point(6, 50)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(125, 12)
        Me.L2.TabIndex = 12
        Me.L2.Text = "电流量程(5～1000A)："
        'TxtU0208
        Me.TxtU0208.Location = New System.Drawing.Point(125, 20)
        Me.TxtU0208.Name = "TxtU0208"
        Me.TxtU0208.Size = New System.Drawing.Size(73, 21)
        Me.TxtU0208.TabIndex = 11
        'L1
        Me.L1.AutoSize = True
        Me.L1.Location = New System.Drawing.Point(30, 23)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(83, 12)
        Me.L1.TabIndex = 10
        Me.L1.Text = "电压量程(V)："
        'Gbtl208
        Me.Gbtl208.Controls.Add(Me.BtnSetBtl208)
        Me.Gbtl208.Controls.Add(Me.BtnReadBTL208)
        Me.Gbtl208.Controls.Add(Me.CmbSetStopBit208)
        Me.Gbtl208.Controls.Add(Me.LblStopBit)
        Me.Gbtl208.Controls.Add(Me.CmbSetParity208)
        Me.Gbtl208.Controls.Add(Me.Label10)
        Me.Gbtl208.Controls.Add(Me.CmbSetDataBit208)
        Me.Gbtl208.Controls.Add(Me.LblDataBit)
        Me.Gbtl208.Controls.Add(Me.CmbSetBTL208)
        Me.Gbtl208.Controls.Add(Me.Label8)
        Me.Gbtl208.Location = New System.Drawing.Point(3, 40)
        Me.Gbtl208.Name = "Gbtl208"
        Me.Gbtl208.Size = New System.Drawing.Size(205, 153)
        Me.Gbtl208.TabIndex = 1
        Me.Gbtl208.TabStop = False
        'BtnSetBtl208
        Me.BtnSetBtl208.Location = New System.Drawing.Point(119, 117)
        Me.BtnSetBtl208.Name = "BtnSetBtl208"
        Me.BtnSetBtl208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetBtl208.TabIndex = 9
        Me.BtnSetBtl208.Text = "设置"
        Me.BtnSetBtl208.UseVisualStyleBackColor = True
        'BtnReadBTL208
        Me.BtnReadBTL208.Location = New System.Drawing.Point(42, 117)
        Me.BtnReadBTL208.Name = "BtnReadBTL208"
        Me.BtnReadBTL208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadBTL208.TabIndex = 8
        Me.BtnReadBTL208.Text = "读取"
        Me.BtnReadBTL208.UseVisualStyleBackColor = True
        'CmbSetStopBit208
        Me.CmbSetStopBit208.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetStopBit208.FormattingEnabled = True
        Me.CmbSetStopBit208.Location = New System.Drawing.Point(74, 91)
        Me.CmbSetStopBit208.Name = "CmbSetStopBit208"
        Me.CmbSetStopBit208.Size = New System.Drawing.Size(121, 20)
        Me.CmbSetStopBit208.TabIndex = 7
        'LblStopBit
        Me.LblStopBit.AutoSize = True
        Me.LblStopBit.Location = New System.Drawing.Point(15, 94)
        Me.LblStopBit.Name = "LblStopBit"
        Me.LblStopBit.Size = New System.Drawing.Size(53, 12)
        Me.LblStopBit.TabIndex = 6
        Me.LblStopBit.Text = "停止位："
        'CmbSetParity208
        Me.CmbSetParity208.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetParity208.FormattingEnabled = True
        Me.CmbSetParity208.Location = New System.Drawing.Point(74, 39)
        Me.CmbSetParity208.Name = "CmbSetParity208"
        Me.CmbSetParity208.Size = New System.Drawing.Size(121, 20)
        Me.CmbSetParity208.TabIndex = 5
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "校验位："
        'CmbSetDataBit208
        Me.CmbSetDataBit208.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetDataBit208.FormattingEnabled = True
        Me.CmbSetDataBit208.Location = New System.Drawing.Point(74, 65)
        Me.CmbSetDataBit208.Name = "CmbSetDataBit208"
        Me.CmbSetDataBit208.Size = New System.Drawing.Size(121, 20)
        Me.CmbSetDataBit208.TabIndex = 3
        'LblDataBit
        Me.LblDataBit.AutoSize = True
        Me.LblDataBit.Location = New System.Drawing.Point(15, 68)
        Me.LblDataBit.Name = "LblDataBit"
        Me.LblDataBit.Size = New System.Drawing.Size(53, 12)
        Me.LblDataBit.TabIndex = 2
        Me.LblDataBit.Text = "数据位："
        'CmbSetBTL208
        Me.CmbSetBTL208.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL208.FormattingEnabled = True
        Me.CmbSetBTL208.Location = New System.Drawing.Point(74, 13)
        Me.CmbSetBTL208.Name = "CmbSetBTL208"
        Me.CmbSetBTL208.Size = New System.Drawing.Size(121, 20)
        Me.CmbSetBTL208.TabIndex = 1
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "波特率："
        'GAddr208
        Me.GAddr208.Controls.Add(Me.BtnSetAddr208)
        Me.GAddr208.Controls.Add(Me.BtnReadAddr208)
        Me.GAddr208.Controls.Add(Me.TxtSetAddr208)
        Me.GAddr208.Controls.Add(Me.Label7)
        Me.GAddr208.Location = New System.Drawing.Point(217, 11)
        Me.GAddr208.Name = "GAddr208"
        Me.GAddr208.Size = New System.Drawing.Size(211, 70)
        Me.GAddr208.TabIndex = 0
        Me.GAddr208.TabStop = False
        'BtnSetAddr208
        Me.BtnSetAddr208.Location = New System.Drawing.Point(119, 36)
        Me.BtnSetAddr208.Name = "BtnSetAddr208"
        Me.BtnSetAddr208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetAddr208.TabIndex = 5
        Me.BtnSetAddr208.Text = "写地址"
        Me.BtnSetAddr208.UseVisualStyleBackColor = True
        'BtnReadAddr208
        Me.BtnReadAddr208.Location = New System.Drawing.Point(42, 36)
        Me.BtnReadAddr208.Name = "BtnReadAddr208"
        Me.BtnReadAddr208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadAddr208.TabIndex = 4
        Me.BtnReadAddr208.Text = "读地址"
        Me.BtnReadAddr208.UseVisualStyleBackColor = True
        'TxtSetAddr208
        Me.TxtSetAddr208.Location = New System.Drawing.Point(125, 11)
        Me.TxtSetAddr208.Name = "TxtSetAddr208"
        Me.TxtSetAddr208.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr208.TabIndex = 3
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "设备地址(1～247)："
        'TabPage11
        Me.TabPage11.Controls.Add(Me.GroupBox21)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(824, 461)
        Me.TabPage11.TabIndex = 3
        Me.TabPage11.Text = "存储及结算配置"
        Me.TabPage11.UseVisualStyleBackColor = True
        'GroupBox21
        Me.GroupBox21.Controls.Add(Me.TxtSaveTimeNum)
        Me.GroupBox21.Controls.Add(Me.Label5)
        Me.GroupBox21.Controls.Add(Me.Label153)
        Me.GroupBox21.Controls.Add(Me.Label94)
        Me.GroupBox21.Controls.Add(Me.CmdFLSD)
        Me.GroupBox21.Controls.Add(Me.DataGridView1)
        Me.GroupBox21.Controls.Add(Me.CmdSetFL)
        Me.GroupBox21.Controls.Add(Me.CmdReadFL)
        Me.GroupBox21.Controls.Add(Me.Label93)
        Me.GroupBox21.Controls.Add(Me.TxtFLNum)
        Me.GroupBox21.Controls.Add(Me.Label92)
        Me.GroupBox21.Location = New System.Drawing.Point(13, 11)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(531, 428)
        Me.GroupBox21.TabIndex = 135
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "费率时间段设置"
        'TxtSaveTimeNum
        Me.TxtSaveTimeNum.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSaveTimeNum.Location = New System.Drawing.Point(325, 125)
        Me.TxtSaveTimeNum.Name = "TxtSaveTimeNum"
        Me.TxtSaveTimeNum.Size = New System.Drawing.Size(46, 21)
        Me.TxtSaveTimeNum.TabIndex = 289
        Me.TxtSaveTimeNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(323, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(191, 12)
        Me.Label5.TabIndex = 288
        Me.Label5.Text = "负荷记录存储时间间隔(1-60分钟):"
        'Label153
        Me.Label153.AutoSize = True
        Me.Label153.ForeColor = System.Drawing.Color.Red
        Me.Label153.Location = New System.Drawing.Point(23, 48)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(113, 12)
        Me.Label153.TabIndex = 287
        Me.Label153.Text = "99代表该时段未配置"
        'Label94
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(156, 48)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(161, 12)
        Me.Label94.TabIndex = 286
        Me.Label94.Text = "费率:1-4  时:0-23  分:0-59"
        'CmdFLSD
        Me.CmdFLSD.Location = New System.Drawing.Point(189, 17)
        Me.CmdFLSD.Name = "CmdFLSD"
        Me.CmdFLSD.Size = New System.Drawing.Size(68, 26)
        Me.CmdFLSD.TabIndex = 285
        Me.CmdFLSD.Text = "确定"
        Me.CmdFLSD.UseVisualStyleBackColor = True
        'DataGridView1
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.名称, Me.费率, Me.时, Me.分})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridView1.Location = New System.Drawing.Point(7, 72)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(310, 341)
        Me.DataGridView1.TabIndex = 284
        '名称
        Me.名称.HeaderText = "名称"
        Me.名称.Name = "名称"
        Me.名称.Width = 80
        '费率
        Me.费率.HeaderText = "费率"
        Me.费率.Name = "费率"
        Me.费率.Width = 60
        '时
        Me.时.HeaderText = "时/日"
        Me.时.Name = "时"
        Me.时.Width = 60
        '分
        Me.分.HeaderText = "分/时"
        Me.分.Name = "分"
        Me.分.Width = 60
        'CmdSetFL
        Me.CmdSetFL.Location = New System.Drawing.Point(351, 352)
        Me.CmdSetFL.Name = "CmdSetFL"
        Me.CmdSetFL.Size = New System.Drawing.Size(103, 38)
        Me.CmdSetFL.TabIndex = 283
        Me.CmdSetFL.Text = "设置"
        Me.CmdSetFL.UseVisualStyleBackColor = True
        'CmdReadFL
        Me.CmdReadFL.Location = New System.Drawing.Point(351, 292)
        Me.CmdReadFL.Name = "CmdReadFL"
        Me.CmdReadFL.Size = New System.Drawing.Size(103, 38)
        Me.CmdReadFL.TabIndex = 282
        Me.CmdReadFL.Text = "读取"
        Me.CmdReadFL.UseVisualStyleBackColor = True
        'Label93
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(142, 24)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(41, 12)
        Me.Label93.TabIndex = 107
        Me.Label93.Text = "(1-14)"
        'TxtFLNum
        Me.TxtFLNum.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtFLNum.Location = New System.Drawing.Point(90, 20)
        Me.TxtFLNum.Name = "TxtFLNum"
        Me.TxtFLNum.Size = New System.Drawing.Size(46, 21)
        Me.TxtFLNum.TabIndex = 106
        Me.TxtFLNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label92
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(22, 24)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(71, 12)
        Me.Label92.TabIndex = 105
        Me.Label92.Text = "费率时段数:"
        'TimerSave
        Me.TimerSave.Interval = 60000
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.CheckXunHuan)
        Me.GroupBox3.Controls.Add(Me.CmbDtAddr)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.TxtPause)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(164, 1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(523, 45)
        Me.GroupBox3.TabIndex = 106
        Me.GroupBox3.TabStop = False
        'CheckXunHuan
        Me.CheckXunHuan.AutoSize = True
        Me.CheckXunHuan.Location = New System.Drawing.Point(233, 19)
        Me.CheckXunHuan.Name = "CheckXunHuan"
        Me.CheckXunHuan.Size = New System.Drawing.Size(72, 16)
        Me.CheckXunHuan.TabIndex = 18
        Me.CheckXunHuan.Text = "循环检测"
        Me.CheckXunHuan.UseVisualStyleBackColor = True
        'CmbDtAddr
        Me.CmbDtAddr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDtAddr.FormattingEnabled = True
        Me.CmbDtAddr.Location = New System.Drawing.Point(380, 16)
        Me.CmbDtAddr.Name = "CmbDtAddr"
        Me.CmbDtAddr.Size = New System.Drawing.Size(67, 20)
        Me.CmbDtAddr.TabIndex = 17
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(311, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 12)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "检测地址："
        'TxtPause
        Me.TxtPause.Location = New System.Drawing.Point(113, 15)
        Me.TxtPause.Name = "TxtPause"
        Me.TxtPause.Size = New System.Drawing.Size(52, 21)
        Me.TxtPause.TabIndex = 14
        Me.TxtPause.Text = "1"
        Me.TxtPause.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(171, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "秒"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 12)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "通讯延时等待时间："
        'SkinEngine1
        Me.SkinEngine1.__DrawButtonFocusRectangle = True
        Me.SkinEngine1.DisabledButtonTextColor = System.Drawing.Color.Gray
        Me.SkinEngine1.DisabledMenuFontColor = System.Drawing.SystemColors.GrayText
        Me.SkinEngine1.InactiveCaptionColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.SkinEngine1.SerialNumber = ""
        Me.SkinEngine1.SkinFile = Nothing
        'GroupBox4
        Me.GroupBox4.Controls.Add(Me.BtnPort)
        Me.GroupBox4.Controls.Add(Me.CmbCommModel)
        Me.GroupBox4.Controls.Add(Me.TxtPort)
        Me.GroupBox4.Controls.Add(Me.TvwGPRS)
        Me.GroupBox4.Controls.Add(Me.ButnStop)
        Me.GroupBox4.Controls.Add(Me.ButnStartServe)
        Me.GroupBox4.Controls.Add(Me.Label51)
        Me.GroupBox4.Controls.Add(Me.Label52)
        Me.GroupBox4.Controls.Add(Me.TxtServerIP)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(151, 547)
        Me.GroupBox4.TabIndex = 107
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "通讯模式选择"
        'BtnPort
        Me.BtnPort.AutoSize = True
        Me.BtnPort.Location = New System.Drawing.Point(85, 47)
        Me.BtnPort.Name = "BtnPort"
        Me.BtnPort.Size = New System.Drawing.Size(53, 12)
        Me.BtnPort.TabIndex = 115
        Me.BtnPort.TabStop = True
        Me.BtnPort.Text = "串口设置"
        'CmbCommModel
        Me.CmbCommModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCommModel.FormattingEnabled = True
        Me.CmbCommModel.Location = New System.Drawing.Point(18, 21)
        Me.CmbCommModel.Name = "CmbCommModel"
        Me.CmbCommModel.Size = New System.Drawing.Size(121, 20)
        Me.CmbCommModel.TabIndex = 114
        'TxtPort
        Me.TxtPort.Enabled = False
        Me.TxtPort.Location = New System.Drawing.Point(18, 155)
        Me.TxtPort.Name = "TxtPort"
        Me.TxtPort.Size = New System.Drawing.Size(120, 21)
        Me.TxtPort.TabIndex = 112
        Me.TxtPort.Text = "3031"
        Me.TxtPort.Visible = False
        'TvwGPRS
        Me.TvwGPRS.Location = New System.Drawing.Point(13, 151)
        Me.TvwGPRS.Name = "TvwGPRS"
        Me.TvwGPRS.Size = New System.Drawing.Size(130, 390)
        Me.TvwGPRS.TabIndex = 111
        Me.TvwGPRS.Visible = False
        'ButnStop
        Me.ButnStop.Location = New System.Drawing.Point(81, 68)
        Me.ButnStop.Name = "ButnStop"
        Me.ButnStop.Size = New System.Drawing.Size(62, 23)
        Me.ButnStop.TabIndex = 110
        Me.ButnStop.Text = "关闭串口"
        'ButnStartServe
        Me.ButnStartServe.Location = New System.Drawing.Point(13, 68)
        Me.ButnStartServe.Name = "ButnStartServe"
        Me.ButnStartServe.Size = New System.Drawing.Size(62, 23)
        Me.ButnStartServe.TabIndex = 109
        Me.ButnStartServe.Text = "打开串口"
        'Label51
        Me.Label51.AutoSize = True
        Me.Label51.Enabled = False
        Me.Label51.Location = New System.Drawing.Point(18, 136)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(71, 12)
        Me.Label51.TabIndex = 108
        Me.Label51.Text = "服务器端口:"
        Me.Label51.Visible = False
        'Label52
        Me.Label52.AutoSize = True
        Me.Label52.Enabled = False
        Me.Label52.Location = New System.Drawing.Point(19, 94)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(59, 12)
        Me.Label52.TabIndex = 106
        Me.Label52.Text = "服务器IP:"
        Me.Label52.Visible = False
        'TxtServerIP
        Me.TxtServerIP.Enabled = False
        Me.TxtServerIP.Location = New System.Drawing.Point(20, 110)
        Me.TxtServerIP.Name = "TxtServerIP"
        Me.TxtServerIP.Size = New System.Drawing.Size(118, 21)
        Me.TxtServerIP.TabIndex = 107
        Me.TxtServerIP.Text = "192.168.116.31"
        Me.TxtServerIP.Visible = False
        'StatusStrip1
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TL1, Me.TL2, Me.TL3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1028, 22)
        Me.StatusStrip1.TabIndex = 108
        Me.StatusStrip1.Text = "StatusStrip1"
        'TL1
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(53, 17)
        Me.TL1.Text = "服务启动"
        'TL2
        Me.TL2.AutoSize = False
        Me.TL2.Name = "TL2"
        Me.TL2.Size = New System.Drawing.Size(600, 17)
        Me.TL2.Text = "欢迎使用示例厂商 电测控产品  "
        'TL3
        Me.TL3.Name = "TL3"
        Me.TL3.Size = New System.Drawing.Size(65, 17)
        Me.TL3.Text = "当前时间："
        'Timer1
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        'TimSearchData
        Me.TimSearchData.Interval = 2000
        'TimReadData
        Me.TimReadData.Interval = 6000
        'Timer2
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        'LinkLabel1
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(693, 21)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel1.TabIndex = 109
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "查看报文"
        'CmdReadXB2
        Me.CmdReadXB2.Location = New System.Drawing.Point(494, 387)
        Me.CmdReadXB2.Name = "CmdReadXB2"
        Me.CmdReadXB2.Size = New System.Drawing.Size(74, 22)
        Me.CmdReadXB2.TabIndex = 123
        Me.CmdReadXB2.Text = "读取"
        Me.CmdReadXB2.UseVisualStyleBackColor = True
        'FrmDTSD2063000
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 600)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmDTSD2063000"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DTSD206-3000测试"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GSingle.ResumeLayout(False)
        Me.GSingle.PerformLayout()
        Me.PModType.ResumeLayout(False)
        Me.PModType.PerformLayout()
        Me.Pbbh.ResumeLayout(False)
        Me.Pbbh.PerformLayout()
        Me.PUI.ResumeLayout(False)
        Me.PUI.PerformLayout()
        Me.PAddr.ResumeLayout(False)
        Me.PAddr.PerformLayout()
        Me.GMax.ResumeLayout(False)
        Me.GMax.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GSave.ResumeLayout(False)
        Me.GSave.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GI.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Gpara.ResumeLayout(False)
        Me.Gpara.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GclearDN.ResumeLayout(False)
        Me.GclearDN.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.GXZ.ResumeLayout(False)
        Me.GXZ.PerformLayout()
        Me.GPB.ResumeLayout(False)
        Me.GPB.PerformLayout()
        Me.GMCOut.ResumeLayout(False)
        Me.GMCOut.PerformLayout()
        Me.GMC.ResumeLayout(False)
        Me.GMC.PerformLayout()
        Me.Gtime208.ResumeLayout(False)
        Me.Gtime208.PerformLayout()
        Me.GUI208.ResumeLayout(False)
        Me.GUI208.PerformLayout()
        Me.Gbtl208.ResumeLayout(False)
        Me.Gbtl208.PerformLayout()
        Me.GAddr208.ResumeLayout(False)
        Me.GAddr208.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
