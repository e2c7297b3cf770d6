Partial Class FrmEX2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEX2))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.LblModName = New System.Windows.Forms.Label()
        Me.GSingle = New System.Windows.Forms.GroupBox()
        Me.LabelModeName = New System.Windows.Forms.Label()
        Me.LblModeName = New System.Windows.Forms.Label()
        Me.PAddr = New System.Windows.Forms.Panel()
        Me.TxtAddr = New System.Windows.Forms.TextBox()
        Me.LblAddr = New System.Windows.Forms.Label()
        Me.LabelBBH = New System.Windows.Forms.Label()
        Me.LblBBH = New System.Windows.Forms.Label()
        Me.PUI = New System.Windows.Forms.Panel()
        Me.TxtIbb = New System.Windows.Forms.TextBox()
        Me.LblIbb = New System.Windows.Forms.Label()
        Me.TxtI0 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtUbb = New System.Windows.Forms.TextBox()
        Me.LblUbb = New System.Windows.Forms.Label()
        Me.TxtU0 = New System.Windows.Forms.TextBox()
        Me.LblI0 = New System.Windows.Forms.Label()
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
        Me.Label28 = New System.Windows.Forms.Label()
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
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Gpara = New System.Windows.Forms.GroupBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Txt645Addr = New System.Windows.Forms.TextBox()
        Me.BtnSet645Addr115 = New System.Windows.Forms.Button()
        Me.BtnRead645Addr115 = New System.Windows.Forms.Button()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Gtime208 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.BtnSetTime208 = New System.Windows.Forms.Button()
        Me.BtnReadTime208 = New System.Windows.Forms.Button()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.TxtSecond = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TxtMinute = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtHour = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtDay = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtMonth = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtYear = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.ChkZX = New System.Windows.Forms.CheckBox()
        Me.ChkShow = New System.Windows.Forms.CheckBox()
        Me.TxtLX = New System.Windows.Forms.TextBox()
        Me.ChkLX = New System.Windows.Forms.CheckBox()
        Me.LblDemandMeterTime = New System.Windows.Forms.Label()
        Me.ChkWarnData = New System.Windows.Forms.CheckBox()
        Me.ChkWarnKG = New System.Windows.Forms.CheckBox()
        Me.ChkWarn = New System.Windows.Forms.CheckBox()
        Me.BtnSetPara = New System.Windows.Forms.Button()
        Me.BtnReadPara = New System.Windows.Forms.Button()
        Me.TxtUpdateTime = New System.Windows.Forms.TextBox()
        Me.LblSetMC = New System.Windows.Forms.Label()
        Me.TxtSetIbb = New System.Windows.Forms.TextBox()
        Me.LblSetIB = New System.Windows.Forms.Label()
        Me.TxtSetUbb = New System.Windows.Forms.TextBox()
        Me.LblSetUbb = New System.Windows.Forms.Label()
        Me.CmbSetVerfy = New System.Windows.Forms.ComboBox()
        Me.LblSetVerfy = New System.Windows.Forms.Label()
        Me.CmbSetBTL = New System.Windows.Forms.ComboBox()
        Me.LblSetBTL = New System.Windows.Forms.Label()
        Me.TxtSetAddr = New System.Windows.Forms.TextBox()
        Me.LblSetAddr = New System.Windows.Forms.Label()
        Me.TxtBGLight = New System.Windows.Forms.TextBox()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TxtSetDND5 = New System.Windows.Forms.TextBox()
        Me.TxtSetDND4 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GclearDN = New System.Windows.Forms.GroupBox()
        Me.LblClearDN4 = New System.Windows.Forms.LinkLabel()
        Me.LblClearDN3 = New System.Windows.Forms.LinkLabel()
        Me.LblClearDN2 = New System.Windows.Forms.LinkLabel()
        Me.LblClearDN1 = New System.Windows.Forms.LinkLabel()
        Me.LblClearDN0 = New System.Windows.Forms.LinkLabel()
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
        Me.BtnSetPWD = New System.Windows.Forms.Button()
        Me.TxtPWD = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtnReadWarn = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LVWarn = New System.Windows.Forms.ListView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GJDQ = New System.Windows.Forms.GroupBox()
        Me.ChkFW = New System.Windows.Forms.CheckBox()
        Me.BtnSetJDQ = New System.Windows.Forms.Button()
        Me.BtnReadJDQ = New System.Windows.Forms.Button()
        Me.TxtMC = New System.Windows.Forms.TextBox()
        Me.LblMC = New System.Windows.Forms.Label()
        Me.ChkYX = New System.Windows.Forms.CheckBox()
        Me.ChkDP = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CBWarn = New System.Windows.Forms.CheckedListBox()
        Me.TxtFWYS = New System.Windows.Forms.TextBox()
        Me.TxtCFYS = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.CmbJDQ = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TxtWarnx56 = New System.Windows.Forms.TextBox()
        Me.TxtWarns56 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TxtWarnx55 = New System.Windows.Forms.TextBox()
        Me.TxtWarnx54 = New System.Windows.Forms.TextBox()
        Me.TxtWarnx53 = New System.Windows.Forms.TextBox()
        Me.TxtWarns55 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TxtWarns54 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TxtWarns53 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.BtnSetSX = New System.Windows.Forms.Button()
        Me.BtnReadSX = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TxtWarnx52 = New System.Windows.Forms.TextBox()
        Me.TxtWarnx51 = New System.Windows.Forms.TextBox()
        Me.TxtWarnx50 = New System.Windows.Forms.TextBox()
        Me.TxtWarns52 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TxtWarns51 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TxtWarns50 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GKG = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GKGOut = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.POutOn1 = New System.Windows.Forms.PictureBox()
        Me.POutOff0 = New System.Windows.Forms.PictureBox()
        Me.POutOn0 = New System.Windows.Forms.PictureBox()
        Me.POutOff1 = New System.Windows.Forms.PictureBox()
        Me.GKGIN = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.PINOff1 = New System.Windows.Forms.PictureBox()
        Me.PINOn0 = New System.Windows.Forms.PictureBox()
        Me.PINOn1 = New System.Windows.Forms.PictureBox()
        Me.PINOff0 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckXunHuan = New System.Windows.Forms.CheckBox()
        Me.CmbDtAddr = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtPause = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TL3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimReadData = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CmbCommModel = New System.Windows.Forms.ComboBox()
        Me.TimerSave = New System.Windows.Forms.Timer(Me.components)
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine()
        Me.BtnPort = New System.Windows.Forms.LinkLabel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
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
        Me.TimSearchData = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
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
        Me.TabPage3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Gpara.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.Gtime208.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GclearDN.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GJDQ.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GKG.SuspendLayout()
        Me.GKGOut.SuspendLayout()
        CType(Me.POutOn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POutOff0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POutOn0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POutOff1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GKGIN.SuspendLayout()
        CType(Me.PINOff1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOn0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOff0, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TabControl1.Size = New System.Drawing.Size(852, 484)
        Me.TabControl1.TabIndex = 121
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
        Me.LblModName.Text = "XYDG-DTSD206"
        '
        'GSingle
        '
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
        'LabelModeName
        '
        Me.LabelModeName.AutoSize = True
        Me.LabelModeName.Location = New System.Drawing.Point(301, 111)
        Me.LabelModeName.Name = "LabelModeName"
        Me.LabelModeName.Size = New System.Drawing.Size(29, 12)
        Me.LabelModeName.TabIndex = 24
        Me.LabelModeName.Text = "****"
        Me.LabelModeName.Visible = False
        '
        'LblModeName
        '
        Me.LblModeName.AutoSize = True
        Me.LblModeName.Location = New System.Drawing.Point(242, 111)
        Me.LblModeName.Name = "LblModeName"
        Me.LblModeName.Size = New System.Drawing.Size(65, 12)
        Me.LblModeName.TabIndex = 23
        Me.LblModeName.Text = "设备名称："
        Me.LblModeName.Visible = False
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
        Me.TabControl2.Location = New System.Drawing.Point(6, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(822, 453)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage4
        '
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
        Me.LvDN.Size = New System.Drawing.Size(391, 278)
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
        Me.BtnStopGather.Text = "停止自动采集"
        Me.BtnStopGather.UseVisualStyleBackColor = True
        '
        'BtnStartGather
        '
        Me.BtnStartGather.Location = New System.Drawing.Point(526, 302)
        Me.BtnStartGather.Name = "BtnStartGather"
        Me.BtnStartGather.Size = New System.Drawing.Size(85, 29)
        Me.BtnStartGather.TabIndex = 109
        Me.BtnStartGather.Text = "开始自动采集"
        Me.BtnStartGather.UseVisualStyleBackColor = True
        '
        'LblDCS
        '
        Me.LblDCS.AutoSize = True
        Me.LblDCS.Location = New System.Drawing.Point(6, 3)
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
        Me.LVDCS.Location = New System.Drawing.Point(6, 18)
        Me.LVDCS.Name = "LVDCS"
        Me.LVDCS.Size = New System.Drawing.Size(405, 401)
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
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Location = New System.Drawing.Point(6, 3)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(832, 445)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Gpara)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(824, 419)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "参数设置"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Gpara
        '
        Me.Gpara.Controls.Add(Me.GroupBox19)
        Me.Gpara.Controls.Add(Me.Gtime208)
        Me.Gpara.Controls.Add(Me.GroupBox6)
        Me.Gpara.Location = New System.Drawing.Point(3, 3)
        Me.Gpara.Name = "Gpara"
        Me.Gpara.Size = New System.Drawing.Size(818, 417)
        Me.Gpara.TabIndex = 0
        Me.Gpara.TabStop = False
        Me.Gpara.Text = "基本参数配置"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Txt645Addr)
        Me.GroupBox19.Controls.Add(Me.BtnSet645Addr115)
        Me.GroupBox19.Controls.Add(Me.BtnRead645Addr115)
        Me.GroupBox19.Controls.Add(Me.Label100)
        Me.GroupBox19.Location = New System.Drawing.Point(386, 157)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(338, 82)
        Me.GroupBox19.TabIndex = 36
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "645地址"
        '
        'Txt645Addr
        '
        Me.Txt645Addr.Location = New System.Drawing.Point(72, 13)
        Me.Txt645Addr.Name = "Txt645Addr"
        Me.Txt645Addr.Size = New System.Drawing.Size(204, 21)
        Me.Txt645Addr.TabIndex = 24
        '
        'BtnSet645Addr115
        '
        Me.BtnSet645Addr115.Location = New System.Drawing.Point(168, 46)
        Me.BtnSet645Addr115.Name = "BtnSet645Addr115"
        Me.BtnSet645Addr115.Size = New System.Drawing.Size(54, 23)
        Me.BtnSet645Addr115.TabIndex = 23
        Me.BtnSet645Addr115.Text = "设置"
        Me.BtnSet645Addr115.UseVisualStyleBackColor = True
        '
        'BtnRead645Addr115
        '
        Me.BtnRead645Addr115.Location = New System.Drawing.Point(101, 46)
        Me.BtnRead645Addr115.Name = "BtnRead645Addr115"
        Me.BtnRead645Addr115.Size = New System.Drawing.Size(54, 23)
        Me.BtnRead645Addr115.TabIndex = 22
        Me.BtnRead645Addr115.Text = "读取"
        Me.BtnRead645Addr115.UseVisualStyleBackColor = True
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(7, 18)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(59, 12)
        Me.Label100.TabIndex = 4
        Me.Label100.Text = "645地址："
        '
        'Gtime208
        '
        Me.Gtime208.Controls.Add(Me.Label20)
        Me.Gtime208.Controls.Add(Me.BtnSetTime208)
        Me.Gtime208.Controls.Add(Me.BtnReadTime208)
        Me.Gtime208.Controls.Add(Me.RadioButton4)
        Me.Gtime208.Controls.Add(Me.RadioButton3)
        Me.Gtime208.Controls.Add(Me.TxtSecond)
        Me.Gtime208.Controls.Add(Me.Label30)
        Me.Gtime208.Controls.Add(Me.TxtMinute)
        Me.Gtime208.Controls.Add(Me.Label29)
        Me.Gtime208.Controls.Add(Me.TxtHour)
        Me.Gtime208.Controls.Add(Me.Label22)
        Me.Gtime208.Controls.Add(Me.TxtDay)
        Me.Gtime208.Controls.Add(Me.Label26)
        Me.Gtime208.Controls.Add(Me.TxtMonth)
        Me.Gtime208.Controls.Add(Me.Label23)
        Me.Gtime208.Controls.Add(Me.TxtYear)
        Me.Gtime208.Controls.Add(Me.Label31)
        Me.Gtime208.Location = New System.Drawing.Point(386, 20)
        Me.Gtime208.Name = "Gtime208"
        Me.Gtime208.Size = New System.Drawing.Size(338, 115)
        Me.Gtime208.TabIndex = 35
        Me.Gtime208.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(13, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 12)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = "20"
        '
        'BtnSetTime208
        '
        Me.BtnSetTime208.Location = New System.Drawing.Point(265, 74)
        Me.BtnSetTime208.Name = "BtnSetTime208"
        Me.BtnSetTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetTime208.TabIndex = 29
        Me.BtnSetTime208.Text = "设置"
        Me.BtnSetTime208.UseVisualStyleBackColor = True
        '
        'BtnReadTime208
        '
        Me.BtnReadTime208.Location = New System.Drawing.Point(199, 74)
        Me.BtnReadTime208.Name = "BtnReadTime208"
        Me.BtnReadTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadTime208.TabIndex = 28
        Me.BtnReadTime208.Text = "读取"
        Me.BtnReadTime208.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(114, 77)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(83, 16)
        Me.RadioButton4.TabIndex = 27
        Me.RadioButton4.Text = "自定义时间"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(20, 77)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton3.TabIndex = 26
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "系统时间"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'TxtSecond
        '
        Me.TxtSecond.Location = New System.Drawing.Point(161, 47)
        Me.TxtSecond.Name = "TxtSecond"
        Me.TxtSecond.Size = New System.Drawing.Size(47, 21)
        Me.TxtSecond.TabIndex = 24
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(205, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(17, 12)
        Me.Label30.TabIndex = 25
        Me.Label30.Text = "秒"
        '
        'TxtMinute
        '
        Me.TxtMinute.Location = New System.Drawing.Point(88, 47)
        Me.TxtMinute.Name = "TxtMinute"
        Me.TxtMinute.Size = New System.Drawing.Size(47, 21)
        Me.TxtMinute.TabIndex = 22
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(138, 50)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 12)
        Me.Label29.TabIndex = 23
        Me.Label29.Text = "分"
        '
        'TxtHour
        '
        Me.TxtHour.Location = New System.Drawing.Point(18, 47)
        Me.TxtHour.Name = "TxtHour"
        Me.TxtHour.Size = New System.Drawing.Size(47, 21)
        Me.TxtHour.TabIndex = 20
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(65, 51)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(17, 12)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "时"
        '
        'TxtDay
        '
        Me.TxtDay.Location = New System.Drawing.Point(161, 16)
        Me.TxtDay.Name = "TxtDay"
        Me.TxtDay.Size = New System.Drawing.Size(47, 21)
        Me.TxtDay.TabIndex = 16
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(211, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 12)
        Me.Label26.TabIndex = 17
        Me.Label26.Text = "日"
        '
        'TxtMonth
        '
        Me.TxtMonth.Location = New System.Drawing.Point(88, 16)
        Me.TxtMonth.Name = "TxtMonth"
        Me.TxtMonth.Size = New System.Drawing.Size(47, 21)
        Me.TxtMonth.TabIndex = 14
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(138, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 12)
        Me.Label23.TabIndex = 15
        Me.Label23.Text = "月"
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(34, 16)
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(28, 21)
        Me.TxtYear.TabIndex = 12
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(59, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(17, 12)
        Me.Label31.TabIndex = 13
        Me.Label31.Text = "年"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ChkZX)
        Me.GroupBox6.Controls.Add(Me.ChkShow)
        Me.GroupBox6.Controls.Add(Me.TxtLX)
        Me.GroupBox6.Controls.Add(Me.ChkLX)
        Me.GroupBox6.Controls.Add(Me.LblDemandMeterTime)
        Me.GroupBox6.Controls.Add(Me.ChkWarnData)
        Me.GroupBox6.Controls.Add(Me.ChkWarnKG)
        Me.GroupBox6.Controls.Add(Me.ChkWarn)
        Me.GroupBox6.Controls.Add(Me.BtnSetPara)
        Me.GroupBox6.Controls.Add(Me.BtnReadPara)
        Me.GroupBox6.Controls.Add(Me.TxtUpdateTime)
        Me.GroupBox6.Controls.Add(Me.LblSetMC)
        Me.GroupBox6.Controls.Add(Me.TxtSetIbb)
        Me.GroupBox6.Controls.Add(Me.LblSetIB)
        Me.GroupBox6.Controls.Add(Me.TxtSetUbb)
        Me.GroupBox6.Controls.Add(Me.LblSetUbb)
        Me.GroupBox6.Controls.Add(Me.CmbSetVerfy)
        Me.GroupBox6.Controls.Add(Me.LblSetVerfy)
        Me.GroupBox6.Controls.Add(Me.CmbSetBTL)
        Me.GroupBox6.Controls.Add(Me.LblSetBTL)
        Me.GroupBox6.Controls.Add(Me.TxtSetAddr)
        Me.GroupBox6.Controls.Add(Me.LblSetAddr)
        Me.GroupBox6.Controls.Add(Me.TxtBGLight)
        Me.GroupBox6.Location = New System.Drawing.Point(0, 15)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(370, 382)
        Me.GroupBox6.TabIndex = 34
        Me.GroupBox6.TabStop = False
        '
        'ChkZX
        '
        Me.ChkZX.AutoSize = True
        Me.ChkZX.Location = New System.Drawing.Point(58, 327)
        Me.ChkZX.Name = "ChkZX"
        Me.ChkZX.Size = New System.Drawing.Size(264, 16)
        Me.ChkZX.TabIndex = 60
        Me.ChkZX.Text = "电量直显，选中时不按直显方式处理电量数据"
        Me.ChkZX.UseVisualStyleBackColor = True
        Me.ChkZX.Visible = False
        '
        'ChkShow
        '
        Me.ChkShow.AutoSize = True
        Me.ChkShow.Checked = True
        Me.ChkShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkShow.Location = New System.Drawing.Point(58, 239)
        Me.ChkShow.Name = "ChkShow"
        Me.ChkShow.Size = New System.Drawing.Size(264, 16)
        Me.ChkShow.TabIndex = 59
        Me.ChkShow.Text = "显示无功功率、视在功率和频率，选中为显示"
        Me.ChkShow.UseVisualStyleBackColor = True
        Me.ChkShow.Visible = False
        '
        'TxtLX
        '
        Me.TxtLX.Location = New System.Drawing.Point(211, 203)
        Me.TxtLX.Name = "TxtLX"
        Me.TxtLX.Size = New System.Drawing.Size(100, 21)
        Me.TxtLX.TabIndex = 58
        Me.TxtLX.Visible = False
        '
        'ChkLX
        '
        Me.ChkLX.AutoSize = True
        Me.ChkLX.Checked = True
        Me.ChkLX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkLX.Location = New System.Drawing.Point(1, 205)
        Me.ChkLX.Name = "ChkLX"
        Me.ChkLX.Size = New System.Drawing.Size(204, 16)
        Me.ChkLX.TabIndex = 57
        Me.ChkLX.Text = "轮显时间(选中为轮显(1～5秒))："
        Me.ChkLX.UseVisualStyleBackColor = True
        Me.ChkLX.Visible = False
        '
        'LblDemandMeterTime
        '
        Me.LblDemandMeterTime.AutoSize = True
        Me.LblDemandMeterTime.Location = New System.Drawing.Point(56, 179)
        Me.LblDemandMeterTime.Name = "LblDemandMeterTime"
        Me.LblDemandMeterTime.Size = New System.Drawing.Size(149, 12)
        Me.LblDemandMeterTime.TabIndex = 55
        Me.LblDemandMeterTime.Text = "背光点亮时间(0～100秒)："
        Me.LblDemandMeterTime.Visible = False
        '
        'ChkWarnData
        '
        Me.ChkWarnData.AutoSize = True
        Me.ChkWarnData.Checked = True
        Me.ChkWarnData.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkWarnData.Location = New System.Drawing.Point(58, 305)
        Me.ChkWarnData.Name = "ChkWarnData"
        Me.ChkWarnData.Size = New System.Drawing.Size(276, 16)
        Me.ChkWarnData.TabIndex = 53
        Me.ChkWarnData.Text = "报警上下限按有符号数处理，选中为按有符号数"
        Me.ChkWarnData.UseVisualStyleBackColor = True
        Me.ChkWarnData.Visible = False
        '
        'ChkWarnKG
        '
        Me.ChkWarnKG.AutoSize = True
        Me.ChkWarnKG.Checked = True
        Me.ChkWarnKG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkWarnKG.Location = New System.Drawing.Point(58, 283)
        Me.ChkWarnKG.Name = "ChkWarnKG"
        Me.ChkWarnKG.Size = New System.Drawing.Size(258, 16)
        Me.ChkWarnKG.TabIndex = 52
        Me.ChkWarnKG.Text = "允许开关量变位报警自动上传,，选中为允许"
        Me.ChkWarnKG.UseVisualStyleBackColor = True
        Me.ChkWarnKG.Visible = False
        '
        'ChkWarn
        '
        Me.ChkWarn.AutoSize = True
        Me.ChkWarn.Checked = True
        Me.ChkWarn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkWarn.Location = New System.Drawing.Point(58, 261)
        Me.ChkWarn.Name = "ChkWarn"
        Me.ChkWarn.Size = New System.Drawing.Size(216, 16)
        Me.ChkWarn.TabIndex = 51
        Me.ChkWarn.Text = "允许越限报警自动上传，选中为允许"
        Me.ChkWarn.UseVisualStyleBackColor = True
        Me.ChkWarn.Visible = False
        '
        'BtnSetPara
        '
        Me.BtnSetPara.Location = New System.Drawing.Point(207, 349)
        Me.BtnSetPara.Name = "BtnSetPara"
        Me.BtnSetPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetPara.TabIndex = 46
        Me.BtnSetPara.Text = "设置"
        Me.BtnSetPara.UseVisualStyleBackColor = True
        '
        'BtnReadPara
        '
        Me.BtnReadPara.Location = New System.Drawing.Point(73, 349)
        Me.BtnReadPara.Name = "BtnReadPara"
        Me.BtnReadPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadPara.TabIndex = 45
        Me.BtnReadPara.Text = "读取"
        Me.BtnReadPara.UseVisualStyleBackColor = True
        '
        'TxtUpdateTime
        '
        Me.TxtUpdateTime.Location = New System.Drawing.Point(211, 149)
        Me.TxtUpdateTime.Name = "TxtUpdateTime"
        Me.TxtUpdateTime.Size = New System.Drawing.Size(73, 21)
        Me.TxtUpdateTime.TabIndex = 44
        Me.TxtUpdateTime.Text = "50"
        '
        'LblSetMC
        '
        Me.LblSetMC.AutoSize = True
        Me.LblSetMC.Location = New System.Drawing.Point(20, 152)
        Me.LblSetMC.Name = "LblSetMC"
        Me.LblSetMC.Size = New System.Drawing.Size(185, 12)
        Me.LblSetMC.TabIndex = 43
        Me.LblSetMC.Text = "实时数据更新周期(40～1000ms)："
        '
        'TxtSetIbb
        '
        Me.TxtSetIbb.Location = New System.Drawing.Point(211, 122)
        Me.TxtSetIbb.Name = "TxtSetIbb"
        Me.TxtSetIbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb.TabIndex = 42
        Me.TxtSetIbb.Text = "1"
        '
        'LblSetIB
        '
        Me.LblSetIB.AutoSize = True
        Me.LblSetIB.Location = New System.Drawing.Point(86, 125)
        Me.LblSetIB.Name = "LblSetIB"
        Me.LblSetIB.Size = New System.Drawing.Size(119, 12)
        Me.LblSetIB.TabIndex = 41
        Me.LblSetIB.Text = "电流变比(1～2000)："
        '
        'TxtSetUbb
        '
        Me.TxtSetUbb.Location = New System.Drawing.Point(211, 95)
        Me.TxtSetUbb.Name = "TxtSetUbb"
        Me.TxtSetUbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetUbb.TabIndex = 40
        Me.TxtSetUbb.Text = "1"
        '
        'LblSetUbb
        '
        Me.LblSetUbb.AutoSize = True
        Me.LblSetUbb.Location = New System.Drawing.Point(86, 98)
        Me.LblSetUbb.Name = "LblSetUbb"
        Me.LblSetUbb.Size = New System.Drawing.Size(119, 12)
        Me.LblSetUbb.TabIndex = 39
        Me.LblSetUbb.Text = "电压变比(1～1000)："
        '
        'CmbSetVerfy
        '
        Me.CmbSetVerfy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy.FormattingEnabled = True
        Me.CmbSetVerfy.Location = New System.Drawing.Point(211, 69)
        Me.CmbSetVerfy.Name = "CmbSetVerfy"
        Me.CmbSetVerfy.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetVerfy.TabIndex = 38
        '
        'LblSetVerfy
        '
        Me.LblSetVerfy.AutoSize = True
        Me.LblSetVerfy.Location = New System.Drawing.Point(140, 76)
        Me.LblSetVerfy.Name = "LblSetVerfy"
        Me.LblSetVerfy.Size = New System.Drawing.Size(65, 12)
        Me.LblSetVerfy.TabIndex = 37
        Me.LblSetVerfy.Text = "通讯校验："
        '
        'CmbSetBTL
        '
        Me.CmbSetBTL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL.FormattingEnabled = True
        Me.CmbSetBTL.Location = New System.Drawing.Point(211, 43)
        Me.CmbSetBTL.Name = "CmbSetBTL"
        Me.CmbSetBTL.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetBTL.TabIndex = 36
        '
        'LblSetBTL
        '
        Me.LblSetBTL.AutoSize = True
        Me.LblSetBTL.Location = New System.Drawing.Point(128, 50)
        Me.LblSetBTL.Name = "LblSetBTL"
        Me.LblSetBTL.Size = New System.Drawing.Size(77, 12)
        Me.LblSetBTL.TabIndex = 35
        Me.LblSetBTL.Text = "通讯波特率："
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(211, 16)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 34
        '
        'LblSetAddr
        '
        Me.LblSetAddr.AutoSize = True
        Me.LblSetAddr.Location = New System.Drawing.Point(92, 22)
        Me.LblSetAddr.Name = "LblSetAddr"
        Me.LblSetAddr.Size = New System.Drawing.Size(113, 12)
        Me.LblSetAddr.TabIndex = 33
        Me.LblSetAddr.Text = "设备地址(1～247)："
        '
        'TxtBGLight
        '
        Me.TxtBGLight.Location = New System.Drawing.Point(211, 176)
        Me.TxtBGLight.Name = "TxtBGLight"
        Me.TxtBGLight.Size = New System.Drawing.Size(100, 21)
        Me.TxtBGLight.TabIndex = 56
        Me.TxtBGLight.Visible = False
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.GroupBox1)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(824, 419)
        Me.TabPage9.TabIndex = 5
        Me.TabPage9.Text = "电能设置"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.BtnSetPWD)
        Me.GroupBox1.Controls.Add(Me.TxtPWD)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(83, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(379, 277)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "电能读取和设置"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TxtSetDND5)
        Me.Panel1.Controls.Add(Me.TxtSetDND4)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.GclearDN)
        Me.Panel1.Controls.Add(Me.BtnReadDND)
        Me.Panel1.Controls.Add(Me.TxtSetDND0)
        Me.Panel1.Controls.Add(Me.TxtSetDND3)
        Me.Panel1.Controls.Add(Me.Label76)
        Me.Panel1.Controls.Add(Me.TxtSetDND2)
        Me.Panel1.Controls.Add(Me.LblDN0)
        Me.Panel1.Controls.Add(Me.TxtSetDND1)
        Me.Panel1.Controls.Add(Me.Label56)
        Me.Panel1.Controls.Add(Me.LblDN1)
        Me.Panel1.Controls.Add(Me.LblDN3)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.LblDN2)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(6, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(367, 216)
        Me.Panel1.TabIndex = 8
        '
        'TxtSetDND5
        '
        Me.TxtSetDND5.Location = New System.Drawing.Point(96, 144)
        Me.TxtSetDND5.Name = "TxtSetDND5"
        Me.TxtSetDND5.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND5.TabIndex = 81
        '
        'TxtSetDND4
        '
        Me.TxtSetDND4.Location = New System.Drawing.Point(96, 117)
        Me.TxtSetDND4.Name = "TxtSetDND4"
        Me.TxtSetDND4.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND4.TabIndex = 78
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(21, 121)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 12)
        Me.Label8.TabIndex = 77
        Me.Label8.Text = "总有功电能："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(185, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 12)
        Me.Label9.TabIndex = 79
        Me.Label9.Text = "kWh"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(185, 148)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 12)
        Me.Label10.TabIndex = 82
        Me.Label10.Text = "kvarh"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(21, 148)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 12)
        Me.Label12.TabIndex = 80
        Me.Label12.Text = "总无功电能："
        '
        'GclearDN
        '
        Me.GclearDN.Controls.Add(Me.LblClearDN4)
        Me.GclearDN.Controls.Add(Me.LblClearDN3)
        Me.GclearDN.Controls.Add(Me.LblClearDN2)
        Me.GclearDN.Controls.Add(Me.LblClearDN1)
        Me.GclearDN.Controls.Add(Me.LblClearDN0)
        Me.GclearDN.Location = New System.Drawing.Point(225, 4)
        Me.GclearDN.Name = "GclearDN"
        Me.GclearDN.Size = New System.Drawing.Size(130, 148)
        Me.GclearDN.TabIndex = 67
        Me.GclearDN.TabStop = False
        Me.GclearDN.Text = "清除电能"
        '
        'LblClearDN4
        '
        Me.LblClearDN4.AutoSize = True
        Me.LblClearDN4.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblClearDN4.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN4.Location = New System.Drawing.Point(6, 113)
        Me.LblClearDN4.Name = "LblClearDN4"
        Me.LblClearDN4.Size = New System.Drawing.Size(91, 14)
        Me.LblClearDN4.TabIndex = 4
        Me.LblClearDN4.TabStop = True
        Me.LblClearDN4.Text = "清除全部电能"
        '
        'LblClearDN3
        '
        Me.LblClearDN3.AutoSize = True
        Me.LblClearDN3.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN3.Location = New System.Drawing.Point(6, 89)
        Me.LblClearDN3.Name = "LblClearDN3"
        Me.LblClearDN3.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN3.TabIndex = 3
        Me.LblClearDN3.TabStop = True
        Me.LblClearDN3.Text = "清除反向无功电能"
        '
        'LblClearDN2
        '
        Me.LblClearDN2.AutoSize = True
        Me.LblClearDN2.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN2.Location = New System.Drawing.Point(6, 65)
        Me.LblClearDN2.Name = "LblClearDN2"
        Me.LblClearDN2.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN2.TabIndex = 2
        Me.LblClearDN2.TabStop = True
        Me.LblClearDN2.Text = "清除正向无功电能"
        '
        'LblClearDN1
        '
        Me.LblClearDN1.AutoSize = True
        Me.LblClearDN1.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN1.Location = New System.Drawing.Point(6, 41)
        Me.LblClearDN1.Name = "LblClearDN1"
        Me.LblClearDN1.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN1.TabIndex = 1
        Me.LblClearDN1.TabStop = True
        Me.LblClearDN1.Text = "清除反向有功电能"
        '
        'LblClearDN0
        '
        Me.LblClearDN0.AutoSize = True
        Me.LblClearDN0.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN0.Location = New System.Drawing.Point(6, 17)
        Me.LblClearDN0.Name = "LblClearDN0"
        Me.LblClearDN0.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN0.TabIndex = 0
        Me.LblClearDN0.TabStop = True
        Me.LblClearDN0.Text = "清除正向有功电能"
        '
        'BtnReadDND
        '
        Me.BtnReadDND.Location = New System.Drawing.Point(107, 171)
        Me.BtnReadDND.Name = "BtnReadDND"
        Me.BtnReadDND.Size = New System.Drawing.Size(75, 24)
        Me.BtnReadDND.TabIndex = 59
        Me.BtnReadDND.Text = "读取"
        Me.BtnReadDND.UseVisualStyleBackColor = True
        '
        'TxtSetDND0
        '
        Me.TxtSetDND0.Location = New System.Drawing.Point(96, 8)
        Me.TxtSetDND0.Name = "TxtSetDND0"
        Me.TxtSetDND0.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND0.TabIndex = 47
        '
        'TxtSetDND3
        '
        Me.TxtSetDND3.Location = New System.Drawing.Point(96, 89)
        Me.TxtSetDND3.Name = "TxtSetDND3"
        Me.TxtSetDND3.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND3.TabIndex = 74
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(185, 12)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(23, 12)
        Me.Label76.TabIndex = 48
        Me.Label76.Text = "kWh"
        '
        'TxtSetDND2
        '
        Me.TxtSetDND2.Location = New System.Drawing.Point(96, 62)
        Me.TxtSetDND2.Name = "TxtSetDND2"
        Me.TxtSetDND2.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND2.TabIndex = 71
        '
        'LblDN0
        '
        Me.LblDN0.AutoSize = True
        Me.LblDN0.Location = New System.Drawing.Point(9, 12)
        Me.LblDN0.Name = "LblDN0"
        Me.LblDN0.Size = New System.Drawing.Size(89, 12)
        Me.LblDN0.TabIndex = 46
        Me.LblDN0.Text = "正向有功电能："
        '
        'TxtSetDND1
        '
        Me.TxtSetDND1.Location = New System.Drawing.Point(96, 35)
        Me.TxtSetDND1.Name = "TxtSetDND1"
        Me.TxtSetDND1.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND1.TabIndex = 68
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(185, 93)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(35, 12)
        Me.Label56.TabIndex = 75
        Me.Label56.Text = "kvarh"
        '
        'LblDN1
        '
        Me.LblDN1.AutoSize = True
        Me.LblDN1.Location = New System.Drawing.Point(9, 39)
        Me.LblDN1.Name = "LblDN1"
        Me.LblDN1.Size = New System.Drawing.Size(89, 12)
        Me.LblDN1.TabIndex = 67
        Me.LblDN1.Text = "反向有功电能："
        '
        'LblDN3
        '
        Me.LblDN3.AutoSize = True
        Me.LblDN3.Location = New System.Drawing.Point(9, 93)
        Me.LblDN3.Name = "LblDN3"
        Me.LblDN3.Size = New System.Drawing.Size(89, 12)
        Me.LblDN3.TabIndex = 73
        Me.LblDN3.Text = "反向无功电能："
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(185, 39)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(23, 12)
        Me.Label60.TabIndex = 69
        Me.Label60.Text = "kWh"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(185, 66)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(35, 12)
        Me.Label58.TabIndex = 72
        Me.Label58.Text = "kvarh"
        '
        'LblDN2
        '
        Me.LblDN2.AutoSize = True
        Me.LblDN2.Location = New System.Drawing.Point(9, 66)
        Me.LblDN2.Name = "LblDN2"
        Me.LblDN2.Size = New System.Drawing.Size(89, 12)
        Me.LblDN2.TabIndex = 70
        Me.LblDN2.Text = "正向无功电能："
        '
        'BtnSetPWD
        '
        Me.BtnSetPWD.Location = New System.Drawing.Point(293, 20)
        Me.BtnSetPWD.Name = "BtnSetPWD"
        Me.BtnSetPWD.Size = New System.Drawing.Size(48, 23)
        Me.BtnSetPWD.TabIndex = 6
        Me.BtnSetPWD.Text = "设置"
        Me.BtnSetPWD.UseVisualStyleBackColor = True
        '
        'TxtPWD
        '
        Me.TxtPWD.Location = New System.Drawing.Point(177, 21)
        Me.TxtPWD.Name = "TxtPWD"
        Me.TxtPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPWD.Size = New System.Drawing.Size(110, 21)
        Me.TxtPWD.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "请输入设置电能时所需密码："
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Button2)
        Me.TabPage8.Controls.Add(Me.Button1)
        Me.TabPage8.Controls.Add(Me.BtnReadWarn)
        Me.TabPage8.Controls.Add(Me.Label7)
        Me.TabPage8.Controls.Add(Me.LVWarn)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(824, 419)
        Me.TabPage8.TabIndex = 3
        Me.TabPage8.Text = "越限显示"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(366, 116)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 23)
        Me.Button2.TabIndex = 65
        Me.Button2.Text = "清空"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(366, 70)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 23)
        Me.Button1.TabIndex = 64
        Me.Button1.Text = "清除报警信息"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'BtnReadWarn
        '
        Me.BtnReadWarn.Location = New System.Drawing.Point(366, 30)
        Me.BtnReadWarn.Name = "BtnReadWarn"
        Me.BtnReadWarn.Size = New System.Drawing.Size(112, 23)
        Me.BtnReadWarn.TabIndex = 63
        Me.BtnReadWarn.Text = "读取"
        Me.BtnReadWarn.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 62
        Me.Label7.Text = "越限信息："
        '
        'LVWarn
        '
        Me.LVWarn.BackColor = System.Drawing.Color.White
        Me.LVWarn.FullRowSelect = True
        Me.LVWarn.GridLines = True
        Me.LVWarn.Location = New System.Drawing.Point(3, 18)
        Me.LVWarn.Name = "LVWarn"
        Me.LVWarn.Size = New System.Drawing.Size(350, 399)
        Me.LVWarn.TabIndex = 13
        Me.LVWarn.UseCompatibleStateImageBehavior = False
        Me.LVWarn.View = System.Windows.Forms.View.Details
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GJDQ)
        Me.TabPage6.Controls.Add(Me.GroupBox5)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(824, 419)
        Me.TabPage6.TabIndex = 4
        Me.TabPage6.Text = "越限控制"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GJDQ
        '
        Me.GJDQ.Controls.Add(Me.ChkFW)
        Me.GJDQ.Controls.Add(Me.BtnSetJDQ)
        Me.GJDQ.Controls.Add(Me.BtnReadJDQ)
        Me.GJDQ.Controls.Add(Me.TxtMC)
        Me.GJDQ.Controls.Add(Me.LblMC)
        Me.GJDQ.Controls.Add(Me.ChkYX)
        Me.GJDQ.Controls.Add(Me.ChkDP)
        Me.GJDQ.Controls.Add(Me.GroupBox2)
        Me.GJDQ.Controls.Add(Me.TxtFWYS)
        Me.GJDQ.Controls.Add(Me.TxtCFYS)
        Me.GJDQ.Controls.Add(Me.Label37)
        Me.GJDQ.Controls.Add(Me.CmbJDQ)
        Me.GJDQ.Controls.Add(Me.Label36)
        Me.GJDQ.Location = New System.Drawing.Point(3, 3)
        Me.GJDQ.Name = "GJDQ"
        Me.GJDQ.Size = New System.Drawing.Size(818, 178)
        Me.GJDQ.TabIndex = 2
        Me.GJDQ.TabStop = False
        Me.GJDQ.Text = "继电器输出控制及延时值"
        '
        'ChkFW
        '
        Me.ChkFW.AutoSize = True
        Me.ChkFW.Location = New System.Drawing.Point(11, 71)
        Me.ChkFW.Name = "ChkFW"
        Me.ChkFW.Size = New System.Drawing.Size(258, 16)
        Me.ChkFW.TabIndex = 63
        Me.ChkFW.Text = "开关量不自动复位   复位延时(0～255)秒："
        Me.ChkFW.UseVisualStyleBackColor = True
        '
        'BtnSetJDQ
        '
        Me.BtnSetJDQ.Location = New System.Drawing.Point(324, 13)
        Me.BtnSetJDQ.Name = "BtnSetJDQ"
        Me.BtnSetJDQ.Size = New System.Drawing.Size(62, 23)
        Me.BtnSetJDQ.TabIndex = 62
        Me.BtnSetJDQ.Text = "设置"
        Me.BtnSetJDQ.UseVisualStyleBackColor = True
        '
        'BtnReadJDQ
        '
        Me.BtnReadJDQ.Location = New System.Drawing.Point(246, 13)
        Me.BtnReadJDQ.Name = "BtnReadJDQ"
        Me.BtnReadJDQ.Size = New System.Drawing.Size(62, 23)
        Me.BtnReadJDQ.TabIndex = 61
        Me.BtnReadJDQ.Text = "读取"
        Me.BtnReadJDQ.UseVisualStyleBackColor = True
        '
        'TxtMC
        '
        Me.TxtMC.Enabled = False
        Me.TxtMC.Location = New System.Drawing.Point(705, 66)
        Me.TxtMC.Name = "TxtMC"
        Me.TxtMC.Size = New System.Drawing.Size(43, 21)
        Me.TxtMC.TabIndex = 10
        '
        'LblMC
        '
        Me.LblMC.AutoSize = True
        Me.LblMC.Enabled = False
        Me.LblMC.Location = New System.Drawing.Point(568, 72)
        Me.LblMC.Name = "LblMC"
        Me.LblMC.Size = New System.Drawing.Size(131, 12)
        Me.LblMC.TabIndex = 9
        Me.LblMC.Text = "脉冲宽度(0.2～25)秒："
        '
        'ChkYX
        '
        Me.ChkYX.AutoSize = True
        Me.ChkYX.Location = New System.Drawing.Point(293, 44)
        Me.ChkYX.Name = "ChkYX"
        Me.ChkYX.Size = New System.Drawing.Size(348, 16)
        Me.ChkYX.TabIndex = 8
        Me.ChkYX.Text = "越限控制禁止，选中为越限控制使能，不选中为越限控制禁止"
        Me.ChkYX.UseVisualStyleBackColor = True
        '
        'ChkDP
        '
        Me.ChkDP.AutoSize = True
        Me.ChkDP.Location = New System.Drawing.Point(11, 44)
        Me.ChkDP.Name = "ChkDP"
        Me.ChkDP.Size = New System.Drawing.Size(276, 16)
        Me.ChkDP.TabIndex = 7
        Me.ChkDP.Text = "脉冲方式，选中为脉冲方式，不选中为电平方式"
        Me.ChkDP.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBWarn)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 93)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(804, 76)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "是否允许相关电量触发开关量动作(选中为允许，不选中为禁止)"
        '
        'CBWarn
        '
        Me.CBWarn.CheckOnClick = True
        Me.CBWarn.FormattingEnabled = True
        Me.CBWarn.Location = New System.Drawing.Point(8, 20)
        Me.CBWarn.MultiColumn = True
        Me.CBWarn.Name = "CBWarn"
        Me.CBWarn.Size = New System.Drawing.Size(790, 52)
        Me.CBWarn.TabIndex = 140
        '
        'TxtFWYS
        '
        Me.TxtFWYS.Location = New System.Drawing.Point(275, 66)
        Me.TxtFWYS.Name = "TxtFWYS"
        Me.TxtFWYS.Size = New System.Drawing.Size(63, 21)
        Me.TxtFWYS.TabIndex = 5
        '
        'TxtCFYS
        '
        Me.TxtCFYS.Location = New System.Drawing.Point(487, 66)
        Me.TxtCFYS.Name = "TxtCFYS"
        Me.TxtCFYS.Size = New System.Drawing.Size(63, 21)
        Me.TxtCFYS.TabIndex = 3
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(361, 72)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(125, 12)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "触发延时(0～255)秒："
        '
        'CmbJDQ
        '
        Me.CmbJDQ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJDQ.FormattingEnabled = True
        Me.CmbJDQ.Location = New System.Drawing.Point(79, 18)
        Me.CmbJDQ.Name = "CmbJDQ"
        Me.CmbJDQ.Size = New System.Drawing.Size(121, 20)
        Me.CmbJDQ.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 21)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(77, 12)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "继电器选择："
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TxtWarnx56)
        Me.GroupBox5.Controls.Add(Me.TxtWarns56)
        Me.GroupBox5.Controls.Add(Me.Label49)
        Me.GroupBox5.Controls.Add(Me.Label44)
        Me.GroupBox5.Controls.Add(Me.Label45)
        Me.GroupBox5.Controls.Add(Me.TxtWarnx55)
        Me.GroupBox5.Controls.Add(Me.TxtWarnx54)
        Me.GroupBox5.Controls.Add(Me.TxtWarnx53)
        Me.GroupBox5.Controls.Add(Me.TxtWarns55)
        Me.GroupBox5.Controls.Add(Me.Label46)
        Me.GroupBox5.Controls.Add(Me.TxtWarns54)
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.TxtWarns53)
        Me.GroupBox5.Controls.Add(Me.Label48)
        Me.GroupBox5.Controls.Add(Me.BtnSetSX)
        Me.GroupBox5.Controls.Add(Me.BtnReadSX)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me.TxtWarnx52)
        Me.GroupBox5.Controls.Add(Me.TxtWarnx51)
        Me.GroupBox5.Controls.Add(Me.TxtWarnx50)
        Me.GroupBox5.Controls.Add(Me.TxtWarns52)
        Me.GroupBox5.Controls.Add(Me.Label41)
        Me.GroupBox5.Controls.Add(Me.TxtWarns51)
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.Controls.Add(Me.TxtWarns50)
        Me.GroupBox5.Controls.Add(Me.Label43)
        Me.GroupBox5.Location = New System.Drawing.Point(11, 187)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(463, 187)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "继电器报警上下限"
        '
        'TxtWarnx56
        '
        Me.TxtWarnx56.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx56.Location = New System.Drawing.Point(365, 115)
        Me.TxtWarnx56.Name = "TxtWarnx56"
        Me.TxtWarnx56.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnx56.TabIndex = 74
        '
        'TxtWarns56
        '
        Me.TxtWarns56.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns56.Location = New System.Drawing.Point(300, 114)
        Me.TxtWarns56.Name = "TxtWarns56"
        Me.TxtWarns56.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarns56.TabIndex = 73
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(255, 118)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(41, 12)
        Me.Label49.TabIndex = 72
        Me.Label49.Text = "频率："
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(383, 17)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(29, 12)
        Me.Label44.TabIndex = 71
        Me.Label44.Text = "下限"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(313, 17)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 12)
        Me.Label45.TabIndex = 70
        Me.Label45.Text = "上限"
        '
        'TxtWarnx55
        '
        Me.TxtWarnx55.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx55.Location = New System.Drawing.Point(365, 88)
        Me.TxtWarnx55.Name = "TxtWarnx55"
        Me.TxtWarnx55.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnx55.TabIndex = 69
        '
        'TxtWarnx54
        '
        Me.TxtWarnx54.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx54.Location = New System.Drawing.Point(365, 63)
        Me.TxtWarnx54.Name = "TxtWarnx54"
        Me.TxtWarnx54.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnx54.TabIndex = 68
        '
        'TxtWarnx53
        '
        Me.TxtWarnx53.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx53.Location = New System.Drawing.Point(365, 36)
        Me.TxtWarnx53.Name = "TxtWarnx53"
        Me.TxtWarnx53.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnx53.TabIndex = 67
        '
        'TxtWarns55
        '
        Me.TxtWarns55.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns55.Location = New System.Drawing.Point(300, 87)
        Me.TxtWarns55.Name = "TxtWarns55"
        Me.TxtWarns55.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarns55.TabIndex = 66
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(231, 91)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(65, 12)
        Me.Label46.TabIndex = 65
        Me.Label46.Text = "功率因数："
        '
        'TxtWarns54
        '
        Me.TxtWarns54.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns54.Location = New System.Drawing.Point(300, 62)
        Me.TxtWarns54.Name = "TxtWarns54"
        Me.TxtWarns54.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarns54.TabIndex = 64
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(231, 66)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(65, 12)
        Me.Label47.TabIndex = 63
        Me.Label47.Text = "视在功率："
        '
        'TxtWarns53
        '
        Me.TxtWarns53.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns53.Location = New System.Drawing.Point(300, 35)
        Me.TxtWarns53.Name = "TxtWarns53"
        Me.TxtWarns53.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarns53.TabIndex = 62
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(231, 39)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(65, 12)
        Me.Label48.TabIndex = 61
        Me.Label48.Text = "无功功率："
        '
        'BtnSetSX
        '
        Me.BtnSetSX.Location = New System.Drawing.Point(230, 146)
        Me.BtnSetSX.Name = "BtnSetSX"
        Me.BtnSetSX.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetSX.TabIndex = 60
        Me.BtnSetSX.Text = "设置"
        Me.BtnSetSX.UseVisualStyleBackColor = True
        '
        'BtnReadSX
        '
        Me.BtnReadSX.Location = New System.Drawing.Point(142, 146)
        Me.BtnReadSX.Name = "BtnReadSX"
        Me.BtnReadSX.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadSX.TabIndex = 59
        Me.BtnReadSX.Text = "读取"
        Me.BtnReadSX.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(160, 17)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(29, 12)
        Me.Label39.TabIndex = 58
        Me.Label39.Text = "下限"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(93, 17)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(29, 12)
        Me.Label40.TabIndex = 57
        Me.Label40.Text = "上限"
        '
        'TxtWarnx52
        '
        Me.TxtWarnx52.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx52.Location = New System.Drawing.Point(142, 87)
        Me.TxtWarnx52.Name = "TxtWarnx52"
        Me.TxtWarnx52.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnx52.TabIndex = 56
        '
        'TxtWarnx51
        '
        Me.TxtWarnx51.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx51.Location = New System.Drawing.Point(142, 62)
        Me.TxtWarnx51.Name = "TxtWarnx51"
        Me.TxtWarnx51.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnx51.TabIndex = 55
        '
        'TxtWarnx50
        '
        Me.TxtWarnx50.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx50.Location = New System.Drawing.Point(142, 35)
        Me.TxtWarnx50.Name = "TxtWarnx50"
        Me.TxtWarnx50.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnx50.TabIndex = 54
        '
        'TxtWarns52
        '
        Me.TxtWarns52.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns52.Location = New System.Drawing.Point(79, 87)
        Me.TxtWarns52.Name = "TxtWarns52"
        Me.TxtWarns52.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarns52.TabIndex = 53
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(14, 91)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 12)
        Me.Label41.TabIndex = 52
        Me.Label41.Text = "有功功率："
        '
        'TxtWarns51
        '
        Me.TxtWarns51.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns51.Location = New System.Drawing.Point(79, 62)
        Me.TxtWarns51.Name = "TxtWarns51"
        Me.TxtWarns51.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarns51.TabIndex = 51
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(38, 65)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(41, 12)
        Me.Label42.TabIndex = 50
        Me.Label42.Text = "电流："
        '
        'TxtWarns50
        '
        Me.TxtWarns50.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns50.Location = New System.Drawing.Point(79, 35)
        Me.TxtWarns50.Name = "TxtWarns50"
        Me.TxtWarns50.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarns50.TabIndex = 49
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(38, 39)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(41, 12)
        Me.Label43.TabIndex = 48
        Me.Label43.Text = "电压："
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GKG)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(824, 419)
        Me.TabPage7.TabIndex = 2
        Me.TabPage7.Text = "遥信遥控、遥调"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GKG
        '
        Me.GKG.Controls.Add(Me.Button3)
        Me.GKG.Controls.Add(Me.GKGOut)
        Me.GKG.Controls.Add(Me.GKGIN)
        Me.GKG.Location = New System.Drawing.Point(3, 18)
        Me.GKG.Name = "GKG"
        Me.GKG.Size = New System.Drawing.Size(615, 96)
        Me.GKG.TabIndex = 2
        Me.GKG.TabStop = False
        Me.GKG.Text = "遥信遥控"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(496, 35)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 30)
        Me.Button3.TabIndex = 60
        Me.Button3.Text = "读取"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GKGOut
        '
        Me.GKGOut.Controls.Add(Me.Label34)
        Me.GKGOut.Controls.Add(Me.Label25)
        Me.GKGOut.Controls.Add(Me.Label24)
        Me.GKGOut.Controls.Add(Me.POutOn1)
        Me.GKGOut.Controls.Add(Me.POutOff0)
        Me.GKGOut.Controls.Add(Me.POutOn0)
        Me.GKGOut.Controls.Add(Me.POutOff1)
        Me.GKGOut.Location = New System.Drawing.Point(238, 20)
        Me.GKGOut.Name = "GKGOut"
        Me.GKGOut.Size = New System.Drawing.Size(226, 65)
        Me.GKGOut.TabIndex = 1
        Me.GKGOut.TabStop = False
        Me.GKGOut.Text = "继电器输出状态"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(11, 43)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(209, 12)
        Me.Label34.TabIndex = 67
        Me.Label34.Text = "注意：点击开关量图片可改变开关状态"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(113, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 12)
        Me.Label25.TabIndex = 60
        Me.Label25.Text = "DO1:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(15, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 12)
        Me.Label24.TabIndex = 58
        Me.Label24.Text = "DO0:"
        '
        'POutOn1
        '
        Me.POutOn1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.POutOn1.Image = CType(resources.GetObject("POutOn1.Image"), System.Drawing.Image)
        Me.POutOn1.Location = New System.Drawing.Point(148, 17)
        Me.POutOn1.Name = "POutOn1"
        Me.POutOn1.Size = New System.Drawing.Size(55, 23)
        Me.POutOn1.TabIndex = 66
        Me.POutOn1.TabStop = False
        Me.POutOn1.Visible = False
        '
        'POutOff0
        '
        Me.POutOff0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.POutOff0.Image = CType(resources.GetObject("POutOff0.Image"), System.Drawing.Image)
        Me.POutOff0.Location = New System.Drawing.Point(50, 17)
        Me.POutOff0.Name = "POutOff0"
        Me.POutOff0.Size = New System.Drawing.Size(55, 23)
        Me.POutOff0.TabIndex = 59
        Me.POutOff0.TabStop = False
        Me.POutOff0.Visible = False
        '
        'POutOn0
        '
        Me.POutOn0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.POutOn0.Image = CType(resources.GetObject("POutOn0.Image"), System.Drawing.Image)
        Me.POutOn0.Location = New System.Drawing.Point(50, 17)
        Me.POutOn0.Name = "POutOn0"
        Me.POutOn0.Size = New System.Drawing.Size(55, 23)
        Me.POutOn0.TabIndex = 65
        Me.POutOn0.TabStop = False
        Me.POutOn0.Visible = False
        '
        'POutOff1
        '
        Me.POutOff1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.POutOff1.Image = CType(resources.GetObject("POutOff1.Image"), System.Drawing.Image)
        Me.POutOff1.Location = New System.Drawing.Point(148, 17)
        Me.POutOff1.Name = "POutOff1"
        Me.POutOff1.Size = New System.Drawing.Size(55, 23)
        Me.POutOff1.TabIndex = 61
        Me.POutOff1.TabStop = False
        Me.POutOff1.Visible = False
        '
        'GKGIN
        '
        Me.GKGIN.Controls.Add(Me.Label21)
        Me.GKGIN.Controls.Add(Me.Label102)
        Me.GKGIN.Controls.Add(Me.PINOff1)
        Me.GKGIN.Controls.Add(Me.PINOn0)
        Me.GKGIN.Controls.Add(Me.PINOn1)
        Me.GKGIN.Controls.Add(Me.PINOff0)
        Me.GKGIN.Location = New System.Drawing.Point(8, 20)
        Me.GKGIN.Name = "GKGIN"
        Me.GKGIN.Size = New System.Drawing.Size(226, 65)
        Me.GKGIN.TabIndex = 0
        Me.GKGIN.TabStop = False
        Me.GKGIN.Text = "开关量输入状态"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(111, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 12)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "DI1:"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(13, 20)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(29, 12)
        Me.Label102.TabIndex = 56
        Me.Label102.Text = "DI0:"
        '
        'PINOff1
        '
        Me.PINOff1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOff1.Image = CType(resources.GetObject("PINOff1.Image"), System.Drawing.Image)
        Me.PINOff1.Location = New System.Drawing.Point(146, 20)
        Me.PINOff1.Name = "PINOff1"
        Me.PINOff1.Size = New System.Drawing.Size(55, 23)
        Me.PINOff1.TabIndex = 59
        Me.PINOff1.TabStop = False
        Me.PINOff1.Visible = False
        '
        'PINOn0
        '
        Me.PINOn0.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOn0.Image = CType(resources.GetObject("PINOn0.Image"), System.Drawing.Image)
        Me.PINOn0.Location = New System.Drawing.Point(48, 20)
        Me.PINOn0.Name = "PINOn0"
        Me.PINOn0.Size = New System.Drawing.Size(55, 23)
        Me.PINOn0.TabIndex = 64
        Me.PINOn0.TabStop = False
        Me.PINOn0.Visible = False
        '
        'PINOn1
        '
        Me.PINOn1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOn1.Image = CType(resources.GetObject("PINOn1.Image"), System.Drawing.Image)
        Me.PINOn1.Location = New System.Drawing.Point(146, 20)
        Me.PINOn1.Name = "PINOn1"
        Me.PINOn1.Size = New System.Drawing.Size(55, 23)
        Me.PINOn1.TabIndex = 65
        Me.PINOn1.TabStop = False
        Me.PINOn1.Visible = False
        '
        'PINOff0
        '
        Me.PINOff0.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOff0.Image = CType(resources.GetObject("PINOff0.Image"), System.Drawing.Image)
        Me.PINOff0.Location = New System.Drawing.Point(48, 20)
        Me.PINOff0.Name = "PINOff0"
        Me.PINOff0.Size = New System.Drawing.Size(55, 23)
        Me.PINOff0.TabIndex = 57
        Me.PINOff0.TabStop = False
        Me.PINOff0.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckXunHuan)
        Me.GroupBox3.Controls.Add(Me.CmbDtAddr)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.TxtPause)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(164, 1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(523, 45)
        Me.GroupBox3.TabIndex = 122
        Me.GroupBox3.TabStop = False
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
        'CmbDtAddr
        '
        Me.CmbDtAddr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDtAddr.FormattingEnabled = True
        Me.CmbDtAddr.Location = New System.Drawing.Point(380, 16)
        Me.CmbDtAddr.Name = "CmbDtAddr"
        Me.CmbDtAddr.Size = New System.Drawing.Size(67, 20)
        Me.CmbDtAddr.TabIndex = 17
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(311, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 12)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "检测地址："
        '
        'TxtPause
        '
        Me.TxtPause.Location = New System.Drawing.Point(113, 15)
        Me.TxtPause.Name = "TxtPause"
        Me.TxtPause.Size = New System.Drawing.Size(52, 21)
        Me.TxtPause.TabIndex = 14
        Me.TxtPause.Text = "1"
        Me.TxtPause.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(171, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "秒"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 12)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "通讯延时等待时间："
        '
        'TL3
        '
        Me.TL3.Name = "TL3"
        Me.TL3.Size = New System.Drawing.Size(65, 17)
        Me.TL3.Text = "当前时间："
        '
        'TimReadData
        '
        Me.TimReadData.Interval = 6000
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'CmbCommModel
        '
        Me.CmbCommModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCommModel.FormattingEnabled = True
        Me.CmbCommModel.Location = New System.Drawing.Point(18, 21)
        Me.CmbCommModel.Name = "CmbCommModel"
        Me.CmbCommModel.Size = New System.Drawing.Size(121, 20)
        Me.CmbCommModel.TabIndex = 114
        '
        'TimerSave
        '
        Me.TimerSave.Interval = 60000
        '
        'SkinEngine1
        '
        Me.SkinEngine1.__DrawButtonFocusRectangle = True
        Me.SkinEngine1.DisabledButtonTextColor = System.Drawing.Color.Gray
        Me.SkinEngine1.DisabledMenuFontColor = System.Drawing.SystemColors.GrayText
        Me.SkinEngine1.InactiveCaptionColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.SkinEngine1.SerialNumber = ""
        Me.SkinEngine1.SkinFile = Nothing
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
        'GroupBox4
        '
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
        Me.GroupBox4.TabIndex = 123
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "通讯模式选择"
        '
        'TxtPort
        '
        Me.TxtPort.Enabled = False
        Me.TxtPort.Location = New System.Drawing.Point(18, 155)
        Me.TxtPort.Name = "TxtPort"
        Me.TxtPort.Size = New System.Drawing.Size(120, 21)
        Me.TxtPort.TabIndex = 112
        Me.TxtPort.Text = "3031"
        Me.TxtPort.Visible = False
        '
        'TvwGPRS
        '
        Me.TvwGPRS.Location = New System.Drawing.Point(13, 151)
        Me.TvwGPRS.Name = "TvwGPRS"
        Me.TvwGPRS.Size = New System.Drawing.Size(130, 390)
        Me.TvwGPRS.TabIndex = 111
        '
        'ButnStop
        '
        Me.ButnStop.Location = New System.Drawing.Point(81, 68)
        Me.ButnStop.Name = "ButnStop"
        Me.ButnStop.Size = New System.Drawing.Size(62, 23)
        Me.ButnStop.TabIndex = 110
        Me.ButnStop.Text = "关闭串口"
        '
        'ButnStartServe
        '
        Me.ButnStartServe.Location = New System.Drawing.Point(13, 68)
        Me.ButnStartServe.Name = "ButnStartServe"
        Me.ButnStartServe.Size = New System.Drawing.Size(62, 23)
        Me.ButnStartServe.TabIndex = 109
        Me.ButnStartServe.Text = "打开串口"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Enabled = False
        Me.Label51.Location = New System.Drawing.Point(18, 136)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(71, 12)
        Me.Label51.TabIndex = 108
        Me.Label51.Text = "服务器端口:"
        Me.Label51.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Enabled = False
        Me.Label52.Location = New System.Drawing.Point(19, 94)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(59, 12)
        Me.Label52.TabIndex = 106
        Me.Label52.Text = "服务器IP:"
        '
        'TxtServerIP
        '
        Me.TxtServerIP.Enabled = False
        Me.TxtServerIP.Location = New System.Drawing.Point(20, 110)
        Me.TxtServerIP.Name = "TxtServerIP"
        Me.TxtServerIP.Size = New System.Drawing.Size(118, 21)
        Me.TxtServerIP.TabIndex = 107
        Me.TxtServerIP.Text = "192.168.116.31"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TL1, Me.TL2, Me.TL3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1028, 22)
        Me.StatusStrip1.TabIndex = 124
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TL1
        '
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(53, 17)
        Me.TL1.Text = "服务启动"
        '
        'TL2
        '
        Me.TL2.AutoSize = False
        Me.TL2.Name = "TL2"
        Me.TL2.Size = New System.Drawing.Size(600, 17)
        Me.TL2.Text = "欢迎使用华远仪表公司 电测控产品  "
        '
        'TimSearchData
        '
        Me.TimSearchData.Interval = 2000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'FrmEX2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 600)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEX2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EX2-5463普通的和恒远定制"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GSingle.ResumeLayout(False)
        Me.GSingle.PerformLayout()
        Me.PAddr.ResumeLayout(False)
        Me.PAddr.PerformLayout()
        Me.PUI.ResumeLayout(False)
        Me.PUI.PerformLayout()
        Me.GMax.ResumeLayout(False)
        Me.GMax.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GSave.ResumeLayout(False)
        Me.GSave.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.Gpara.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.Gtime208.ResumeLayout(False)
        Me.Gtime208.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GclearDN.ResumeLayout(False)
        Me.GclearDN.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GJDQ.ResumeLayout(False)
        Me.GJDQ.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.GKG.ResumeLayout(False)
        Me.GKGOut.ResumeLayout(False)
        Me.GKGOut.PerformLayout()
        CType(Me.POutOn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POutOff0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POutOn0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POutOff1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GKGIN.ResumeLayout(False)
        Me.GKGIN.PerformLayout()
        CType(Me.PINOff1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PINOn0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PINOn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PINOff0, System.ComponentModel.ISupportInitialize).EndInit()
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
