Partial Class FrmDMSD
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDMSD))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.LblModName = New System.Windows.Forms.Label()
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
        Me.GSingle = New System.Windows.Forms.GroupBox()
        Me.PUI = New System.Windows.Forms.Panel()
        Me.TxtIbb6 = New System.Windows.Forms.TextBox()
        Me.LblIbb6 = New System.Windows.Forms.Label()
        Me.TxtI06 = New System.Windows.Forms.TextBox()
        Me.LblI06 = New System.Windows.Forms.Label()
        Me.TxtIbb5 = New System.Windows.Forms.TextBox()
        Me.LblIbb5 = New System.Windows.Forms.Label()
        Me.TxtI05 = New System.Windows.Forms.TextBox()
        Me.LblI05 = New System.Windows.Forms.Label()
        Me.TxtIbb4 = New System.Windows.Forms.TextBox()
        Me.LblIbb4 = New System.Windows.Forms.Label()
        Me.TxtI04 = New System.Windows.Forms.TextBox()
        Me.LblI04 = New System.Windows.Forms.Label()
        Me.TxtIbb3 = New System.Windows.Forms.TextBox()
        Me.LblIbb3 = New System.Windows.Forms.Label()
        Me.TxtI03 = New System.Windows.Forms.TextBox()
        Me.LblI03 = New System.Windows.Forms.Label()
        Me.TxtIbb2 = New System.Windows.Forms.TextBox()
        Me.LblIbb2 = New System.Windows.Forms.Label()
        Me.TxtI02 = New System.Windows.Forms.TextBox()
        Me.LblI02 = New System.Windows.Forms.Label()
        Me.TxtIbb1 = New System.Windows.Forms.TextBox()
        Me.LblIbb1 = New System.Windows.Forms.Label()
        Me.TxtI01 = New System.Windows.Forms.TextBox()
        Me.LblI01 = New System.Windows.Forms.Label()
        Me.TxtUbb = New System.Windows.Forms.TextBox()
        Me.LblUbb = New System.Windows.Forms.Label()
        Me.TxtU0 = New System.Windows.Forms.TextBox()
        Me.LblI0 = New System.Windows.Forms.Label()
        Me.PAddr = New System.Windows.Forms.Panel()
        Me.TxtAddr = New System.Windows.Forms.TextBox()
        Me.LblAddr = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Lblinf = New System.Windows.Forms.Label()
        Me.BtnStopZNJC = New System.Windows.Forms.Button()
        Me.BtnZNJC = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbReadDatals = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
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
        Me.Label70 = New System.Windows.Forms.Label()
        Me.CmbMonth = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TxtColdMonth = New System.Windows.Forms.TextBox()
        Me.BtnReadColdMonth = New System.Windows.Forms.Button()
        Me.LblSelect = New System.Windows.Forms.Label()
        Me.CmbDay = New System.Windows.Forms.ComboBox()
        Me.Lbl46 = New System.Windows.Forms.Label()
        Me.Lbl13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtColdday = New System.Windows.Forms.TextBox()
        Me.LvDay1 = New System.Windows.Forms.ListView()
        Me.BtnReadCold = New System.Windows.Forms.Button()
        Me.LVDay0 = New System.Windows.Forms.ListView()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.P9 = New System.Windows.Forms.Panel()
        Me.P8 = New System.Windows.Forms.Panel()
        Me.P7 = New System.Windows.Forms.Panel()
        Me.P6 = New System.Windows.Forms.Panel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Lbl17 = New System.Windows.Forms.Label()
        Me.P15 = New System.Windows.Forms.Panel()
        Me.Lbl16 = New System.Windows.Forms.Label()
        Me.P14 = New System.Windows.Forms.Panel()
        Me.Lbl15 = New System.Windows.Forms.Label()
        Me.P13 = New System.Windows.Forms.Panel()
        Me.Lbl14 = New System.Windows.Forms.Label()
        Me.P12 = New System.Windows.Forms.Panel()
        Me.Lbl12 = New System.Windows.Forms.Label()
        Me.P11 = New System.Windows.Forms.Panel()
        Me.Lbl11 = New System.Windows.Forms.Label()
        Me.P10 = New System.Windows.Forms.Panel()
        Me.Lbl10 = New System.Windows.Forms.Label()
        Me.Lbl9 = New System.Windows.Forms.Label()
        Me.Lbl8 = New System.Windows.Forms.Label()
        Me.Lbl7 = New System.Windows.Forms.Label()
        Me.Lbl6 = New System.Windows.Forms.Label()
        Me.P5 = New System.Windows.Forms.Panel()
        Me.Lbl5 = New System.Windows.Forms.Label()
        Me.P4 = New System.Windows.Forms.Panel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.P3 = New System.Windows.Forms.Panel()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.P2 = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.P1 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.P0 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TxtDDCOUNT = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.BtnReadElecDX = New System.Windows.Forms.Button()
        Me.CmbLS = New System.Windows.Forms.ComboBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.LVDNSingle = New System.Windows.Forms.ListView()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.BtnReadDataDX = New System.Windows.Forms.Button()
        Me.CmbLSDX = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.LVSingle = New System.Windows.Forms.ListView()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.BtnReadDataKZ = New System.Windows.Forms.Button()
        Me.CmbKZLS = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.LVkz = New System.Windows.Forms.ListView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TxtSetDN4 = New System.Windows.Forms.TextBox()
        Me.LblDN4 = New System.Windows.Forms.Label()
        Me.TxtSetDN3 = New System.Windows.Forms.TextBox()
        Me.LblDN3 = New System.Windows.Forms.Label()
        Me.TxtSetDN2 = New System.Windows.Forms.TextBox()
        Me.LblDN2 = New System.Windows.Forms.Label()
        Me.TxtSetDN1 = New System.Windows.Forms.TextBox()
        Me.LblDN1 = New System.Windows.Forms.Label()
        Me.TxtSetDN0 = New System.Windows.Forms.TextBox()
        Me.LblDN0 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.CmbDNLS = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnSetBB5 = New System.Windows.Forms.Button()
        Me.BtnSetBB4 = New System.Windows.Forms.Button()
        Me.BtnSetBB3 = New System.Windows.Forms.Button()
        Me.BtnSetBB2 = New System.Windows.Forms.Button()
        Me.BtnSetBB1 = New System.Windows.Forms.Button()
        Me.BtnSetBB0 = New System.Windows.Forms.Button()
        Me.TxtSetIbb5 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TxtSetIbb4 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TxtSetIbb3 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TxtSetIbb2 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TxtSetIbb1 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.TxtSetIbb0 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TxtSetUbb = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.GMC = New System.Windows.Forms.GroupBox()
        Me.BtnSet208 = New System.Windows.Forms.Button()
        Me.BtnRead208 = New System.Windows.Forms.Button()
        Me.ChkZX1 = New System.Windows.Forms.CheckBox()
        Me.ChkZX0 = New System.Windows.Forms.CheckBox()
        Me.ChkZX5 = New System.Windows.Forms.CheckBox()
        Me.ChkZX4 = New System.Windows.Forms.CheckBox()
        Me.ChkZX3 = New System.Windows.Forms.CheckBox()
        Me.ChkZX2 = New System.Windows.Forms.CheckBox()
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
        Me.TxtDay = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtMonth = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtYear = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GUI208 = New System.Windows.Forms.GroupBox()
        Me.TxtSetI05 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtSetI04 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtSetI03 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnSetUI208 = New System.Windows.Forms.Button()
        Me.BtnReadUI208 = New System.Windows.Forms.Button()
        Me.TxtSetI02 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtSetI01 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtSetI00 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtSetU0 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Gbtl208 = New System.Windows.Forms.GroupBox()
        Me.BtnSetBTL06 = New System.Windows.Forms.Button()
        Me.BtnSetBtl208 = New System.Windows.Forms.Button()
        Me.BtnReadBTL208 = New System.Windows.Forms.Button()
        Me.CmbSetStopBit = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CmbSetParity = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbSetDataBit = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmbSetBTL = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GAddr208 = New System.Windows.Forms.GroupBox()
        Me.BtnSetAddr208 = New System.Windows.Forms.Button()
        Me.BtnReadAddr208 = New System.Windows.Forms.Button()
        Me.TxtSetAddr = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BtnPort = New System.Windows.Forms.LinkLabel()
        Me.CmbCommModel = New System.Windows.Forms.ComboBox()
        Me.TxtPort = New System.Windows.Forms.TextBox()
        Me.TvwGPRS = New System.Windows.Forms.TreeView()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.ButnStop = New System.Windows.Forms.Button()
        Me.ButnStartServe = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine()
        Me.CheckXunHuan = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxtServerIP = New System.Windows.Forms.TextBox()
        Me.TimReadData = New System.Windows.Forms.Timer(Me.components)
        Me.TimSearchData = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TL1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TL2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TL3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CmbDtAddr = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxtPause = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TimerSave = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GMax.SuspendLayout()
        Me.GSingle.SuspendLayout()
        Me.PUI.SuspendLayout()
        Me.PAddr.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GSave.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GMC.SuspendLayout()
        Me.Gtime208.SuspendLayout()
        Me.GUI208.SuspendLayout()
        Me.Gbtl208.SuspendLayout()
        Me.GAddr208.SuspendLayout()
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
        Me.TabPage1.Controls.Add(Me.GMax)
        Me.TabPage1.Controls.Add(Me.GSingle)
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
        Me.LblModName.Size = New System.Drawing.Size(116, 19)
        Me.LblModName.TabIndex = 6
        Me.LblModName.Text = "MIVOTIX-DMSD60"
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
        Me.GSingle.Location = New System.Drawing.Point(6, 57)
        Me.GSingle.Name = "GSingle"
        Me.GSingle.Size = New System.Drawing.Size(754, 390)
        Me.GSingle.TabIndex = 4
        Me.GSingle.TabStop = False
        Me.GSingle.Text = "单台设备搜索"
        '
        'PUI
        '
        Me.PUI.Controls.Add(Me.TxtIbb6)
        Me.PUI.Controls.Add(Me.LblIbb6)
        Me.PUI.Controls.Add(Me.TxtI06)
        Me.PUI.Controls.Add(Me.LblI06)
        Me.PUI.Controls.Add(Me.TxtIbb5)
        Me.PUI.Controls.Add(Me.LblIbb5)
        Me.PUI.Controls.Add(Me.TxtI05)
        Me.PUI.Controls.Add(Me.LblI05)
        Me.PUI.Controls.Add(Me.TxtIbb4)
        Me.PUI.Controls.Add(Me.LblIbb4)
        Me.PUI.Controls.Add(Me.TxtI04)
        Me.PUI.Controls.Add(Me.LblI04)
        Me.PUI.Controls.Add(Me.TxtIbb3)
        Me.PUI.Controls.Add(Me.LblIbb3)
        Me.PUI.Controls.Add(Me.TxtI03)
        Me.PUI.Controls.Add(Me.LblI03)
        Me.PUI.Controls.Add(Me.TxtIbb2)
        Me.PUI.Controls.Add(Me.LblIbb2)
        Me.PUI.Controls.Add(Me.TxtI02)
        Me.PUI.Controls.Add(Me.LblI02)
        Me.PUI.Controls.Add(Me.TxtIbb1)
        Me.PUI.Controls.Add(Me.LblIbb1)
        Me.PUI.Controls.Add(Me.TxtI01)
        Me.PUI.Controls.Add(Me.LblI01)
        Me.PUI.Controls.Add(Me.TxtUbb)
        Me.PUI.Controls.Add(Me.LblUbb)
        Me.PUI.Controls.Add(Me.TxtU0)
        Me.PUI.Controls.Add(Me.LblI0)
        Me.PUI.Location = New System.Drawing.Point(28, 47)
        Me.PUI.Name = "PUI"
        Me.PUI.Size = New System.Drawing.Size(364, 239)
        Me.PUI.TabIndex = 20
        '
        'TxtIbb6
        '
        Me.TxtIbb6.Location = New System.Drawing.Point(275, 215)
        Me.TxtIbb6.Name = "TxtIbb6"
        Me.TxtIbb6.Size = New System.Drawing.Size(78, 21)
        Me.TxtIbb6.TabIndex = 50
        Me.TxtIbb6.Text = "1"
        '
        'LblIbb6
        '
        Me.LblIbb6.AutoSize = True
        Me.LblIbb6.Location = New System.Drawing.Point(197, 219)
        Me.LblIbb6.Name = "LblIbb6"
        Me.LblIbb6.Size = New System.Drawing.Size(83, 12)
        Me.LblIbb6.TabIndex = 49
        Me.LblIbb6.Text = "6路电流变比："
        '
        'TxtI06
        '
        Me.TxtI06.Location = New System.Drawing.Point(100, 214)
        Me.TxtI06.Name = "TxtI06"
        Me.TxtI06.Size = New System.Drawing.Size(78, 21)
        Me.TxtI06.TabIndex = 48
        Me.TxtI06.Text = "5"
        '
        'LblI06
        '
        Me.LblI06.AutoSize = True
        Me.LblI06.Location = New System.Drawing.Point(5, 218)
        Me.LblI06.Name = "LblI06"
        Me.LblI06.Size = New System.Drawing.Size(101, 12)
        Me.LblI06.TabIndex = 47
        Me.LblI06.Text = "6路电流量程(A)："
        '
        'TxtIbb5
        '
        Me.TxtIbb5.Location = New System.Drawing.Point(274, 181)
        Me.TxtIbb5.Name = "TxtIbb5"
        Me.TxtIbb5.Size = New System.Drawing.Size(78, 21)
        Me.TxtIbb5.TabIndex = 46
        Me.TxtIbb5.Text = "1"
        '
        'LblIbb5
        '
        Me.LblIbb5.AutoSize = True
        Me.LblIbb5.Location = New System.Drawing.Point(196, 185)
        Me.LblIbb5.Name = "LblIbb5"
        Me.LblIbb5.Size = New System.Drawing.Size(83, 12)
        Me.LblIbb5.TabIndex = 45
        Me.LblIbb5.Text = "5路电流变比："
        '
        'TxtI05
        '
        Me.TxtI05.Location = New System.Drawing.Point(99, 180)
        Me.TxtI05.Name = "TxtI05"
        Me.TxtI05.Size = New System.Drawing.Size(78, 21)
        Me.TxtI05.TabIndex = 44
        Me.TxtI05.Text = "5"
        '
        'LblI05
        '
        Me.LblI05.AutoSize = True
        Me.LblI05.Location = New System.Drawing.Point(4, 184)
        Me.LblI05.Name = "LblI05"
        Me.LblI05.Size = New System.Drawing.Size(101, 12)
        Me.LblI05.TabIndex = 43
        Me.LblI05.Text = "5路电流量程(A)："
        '
        'TxtIbb4
        '
        Me.TxtIbb4.Location = New System.Drawing.Point(274, 150)
        Me.TxtIbb4.Name = "TxtIbb4"
        Me.TxtIbb4.Size = New System.Drawing.Size(78, 21)
        Me.TxtIbb4.TabIndex = 42
        Me.TxtIbb4.Text = "1"
        '
        'LblIbb4
        '
        Me.LblIbb4.AutoSize = True
        Me.LblIbb4.Location = New System.Drawing.Point(196, 154)
        Me.LblIbb4.Name = "LblIbb4"
        Me.LblIbb4.Size = New System.Drawing.Size(83, 12)
        Me.LblIbb4.TabIndex = 41
        Me.LblIbb4.Text = "4路电流变比："
        '
        'TxtI04
        '
        Me.TxtI04.Location = New System.Drawing.Point(99, 149)
        Me.TxtI04.Name = "TxtI04"
        Me.TxtI04.Size = New System.Drawing.Size(78, 21)
        Me.TxtI04.TabIndex = 40
        Me.TxtI04.Text = "5"
        '
        'LblI04
        '
        Me.LblI04.AutoSize = True
        Me.LblI04.Location = New System.Drawing.Point(4, 153)
        Me.LblI04.Name = "LblI04"
        Me.LblI04.Size = New System.Drawing.Size(101, 12)
        Me.LblI04.TabIndex = 39
        Me.LblI04.Text = "4路电流量程(A)："
        '
        'TxtIbb3
        '
        Me.TxtIbb3.Location = New System.Drawing.Point(274, 118)
        Me.TxtIbb3.Name = "TxtIbb3"
        Me.TxtIbb3.Size = New System.Drawing.Size(78, 21)
        Me.TxtIbb3.TabIndex = 38
        Me.TxtIbb3.Text = "1"
        '
        'LblIbb3
        '
        Me.LblIbb3.AutoSize = True
        Me.LblIbb3.Location = New System.Drawing.Point(196, 122)
        Me.LblIbb3.Name = "LblIbb3"
        Me.LblIbb3.Size = New System.Drawing.Size(83, 12)
        Me.LblIbb3.TabIndex = 37
        Me.LblIbb3.Text = "3路电流变比："
        '
        'TxtI03
        '
        Me.TxtI03.Location = New System.Drawing.Point(99, 117)
        Me.TxtI03.Name = "TxtI03"
        Me.TxtI03.Size = New System.Drawing.Size(78, 21)
        Me.TxtI03.TabIndex = 36
        Me.TxtI03.Text = "5"
        '
        'LblI03
        '
        Me.LblI03.AutoSize = True
        Me.LblI03.Location = New System.Drawing.Point(4, 121)
        Me.LblI03.Name = "LblI03"
        Me.LblI03.Size = New System.Drawing.Size(101, 12)
        Me.LblI03.TabIndex = 35
        Me.LblI03.Text = "3路电流量程(A)："
        '
        'TxtIbb2
        '
        Me.TxtIbb2.Location = New System.Drawing.Point(274, 86)
        Me.TxtIbb2.Name = "TxtIbb2"
        Me.TxtIbb2.Size = New System.Drawing.Size(78, 21)
        Me.TxtIbb2.TabIndex = 34
        Me.TxtIbb2.Text = "1"
        '
        'LblIbb2
        '
        Me.LblIbb2.AutoSize = True
        Me.LblIbb2.Location = New System.Drawing.Point(196, 90)
        Me.LblIbb2.Name = "LblIbb2"
        Me.LblIbb2.Size = New System.Drawing.Size(83, 12)
        Me.LblIbb2.TabIndex = 33
        Me.LblIbb2.Text = "2路电流变比："
        '
        'TxtI02
        '
        Me.TxtI02.Location = New System.Drawing.Point(99, 85)
        Me.TxtI02.Name = "TxtI02"
        Me.TxtI02.Size = New System.Drawing.Size(78, 21)
        Me.TxtI02.TabIndex = 32
        Me.TxtI02.Text = "5"
        '
        'LblI02
        '
        Me.LblI02.AutoSize = True
        Me.LblI02.Location = New System.Drawing.Point(4, 89)
        Me.LblI02.Name = "LblI02"
        Me.LblI02.Size = New System.Drawing.Size(101, 12)
        Me.LblI02.TabIndex = 31
        Me.LblI02.Text = "2路电流量程(A)："
        '
        'TxtIbb1
        '
        Me.TxtIbb1.Location = New System.Drawing.Point(274, 52)
        Me.TxtIbb1.Name = "TxtIbb1"
        Me.TxtIbb1.Size = New System.Drawing.Size(78, 21)
        Me.TxtIbb1.TabIndex = 30
        Me.TxtIbb1.Text = "1"
        '
        'LblIbb1
        '
        Me.LblIbb1.AutoSize = True
        Me.LblIbb1.Location = New System.Drawing.Point(196, 56)
        Me.LblIbb1.Name = "LblIbb1"
        Me.LblIbb1.Size = New System.Drawing.Size(83, 12)
        Me.LblIbb1.TabIndex = 29
        Me.LblIbb1.Text = "1路电流变比："
        '
        'TxtI01
        '
        Me.TxtI01.Location = New System.Drawing.Point(99, 51)
        Me.TxtI01.Name = "TxtI01"
        Me.TxtI01.Size = New System.Drawing.Size(78, 21)
        Me.TxtI01.TabIndex = 28
        Me.TxtI01.Text = "5"
        '
        'LblI01
        '
        Me.LblI01.AutoSize = True
        Me.LblI01.Location = New System.Drawing.Point(4, 55)
        Me.LblI01.Name = "LblI01"
        Me.LblI01.Size = New System.Drawing.Size(101, 12)
        Me.LblI01.TabIndex = 27
        Me.LblI01.Text = "1路电流量程(A)："
        '
        'TxtUbb
        '
        Me.TxtUbb.Location = New System.Drawing.Point(274, 4)
        Me.TxtUbb.Name = "TxtUbb"
        Me.TxtUbb.Size = New System.Drawing.Size(78, 21)
        Me.TxtUbb.TabIndex = 26
        Me.TxtUbb.Text = "1"
        '
        'LblUbb
        '
        Me.LblUbb.AutoSize = True
        Me.LblUbb.Location = New System.Drawing.Point(214, 8)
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
        Me.TxtU0.Text = "250"
        '
        'LblI0
        '
        Me.LblI0.AutoSize = True
        Me.LblI0.Location = New System.Drawing.Point(22, 7)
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
        Me.Lblinf.Location = New System.Drawing.Point(418, 68)
        Me.Lblinf.Name = "Lblinf"
        Me.Lblinf.Size = New System.Drawing.Size(95, 12)
        Me.Lblinf.TabIndex = 15
        Me.Lblinf.Text = "智能搜索信息..."
        '
        'BtnStopZNJC
        '
        Me.BtnStopZNJC.Location = New System.Drawing.Point(559, 32)
        Me.BtnStopZNJC.Name = "BtnStopZNJC"
        Me.BtnStopZNJC.Size = New System.Drawing.Size(80, 27)
        Me.BtnStopZNJC.TabIndex = 14
        Me.BtnStopZNJC.Text = "停止搜索"
        Me.BtnStopZNJC.UseVisualStyleBackColor = True
        '
        'BtnZNJC
        '
        Me.BtnZNJC.Location = New System.Drawing.Point(418, 32)
        Me.BtnZNJC.Name = "BtnZNJC"
        Me.BtnZNJC.Size = New System.Drawing.Size(125, 27)
        Me.BtnZNJC.TabIndex = 13
        Me.BtnZNJC.Text = "单台设备智能搜索"
        Me.BtnZNJC.UseVisualStyleBackColor = True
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
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Controls.Add(Me.TabPage10)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Location = New System.Drawing.Point(6, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(822, 450)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Controls.Add(Me.CmbReadDatals)
        Me.TabPage4.Controls.Add(Me.Label32)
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
        Me.TabPage4.Text = "瞬时数据"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(682, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 12)
        Me.Label5.TabIndex = 153
        Me.Label5.Text = "说明:单路自动采集"
        '
        'CmbReadDatals
        '
        Me.CmbReadDatals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbReadDatals.FormattingEnabled = True
        Me.CmbReadDatals.Location = New System.Drawing.Point(582, 60)
        Me.CmbReadDatals.Name = "CmbReadDatals"
        Me.CmbReadDatals.Size = New System.Drawing.Size(129, 20)
        Me.CmbReadDatals.TabIndex = 152
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(580, 43)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 12)
        Me.Label32.TabIndex = 151
        Me.Label32.Text = "路数选择:"
        '
        'BtnQuery
        '
        Me.BtnQuery.AutoSize = True
        Me.BtnQuery.Location = New System.Drawing.Point(661, 289)
        Me.BtnQuery.Name = "BtnQuery"
        Me.BtnQuery.Size = New System.Drawing.Size(113, 12)
        Me.BtnQuery.TabIndex = 115
        Me.BtnQuery.TabStop = True
        Me.BtnQuery.Text = "历史数据查询和导出"
        '
        'BtnManual
        '
        Me.BtnManual.Location = New System.Drawing.Point(582, 95)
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
        Me.GSave.Location = New System.Drawing.Point(578, 320)
        Me.GSave.Name = "GSave"
        Me.GSave.Size = New System.Drawing.Size(229, 94)
        Me.GSave.TabIndex = 112
        Me.GSave.TabStop = False
        Me.GSave.Text = "存储信息"
        Me.GSave.Visible = False
        '
        'BtnSet
        '
        Me.BtnSet.Location = New System.Drawing.Point(152, 44)
        Me.BtnSet.Name = "BtnSet"
        Me.BtnSet.Size = New System.Drawing.Size(58, 23)
        Me.BtnSet.TabIndex = 64
        Me.BtnSet.Text = "设置"
        Me.BtnSet.UseVisualStyleBackColor = True
        '
        'TxtSaveSpan
        '
        Me.TxtSaveSpan.Location = New System.Drawing.Point(80, 45)
        Me.TxtSaveSpan.Name = "TxtSaveSpan"
        Me.TxtSaveSpan.Size = New System.Drawing.Size(66, 21)
        Me.TxtSaveSpan.TabIndex = 63
        Me.TxtSaveSpan.Text = "5"
        Me.TxtSaveSpan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(6, 49)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(77, 12)
        Me.Label50.TabIndex = 62
        Me.Label50.Text = "存储间隔值："
        '
        'RbtnMinute
        '
        Me.RbtnMinute.AutoSize = True
        Me.RbtnMinute.Checked = True
        Me.RbtnMinute.Location = New System.Drawing.Point(141, 17)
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
        Me.RbtnHour.Location = New System.Drawing.Point(97, 17)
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
        Me.ChkSave.Location = New System.Drawing.Point(578, 289)
        Me.ChkSave.Name = "ChkSave"
        Me.ChkSave.Size = New System.Drawing.Size(72, 16)
        Me.ChkSave.TabIndex = 111
        Me.ChkSave.Text = "启动存储"
        Me.ChkSave.UseVisualStyleBackColor = True
        '
        'BtnStopGather
        '
        Me.BtnStopGather.Location = New System.Drawing.Point(578, 241)
        Me.BtnStopGather.Name = "BtnStopGather"
        Me.BtnStopGather.Size = New System.Drawing.Size(98, 29)
        Me.BtnStopGather.TabIndex = 110
        Me.BtnStopGather.Text = "停止自动采集"
        Me.BtnStopGather.UseVisualStyleBackColor = True
        '
        'BtnStartGather
        '
        Me.BtnStartGather.Location = New System.Drawing.Point(578, 192)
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
        Me.LVDCS.Size = New System.Drawing.Size(563, 390)
        Me.LVDCS.TabIndex = 12
        Me.LVDCS.UseCompatibleStateImageBehavior = False
        Me.LVDCS.View = System.Windows.Forms.View.Details
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label70)
        Me.TabPage6.Controls.Add(Me.CmbMonth)
        Me.TabPage6.Controls.Add(Me.Label71)
        Me.TabPage6.Controls.Add(Me.TxtColdMonth)
        Me.TabPage6.Controls.Add(Me.BtnReadColdMonth)
        Me.TabPage6.Controls.Add(Me.LblSelect)
        Me.TabPage6.Controls.Add(Me.CmbDay)
        Me.TabPage6.Controls.Add(Me.Lbl46)
        Me.TabPage6.Controls.Add(Me.Lbl13)
        Me.TabPage6.Controls.Add(Me.Label11)
        Me.TabPage6.Controls.Add(Me.TxtColdday)
        Me.TabPage6.Controls.Add(Me.LvDay1)
        Me.TabPage6.Controls.Add(Me.BtnReadCold)
        Me.TabPage6.Controls.Add(Me.LVDay0)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(814, 424)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "冻结数据"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(416, 13)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(101, 12)
        Me.Label70.TabIndex = 143
        Me.Label70.Text = "选择上几月数据："
        '
        'CmbMonth
        '
        Me.CmbMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMonth.FormattingEnabled = True
        Me.CmbMonth.Location = New System.Drawing.Point(523, 8)
        Me.CmbMonth.Name = "CmbMonth"
        Me.CmbMonth.Size = New System.Drawing.Size(91, 20)
        Me.CmbMonth.TabIndex = 142
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(452, 37)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(65, 12)
        Me.Label71.TabIndex = 141
        Me.Label71.Text = "冻结时间："
        '
        'TxtColdMonth
        '
        Me.TxtColdMonth.Location = New System.Drawing.Point(523, 33)
        Me.TxtColdMonth.Name = "TxtColdMonth"
        Me.TxtColdMonth.Size = New System.Drawing.Size(163, 21)
        Me.TxtColdMonth.TabIndex = 140
        '
        'BtnReadColdMonth
        '
        Me.BtnReadColdMonth.Location = New System.Drawing.Point(620, 5)
        Me.BtnReadColdMonth.Name = "BtnReadColdMonth"
        Me.BtnReadColdMonth.Size = New System.Drawing.Size(117, 23)
        Me.BtnReadColdMonth.TabIndex = 139
        Me.BtnReadColdMonth.Text = "读取月冻结数据"
        Me.BtnReadColdMonth.UseVisualStyleBackColor = True
        '
        'LblSelect
        '
        Me.LblSelect.AutoSize = True
        Me.LblSelect.Location = New System.Drawing.Point(4, 16)
        Me.LblSelect.Name = "LblSelect"
        Me.LblSelect.Size = New System.Drawing.Size(101, 12)
        Me.LblSelect.TabIndex = 129
        Me.LblSelect.Text = "选择上几日数据："
        '
        'CmbDay
        '
        Me.CmbDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDay.FormattingEnabled = True
        Me.CmbDay.Location = New System.Drawing.Point(111, 11)
        Me.CmbDay.Name = "CmbDay"
        Me.CmbDay.Size = New System.Drawing.Size(91, 20)
        Me.CmbDay.TabIndex = 128
        '
        'Lbl46
        '
        Me.Lbl46.AutoSize = True
        Me.Lbl46.Location = New System.Drawing.Point(407, 69)
        Me.Lbl46.Name = "Lbl46"
        Me.Lbl46.Size = New System.Drawing.Size(77, 12)
        Me.Lbl46.TabIndex = 127
        Me.Lbl46.Text = "月冻结数据："
        '
        'Lbl13
        '
        Me.Lbl13.AutoSize = True
        Me.Lbl13.Location = New System.Drawing.Point(1, 69)
        Me.Lbl13.Name = "Lbl13"
        Me.Lbl13.Size = New System.Drawing.Size(77, 12)
        Me.Lbl13.TabIndex = 126
        Me.Lbl13.Text = "日冻结数据："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(40, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 125
        Me.Label11.Text = "冻结时间："
        '
        'TxtColdday
        '
        Me.TxtColdday.Location = New System.Drawing.Point(111, 37)
        Me.TxtColdday.Name = "TxtColdday"
        Me.TxtColdday.Size = New System.Drawing.Size(163, 21)
        Me.TxtColdday.TabIndex = 124
        '
        'LvDay1
        '
        Me.LvDay1.BackColor = System.Drawing.Color.White
        Me.LvDay1.FullRowSelect = True
        Me.LvDay1.GridLines = True
        Me.LvDay1.Location = New System.Drawing.Point(409, 87)
        Me.LvDay1.Name = "LvDay1"
        Me.LvDay1.Size = New System.Drawing.Size(400, 325)
        Me.LvDay1.TabIndex = 123
        Me.LvDay1.UseCompatibleStateImageBehavior = False
        Me.LvDay1.View = System.Windows.Forms.View.Details
        '
        'BtnReadCold
        '
        Me.BtnReadCold.Location = New System.Drawing.Point(208, 8)
        Me.BtnReadCold.Name = "BtnReadCold"
        Me.BtnReadCold.Size = New System.Drawing.Size(131, 23)
        Me.BtnReadCold.TabIndex = 122
        Me.BtnReadCold.Text = "读取日冻结数据"
        Me.BtnReadCold.UseVisualStyleBackColor = True
        '
        'LVDay0
        '
        Me.LVDay0.BackColor = System.Drawing.Color.White
        Me.LVDay0.FullRowSelect = True
        Me.LVDay0.GridLines = True
        Me.LVDay0.Location = New System.Drawing.Point(3, 87)
        Me.LVDay0.Name = "LVDay0"
        Me.LVDay0.Size = New System.Drawing.Size(400, 325)
        Me.LVDay0.TabIndex = 119
        Me.LVDay0.UseCompatibleStateImageBehavior = False
        Me.LVDay0.View = System.Windows.Forms.View.Details
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Label56)
        Me.TabPage9.Controls.Add(Me.GroupBox1)
        Me.TabPage9.Controls.Add(Me.Button1)
        Me.TabPage9.Controls.Add(Me.TxtDDCOUNT)
        Me.TabPage9.Controls.Add(Me.Label36)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(814, 424)
        Me.TabPage9.TabIndex = 3
        Me.TabPage9.Text = "事件记录"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(733, 148)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(29, 12)
        Me.Label56.TabIndex = 160
        Me.Label56.Text = "未知"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.P9)
        Me.GroupBox1.Controls.Add(Me.P8)
        Me.GroupBox1.Controls.Add(Me.P7)
        Me.GroupBox1.Controls.Add(Me.P6)
        Me.GroupBox1.Controls.Add(Me.Label58)
        Me.GroupBox1.Controls.Add(Me.Panel7)
        Me.GroupBox1.Controls.Add(Me.Label57)
        Me.GroupBox1.Controls.Add(Me.Panel6)
        Me.GroupBox1.Controls.Add(Me.Panel5)
        Me.GroupBox1.Controls.Add(Me.Lbl17)
        Me.GroupBox1.Controls.Add(Me.P15)
        Me.GroupBox1.Controls.Add(Me.Lbl16)
        Me.GroupBox1.Controls.Add(Me.P14)
        Me.GroupBox1.Controls.Add(Me.Lbl15)
        Me.GroupBox1.Controls.Add(Me.P13)
        Me.GroupBox1.Controls.Add(Me.Lbl14)
        Me.GroupBox1.Controls.Add(Me.P12)
        Me.GroupBox1.Controls.Add(Me.Lbl12)
        Me.GroupBox1.Controls.Add(Me.P11)
        Me.GroupBox1.Controls.Add(Me.Lbl11)
        Me.GroupBox1.Controls.Add(Me.P10)
        Me.GroupBox1.Controls.Add(Me.Lbl10)
        Me.GroupBox1.Controls.Add(Me.Lbl9)
        Me.GroupBox1.Controls.Add(Me.Lbl8)
        Me.GroupBox1.Controls.Add(Me.Lbl7)
        Me.GroupBox1.Controls.Add(Me.Lbl6)
        Me.GroupBox1.Controls.Add(Me.P5)
        Me.GroupBox1.Controls.Add(Me.Lbl5)
        Me.GroupBox1.Controls.Add(Me.P4)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.P3)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.P2)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.P1)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.P0)
        Me.GroupBox1.Location = New System.Drawing.Point(30, 42)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(755, 192)
        Me.GroupBox1.TabIndex = 129
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "电表故障告警"
        '
        'P9
        '
        Me.P9.BackColor = System.Drawing.Color.LightGray
        Me.P9.Location = New System.Drawing.Point(383, 98)
        Me.P9.Name = "P9"
        Me.P9.Size = New System.Drawing.Size(20, 20)
        Me.P9.TabIndex = 145
        '
        'P8
        '
        Me.P8.BackColor = System.Drawing.Color.LightGray
        Me.P8.Location = New System.Drawing.Point(383, 72)
        Me.P8.Name = "P8"
        Me.P8.Size = New System.Drawing.Size(20, 20)
        Me.P8.TabIndex = 143
        '
        'P7
        '
        Me.P7.BackColor = System.Drawing.Color.LightGray
        Me.P7.Location = New System.Drawing.Point(383, 46)
        Me.P7.Name = "P7"
        Me.P7.Size = New System.Drawing.Size(20, 20)
        Me.P7.TabIndex = 141
        '
        'P6
        '
        Me.P6.BackColor = System.Drawing.Color.LightGray
        Me.P6.Location = New System.Drawing.Point(383, 20)
        Me.P6.Name = "P6"
        Me.P6.Size = New System.Drawing.Size(20, 20)
        Me.P6.TabIndex = 139
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(703, 167)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(29, 12)
        Me.Label58.TabIndex = 164
        Me.Label58.Text = "故障"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Red
        Me.Panel7.Location = New System.Drawing.Point(683, 163)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(20, 20)
        Me.Panel7.TabIndex = 163
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(703, 135)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(29, 12)
        Me.Label57.TabIndex = 162
        Me.Label57.Text = "正常"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Green
        Me.Panel6.Location = New System.Drawing.Point(683, 131)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(20, 20)
        Me.Panel6.TabIndex = 161
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightGray
        Me.Panel5.Location = New System.Drawing.Point(683, 102)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(20, 20)
        Me.Panel5.TabIndex = 159
        '
        'Lbl17
        '
        Me.Lbl17.AutoSize = True
        Me.Lbl17.Location = New System.Drawing.Point(476, 151)
        Me.Lbl17.Name = "Lbl17"
        Me.Lbl17.Size = New System.Drawing.Size(119, 12)
        Me.Lbl17.TabIndex = 158
        Me.Lbl17.Text = "第六路电流相序出错:"
        '
        'P15
        '
        Me.P15.BackColor = System.Drawing.Color.LightGray
        Me.P15.Location = New System.Drawing.Point(613, 147)
        Me.P15.Name = "P15"
        Me.P15.Size = New System.Drawing.Size(20, 20)
        Me.P15.TabIndex = 157
        '
        'Lbl16
        '
        Me.Lbl16.AutoSize = True
        Me.Lbl16.Location = New System.Drawing.Point(476, 125)
        Me.Lbl16.Name = "Lbl16"
        Me.Lbl16.Size = New System.Drawing.Size(119, 12)
        Me.Lbl16.TabIndex = 156
        Me.Lbl16.Text = "第五路电流相序出错:"
        '
        'P14
        '
        Me.P14.BackColor = System.Drawing.Color.LightGray
        Me.P14.Location = New System.Drawing.Point(613, 121)
        Me.P14.Name = "P14"
        Me.P14.Size = New System.Drawing.Size(20, 20)
        Me.P14.TabIndex = 155
        '
        'Lbl15
        '
        Me.Lbl15.AutoSize = True
        Me.Lbl15.Location = New System.Drawing.Point(476, 99)
        Me.Lbl15.Name = "Lbl15"
        Me.Lbl15.Size = New System.Drawing.Size(119, 12)
        Me.Lbl15.TabIndex = 154
        Me.Lbl15.Text = "第四路电流相序出错:"
        '
        'P13
        '
        Me.P13.BackColor = System.Drawing.Color.LightGray
        Me.P13.Location = New System.Drawing.Point(613, 95)
        Me.P13.Name = "P13"
        Me.P13.Size = New System.Drawing.Size(20, 20)
        Me.P13.TabIndex = 153
        '
        'Lbl14
        '
        Me.Lbl14.AutoSize = True
        Me.Lbl14.Location = New System.Drawing.Point(476, 73)
        Me.Lbl14.Name = "Lbl14"
        Me.Lbl14.Size = New System.Drawing.Size(119, 12)
        Me.Lbl14.TabIndex = 152
        Me.Lbl14.Text = "第三路电流相序出错:"
        '
        'P12
        '
        Me.P12.BackColor = System.Drawing.Color.LightGray
        Me.P12.Location = New System.Drawing.Point(613, 69)
        Me.P12.Name = "P12"
        Me.P12.Size = New System.Drawing.Size(20, 20)
        Me.P12.TabIndex = 151
        '
        'Lbl12
        '
        Me.Lbl12.AutoSize = True
        Me.Lbl12.Location = New System.Drawing.Point(476, 47)
        Me.Lbl12.Name = "Lbl12"
        Me.Lbl12.Size = New System.Drawing.Size(119, 12)
        Me.Lbl12.TabIndex = 150
        Me.Lbl12.Text = "第二路电流相序出错:"
        '
        'P11
        '
        Me.P11.BackColor = System.Drawing.Color.LightGray
        Me.P11.Location = New System.Drawing.Point(613, 43)
        Me.P11.Name = "P11"
        Me.P11.Size = New System.Drawing.Size(20, 20)
        Me.P11.TabIndex = 149
        '
        'Lbl11
        '
        Me.Lbl11.AutoSize = True
        Me.Lbl11.Location = New System.Drawing.Point(476, 21)
        Me.Lbl11.Name = "Lbl11"
        Me.Lbl11.Size = New System.Drawing.Size(119, 12)
        Me.Lbl11.TabIndex = 148
        Me.Lbl11.Text = "第一路电流相序出错:"
        '
        'P10
        '
        Me.P10.BackColor = System.Drawing.Color.LightGray
        Me.P10.Location = New System.Drawing.Point(613, 17)
        Me.P10.Name = "P10"
        Me.P10.Size = New System.Drawing.Size(20, 20)
        Me.P10.TabIndex = 147
        '
        'Lbl10
        '
        Me.Lbl10.AutoSize = True
        Me.Lbl10.Location = New System.Drawing.Point(237, 102)
        Me.Lbl10.Name = "Lbl10"
        Me.Lbl10.Size = New System.Drawing.Size(95, 12)
        Me.Lbl10.TabIndex = 146
        Me.Lbl10.Text = "总电压相序出错:"
        '
        'Lbl9
        '
        Me.Lbl9.AutoSize = True
        Me.Lbl9.Location = New System.Drawing.Point(237, 76)
        Me.Lbl9.Name = "Lbl9"
        Me.Lbl9.Size = New System.Drawing.Size(119, 12)
        Me.Lbl9.TabIndex = 144
        Me.Lbl9.Text = "瞬时数据存储区异常:"
        '
        'Lbl8
        '
        Me.Lbl8.AutoSize = True
        Me.Lbl8.Location = New System.Drawing.Point(237, 50)
        Me.Lbl8.Name = "Lbl8"
        Me.Lbl8.Size = New System.Drawing.Size(95, 12)
        Me.Lbl8.TabIndex = 142
        Me.Lbl8.Text = "冻结存储区异常:"
        '
        'Lbl7
        '
        Me.Lbl7.AutoSize = True
        Me.Lbl7.Location = New System.Drawing.Point(237, 24)
        Me.Lbl7.Name = "Lbl7"
        Me.Lbl7.Size = New System.Drawing.Size(95, 12)
        Me.Lbl7.TabIndex = 140
        Me.Lbl7.Text = "参数存储区异常:"
        '
        'Lbl6
        '
        Me.Lbl6.AutoSize = True
        Me.Lbl6.Location = New System.Drawing.Point(16, 154)
        Me.Lbl6.Name = "Lbl6"
        Me.Lbl6.Size = New System.Drawing.Size(131, 12)
        Me.Lbl6.TabIndex = 138
        Me.Lbl6.Text = "第六路电参量计量异常:"
        '
        'P5
        '
        Me.P5.BackColor = System.Drawing.Color.LightGray
        Me.P5.Location = New System.Drawing.Point(149, 150)
        Me.P5.Name = "P5"
        Me.P5.Size = New System.Drawing.Size(20, 20)
        Me.P5.TabIndex = 137
        '
        'Lbl5
        '
        Me.Lbl5.AutoSize = True
        Me.Lbl5.Location = New System.Drawing.Point(16, 128)
        Me.Lbl5.Name = "Lbl5"
        Me.Lbl5.Size = New System.Drawing.Size(131, 12)
        Me.Lbl5.TabIndex = 136
        Me.Lbl5.Text = "第五路电参量计量异常:"
        '
        'P4
        '
        Me.P4.BackColor = System.Drawing.Color.LightGray
        Me.P4.Location = New System.Drawing.Point(149, 124)
        Me.P4.Name = "P4"
        Me.P4.Size = New System.Drawing.Size(20, 20)
        Me.P4.TabIndex = 135
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(16, 102)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(131, 12)
        Me.Label40.TabIndex = 134
        Me.Label40.Text = "第四路电参量计量异常:"
        '
        'P3
        '
        Me.P3.BackColor = System.Drawing.Color.LightGray
        Me.P3.Location = New System.Drawing.Point(149, 98)
        Me.P3.Name = "P3"
        Me.P3.Size = New System.Drawing.Size(20, 20)
        Me.P3.TabIndex = 133
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(16, 76)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(131, 12)
        Me.Label39.TabIndex = 132
        Me.Label39.Text = "第三路电参量计量异常:"
        '
        'P2
        '
        Me.P2.BackColor = System.Drawing.Color.LightGray
        Me.P2.Location = New System.Drawing.Point(149, 72)
        Me.P2.Name = "P2"
        Me.P2.Size = New System.Drawing.Size(20, 20)
        Me.P2.TabIndex = 131
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(16, 50)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(131, 12)
        Me.Label38.TabIndex = 130
        Me.Label38.Text = "第二路电参量计量异常:"
        '
        'P1
        '
        Me.P1.BackColor = System.Drawing.Color.LightGray
        Me.P1.Location = New System.Drawing.Point(149, 46)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(20, 20)
        Me.P1.TabIndex = 129
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(16, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(131, 12)
        Me.Label37.TabIndex = 128
        Me.Label37.Text = "第一路电参量计量异常:"
        '
        'P0
        '
        Me.P0.BackColor = System.Drawing.Color.LightGray
        Me.P0.Location = New System.Drawing.Point(149, 20)
        Me.P0.Name = "P0"
        Me.P0.Size = New System.Drawing.Size(20, 20)
        Me.P0.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(219, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(195, 23)
        Me.Button1.TabIndex = 128
        Me.Button1.Text = "读取掉电次数及故障告警"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TxtDDCOUNT
        '
        Me.TxtDDCOUNT.Location = New System.Drawing.Point(99, 15)
        Me.TxtDDCOUNT.Name = "TxtDDCOUNT"
        Me.TxtDDCOUNT.Size = New System.Drawing.Size(100, 21)
        Me.TxtDDCOUNT.TabIndex = 126
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(28, 19)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(77, 12)
        Me.Label36.TabIndex = 127
        Me.Label36.Text = "总掉电次数："
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.BtnReadElecDX)
        Me.TabPage10.Controls.Add(Me.CmbLS)
        Me.TabPage10.Controls.Add(Me.Label59)
        Me.TabPage10.Controls.Add(Me.LVDNSingle)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(814, 424)
        Me.TabPage10.TabIndex = 4
        Me.TabPage10.Text = "各路分相电能"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'BtnReadElecDX
        '
        Me.BtnReadElecDX.Location = New System.Drawing.Point(54, 85)
        Me.BtnReadElecDX.Name = "BtnReadElecDX"
        Me.BtnReadElecDX.Size = New System.Drawing.Size(97, 29)
        Me.BtnReadElecDX.TabIndex = 151
        Me.BtnReadElecDX.Text = "读取分相电能"
        Me.BtnReadElecDX.UseVisualStyleBackColor = True
        '
        'CmbLS
        '
        Me.CmbLS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbLS.FormattingEnabled = True
        Me.CmbLS.Location = New System.Drawing.Point(30, 41)
        Me.CmbLS.Name = "CmbLS"
        Me.CmbLS.Size = New System.Drawing.Size(157, 20)
        Me.CmbLS.TabIndex = 150
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(14, 24)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(59, 12)
        Me.Label59.TabIndex = 149
        Me.Label59.Text = "路数选择:"
        '
        'LVDNSingle
        '
        Me.LVDNSingle.BackColor = System.Drawing.Color.White
        Me.LVDNSingle.FullRowSelect = True
        Me.LVDNSingle.GridLines = True
        Me.LVDNSingle.Location = New System.Drawing.Point(193, 3)
        Me.LVDNSingle.Name = "LVDNSingle"
        Me.LVDNSingle.Size = New System.Drawing.Size(608, 419)
        Me.LVDNSingle.TabIndex = 13
        Me.LVDNSingle.UseCompatibleStateImageBehavior = False
        Me.LVDNSingle.View = System.Windows.Forms.View.Details
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.BtnReadDataDX)
        Me.TabPage5.Controls.Add(Me.CmbLSDX)
        Me.TabPage5.Controls.Add(Me.Label43)
        Me.TabPage5.Controls.Add(Me.LVSingle)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(814, 424)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "单相多路数据"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'BtnReadDataDX
        '
        Me.BtnReadDataDX.Location = New System.Drawing.Point(28, 61)
        Me.BtnReadDataDX.Name = "BtnReadDataDX"
        Me.BtnReadDataDX.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadDataDX.TabIndex = 158
        Me.BtnReadDataDX.Text = "读取"
        Me.BtnReadDataDX.UseVisualStyleBackColor = True
        '
        'CmbLSDX
        '
        Me.CmbLSDX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbLSDX.FormattingEnabled = True
        Me.CmbLSDX.Location = New System.Drawing.Point(3, 33)
        Me.CmbLSDX.Name = "CmbLSDX"
        Me.CmbLSDX.Size = New System.Drawing.Size(129, 20)
        Me.CmbLSDX.TabIndex = 157
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(1, 16)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(59, 12)
        Me.Label43.TabIndex = 156
        Me.Label43.Text = "路数选择:"
        '
        'LVSingle
        '
        Me.LVSingle.BackColor = System.Drawing.Color.White
        Me.LVSingle.FullRowSelect = True
        Me.LVSingle.GridLines = True
        Me.LVSingle.Location = New System.Drawing.Point(173, 3)
        Me.LVSingle.Name = "LVSingle"
        Me.LVSingle.Size = New System.Drawing.Size(638, 419)
        Me.LVSingle.TabIndex = 13
        Me.LVSingle.UseCompatibleStateImageBehavior = False
        Me.LVSingle.View = System.Windows.Forms.View.Details
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.BtnReadDataKZ)
        Me.TabPage7.Controls.Add(Me.CmbKZLS)
        Me.TabPage7.Controls.Add(Me.Label35)
        Me.TabPage7.Controls.Add(Me.LVkz)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(814, 424)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "扩展瞬时数据"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'BtnReadDataKZ
        '
        Me.BtnReadDataKZ.Location = New System.Drawing.Point(30, 60)
        Me.BtnReadDataKZ.Name = "BtnReadDataKZ"
        Me.BtnReadDataKZ.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadDataKZ.TabIndex = 155
        Me.BtnReadDataKZ.Text = "读取"
        Me.BtnReadDataKZ.UseVisualStyleBackColor = True
        '
        'CmbKZLS
        '
        Me.CmbKZLS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKZLS.FormattingEnabled = True
        Me.CmbKZLS.Location = New System.Drawing.Point(5, 34)
        Me.CmbKZLS.Name = "CmbKZLS"
        Me.CmbKZLS.Size = New System.Drawing.Size(129, 20)
        Me.CmbKZLS.TabIndex = 154
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(3, 15)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(59, 12)
        Me.Label35.TabIndex = 153
        Me.Label35.Text = "路数选择:"
        '
        'LVkz
        '
        Me.LVkz.BackColor = System.Drawing.Color.White
        Me.LVkz.FullRowSelect = True
        Me.LVkz.GridLines = True
        Me.LVkz.Location = New System.Drawing.Point(159, 3)
        Me.LVkz.Name = "LVkz"
        Me.LVkz.Size = New System.Drawing.Size(643, 419)
        Me.LVkz.TabIndex = 14
        Me.LVkz.UseCompatibleStateImageBehavior = False
        Me.LVkz.View = System.Windows.Forms.View.Details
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
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Location = New System.Drawing.Point(6, 1)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(832, 445)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.GroupBox5)
        Me.TabPage8.Controls.Add(Me.GroupBox2)
        Me.TabPage8.Controls.Add(Me.GMC)
        Me.TabPage8.Controls.Add(Me.Gtime208)
        Me.TabPage8.Controls.Add(Me.GUI208)
        Me.TabPage8.Controls.Add(Me.Gbtl208)
        Me.TabPage8.Controls.Add(Me.GAddr208)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(824, 419)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "参数设置"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TxtSetDN4)
        Me.GroupBox5.Controls.Add(Me.LblDN4)
        Me.GroupBox5.Controls.Add(Me.TxtSetDN3)
        Me.GroupBox5.Controls.Add(Me.LblDN3)
        Me.GroupBox5.Controls.Add(Me.TxtSetDN2)
        Me.GroupBox5.Controls.Add(Me.LblDN2)
        Me.GroupBox5.Controls.Add(Me.TxtSetDN1)
        Me.GroupBox5.Controls.Add(Me.LblDN1)
        Me.GroupBox5.Controls.Add(Me.TxtSetDN0)
        Me.GroupBox5.Controls.Add(Me.LblDN0)
        Me.GroupBox5.Controls.Add(Me.Button7)
        Me.GroupBox5.Controls.Add(Me.Button6)
        Me.GroupBox5.Controls.Add(Me.Button5)
        Me.GroupBox5.Controls.Add(Me.Button4)
        Me.GroupBox5.Controls.Add(Me.CmbDNLS)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Location = New System.Drawing.Point(377, 218)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(437, 176)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "电能清零"
        '
        'TxtSetDN4
        '
        Me.TxtSetDN4.Location = New System.Drawing.Point(275, 143)
        Me.TxtSetDN4.Name = "TxtSetDN4"
        Me.TxtSetDN4.Size = New System.Drawing.Size(106, 21)
        Me.TxtSetDN4.TabIndex = 166
        '
        'LblDN4
        '
        Me.LblDN4.AutoSize = True
        Me.LblDN4.Location = New System.Drawing.Point(134, 149)
        Me.LblDN4.Name = "LblDN4"
        Me.LblDN4.Size = New System.Drawing.Size(137, 12)
        Me.LblDN4.TabIndex = 165
        Me.LblDN4.Text = "组合无功2电能(kvarh)："
        '
        'TxtSetDN3
        '
        Me.TxtSetDN3.Location = New System.Drawing.Point(275, 116)
        Me.TxtSetDN3.Name = "TxtSetDN3"
        Me.TxtSetDN3.Size = New System.Drawing.Size(106, 21)
        Me.TxtSetDN3.TabIndex = 164
        '
        'LblDN3
        '
        Me.LblDN3.AutoSize = True
        Me.LblDN3.Location = New System.Drawing.Point(134, 122)
        Me.LblDN3.Name = "LblDN3"
        Me.LblDN3.Size = New System.Drawing.Size(137, 12)
        Me.LblDN3.TabIndex = 163
        Me.LblDN3.Text = "组合无功1电能(kvarh)："
        '
        'TxtSetDN2
        '
        Me.TxtSetDN2.Location = New System.Drawing.Point(275, 89)
        Me.TxtSetDN2.Name = "TxtSetDN2"
        Me.TxtSetDN2.Size = New System.Drawing.Size(106, 21)
        Me.TxtSetDN2.TabIndex = 162
        '
        'LblDN2
        '
        Me.LblDN2.AutoSize = True
        Me.LblDN2.Location = New System.Drawing.Point(152, 95)
        Me.LblDN2.Name = "LblDN2"
        Me.LblDN2.Size = New System.Drawing.Size(119, 12)
        Me.LblDN2.TabIndex = 161
        Me.LblDN2.Text = "反向有功电能(kWh)："
        '
        'TxtSetDN1
        '
        Me.TxtSetDN1.Location = New System.Drawing.Point(275, 62)
        Me.TxtSetDN1.Name = "TxtSetDN1"
        Me.TxtSetDN1.Size = New System.Drawing.Size(106, 21)
        Me.TxtSetDN1.TabIndex = 160
        '
        'LblDN1
        '
        Me.LblDN1.AutoSize = True
        Me.LblDN1.Location = New System.Drawing.Point(152, 68)
        Me.LblDN1.Name = "LblDN1"
        Me.LblDN1.Size = New System.Drawing.Size(119, 12)
        Me.LblDN1.TabIndex = 159
        Me.LblDN1.Text = "正向有功电能(kWh)："
        '
        'TxtSetDN0
        '
        Me.TxtSetDN0.Location = New System.Drawing.Point(275, 35)
        Me.TxtSetDN0.Name = "TxtSetDN0"
        Me.TxtSetDN0.Size = New System.Drawing.Size(106, 21)
        Me.TxtSetDN0.TabIndex = 158
        '
        'LblDN0
        '
        Me.LblDN0.AutoSize = True
        Me.LblDN0.Location = New System.Drawing.Point(152, 41)
        Me.LblDN0.Name = "LblDN0"
        Me.LblDN0.Size = New System.Drawing.Size(119, 12)
        Me.LblDN0.TabIndex = 157
        Me.LblDN0.Text = "组合有功电能(kWh)："
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(6, 147)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(90, 23)
        Me.Button7.TabIndex = 156
        Me.Button7.Text = "清除全部电量"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(6, 117)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(90, 23)
        Me.Button6.TabIndex = 155
        Me.Button6.Text = "单路电量清零"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(6, 87)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(90, 23)
        Me.Button5.TabIndex = 154
        Me.Button5.Text = "单路电量设置"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(6, 57)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(90, 23)
        Me.Button4.TabIndex = 153
        Me.Button4.Text = "读电量"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'CmbDNLS
        '
        Me.CmbDNLS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDNLS.FormattingEnabled = True
        Me.CmbDNLS.Location = New System.Drawing.Point(6, 35)
        Me.CmbDNLS.Name = "CmbDNLS"
        Me.CmbDNLS.Size = New System.Drawing.Size(90, 20)
        Me.CmbDNLS.TabIndex = 152
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 17)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(59, 12)
        Me.Label31.TabIndex = 151
        Me.Label31.Text = "路数选择:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BtnSetBB5)
        Me.GroupBox2.Controls.Add(Me.BtnSetBB4)
        Me.GroupBox2.Controls.Add(Me.BtnSetBB3)
        Me.GroupBox2.Controls.Add(Me.BtnSetBB2)
        Me.GroupBox2.Controls.Add(Me.BtnSetBB1)
        Me.GroupBox2.Controls.Add(Me.BtnSetBB0)
        Me.GroupBox2.Controls.Add(Me.TxtSetIbb5)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.TxtSetIbb4)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.TxtSetIbb3)
        Me.GroupBox2.Controls.Add(Me.Label54)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.TxtSetIbb2)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.TxtSetIbb1)
        Me.GroupBox2.Controls.Add(Me.Label60)
        Me.GroupBox2.Controls.Add(Me.TxtSetIbb0)
        Me.GroupBox2.Controls.Add(Me.Label61)
        Me.GroupBox2.Controls.Add(Me.TxtSetUbb)
        Me.GroupBox2.Controls.Add(Me.Label62)
        Me.GroupBox2.Location = New System.Drawing.Point(169, 152)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(202, 242)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "变比设置"
        '
        'BtnSetBB5
        '
        Me.BtnSetBB5.Location = New System.Drawing.Point(144, 175)
        Me.BtnSetBB5.Name = "BtnSetBB5"
        Me.BtnSetBB5.Size = New System.Drawing.Size(52, 23)
        Me.BtnSetBB5.TabIndex = 31
        Me.BtnSetBB5.Text = "设置"
        Me.BtnSetBB5.UseVisualStyleBackColor = True
        '
        'BtnSetBB4
        '
        Me.BtnSetBB4.Location = New System.Drawing.Point(144, 149)
        Me.BtnSetBB4.Name = "BtnSetBB4"
        Me.BtnSetBB4.Size = New System.Drawing.Size(52, 23)
        Me.BtnSetBB4.TabIndex = 30
        Me.BtnSetBB4.Text = "设置"
        Me.BtnSetBB4.UseVisualStyleBackColor = True
        '
        'BtnSetBB3
        '
        Me.BtnSetBB3.Location = New System.Drawing.Point(144, 123)
        Me.BtnSetBB3.Name = "BtnSetBB3"
        Me.BtnSetBB3.Size = New System.Drawing.Size(52, 23)
        Me.BtnSetBB3.TabIndex = 29
        Me.BtnSetBB3.Text = "设置"
        Me.BtnSetBB3.UseVisualStyleBackColor = True
        '
        'BtnSetBB2
        '
        Me.BtnSetBB2.Location = New System.Drawing.Point(144, 97)
        Me.BtnSetBB2.Name = "BtnSetBB2"
        Me.BtnSetBB2.Size = New System.Drawing.Size(52, 23)
        Me.BtnSetBB2.TabIndex = 28
        Me.BtnSetBB2.Text = "设置"
        Me.BtnSetBB2.UseVisualStyleBackColor = True
        '
        'BtnSetBB1
        '
        Me.BtnSetBB1.Location = New System.Drawing.Point(144, 71)
        Me.BtnSetBB1.Name = "BtnSetBB1"
        Me.BtnSetBB1.Size = New System.Drawing.Size(52, 23)
        Me.BtnSetBB1.TabIndex = 27
        Me.BtnSetBB1.Text = "设置"
        Me.BtnSetBB1.UseVisualStyleBackColor = True
        '
        'BtnSetBB0
        '
        Me.BtnSetBB0.Location = New System.Drawing.Point(144, 45)
        Me.BtnSetBB0.Name = "BtnSetBB0"
        Me.BtnSetBB0.Size = New System.Drawing.Size(52, 23)
        Me.BtnSetBB0.TabIndex = 26
        Me.BtnSetBB0.Text = "设置"
        Me.BtnSetBB0.UseVisualStyleBackColor = True
        '
        'TxtSetIbb5
        '
        Me.TxtSetIbb5.Location = New System.Drawing.Point(86, 179)
        Me.TxtSetIbb5.Name = "TxtSetIbb5"
        Me.TxtSetIbb5.Size = New System.Drawing.Size(51, 21)
        Me.TxtSetIbb5.TabIndex = 25
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(7, 182)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(83, 12)
        Me.Label41.TabIndex = 24
        Me.Label41.Text = "6路电流变比："
        '
        'TxtSetIbb4
        '
        Me.TxtSetIbb4.Location = New System.Drawing.Point(86, 152)
        Me.TxtSetIbb4.Name = "TxtSetIbb4"
        Me.TxtSetIbb4.Size = New System.Drawing.Size(51, 21)
        Me.TxtSetIbb4.TabIndex = 23
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(7, 155)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(83, 12)
        Me.Label42.TabIndex = 22
        Me.Label42.Text = "5路电流变比："
        '
        'TxtSetIbb3
        '
        Me.TxtSetIbb3.Location = New System.Drawing.Point(86, 125)
        Me.TxtSetIbb3.Name = "TxtSetIbb3"
        Me.TxtSetIbb3.Size = New System.Drawing.Size(51, 21)
        Me.TxtSetIbb3.TabIndex = 21
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(7, 128)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(83, 12)
        Me.Label54.TabIndex = 20
        Me.Label54.Text = "4路电流变比："
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(77, 207)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 23)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "设置"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(5, 207)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(60, 23)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "读取"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TxtSetIbb2
        '
        Me.TxtSetIbb2.Location = New System.Drawing.Point(86, 101)
        Me.TxtSetIbb2.Name = "TxtSetIbb2"
        Me.TxtSetIbb2.Size = New System.Drawing.Size(51, 21)
        Me.TxtSetIbb2.TabIndex = 17
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(7, 104)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(83, 12)
        Me.Label55.TabIndex = 16
        Me.Label55.Text = "3路电流变比："
        '
        'TxtSetIbb1
        '
        Me.TxtSetIbb1.Location = New System.Drawing.Point(86, 74)
        Me.TxtSetIbb1.Name = "TxtSetIbb1"
        Me.TxtSetIbb1.Size = New System.Drawing.Size(51, 21)
        Me.TxtSetIbb1.TabIndex = 15
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(7, 77)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(83, 12)
        Me.Label60.TabIndex = 14
        Me.Label60.Text = "2路电流变比："
        '
        'TxtSetIbb0
        '
        Me.TxtSetIbb0.Location = New System.Drawing.Point(86, 47)
        Me.TxtSetIbb0.Name = "TxtSetIbb0"
        Me.TxtSetIbb0.Size = New System.Drawing.Size(51, 21)
        Me.TxtSetIbb0.TabIndex = 13
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(7, 50)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(83, 12)
        Me.Label61.TabIndex = 12
        Me.Label61.Text = "1路电流变比："
        '
        'TxtSetUbb
        '
        Me.TxtSetUbb.Enabled = False
        Me.TxtSetUbb.Location = New System.Drawing.Point(86, 20)
        Me.TxtSetUbb.Name = "TxtSetUbb"
        Me.TxtSetUbb.Size = New System.Drawing.Size(51, 21)
        Me.TxtSetUbb.TabIndex = 11
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(25, 23)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(65, 12)
        Me.Label62.TabIndex = 10
        Me.Label62.Text = "电压变比："
        '
        'GMC
        '
        Me.GMC.Controls.Add(Me.BtnSet208)
        Me.GMC.Controls.Add(Me.BtnRead208)
        Me.GMC.Controls.Add(Me.ChkZX1)
        Me.GMC.Controls.Add(Me.ChkZX0)
        Me.GMC.Controls.Add(Me.ChkZX5)
        Me.GMC.Controls.Add(Me.ChkZX4)
        Me.GMC.Controls.Add(Me.ChkZX3)
        Me.GMC.Controls.Add(Me.ChkZX2)
        Me.GMC.Location = New System.Drawing.Point(377, 85)
        Me.GMC.Name = "GMC"
        Me.GMC.Size = New System.Drawing.Size(437, 127)
        Me.GMC.TabIndex = 4
        Me.GMC.TabStop = False
        '
        'BtnSet208
        '
        Me.BtnSet208.Location = New System.Drawing.Point(217, 88)
        Me.BtnSet208.Name = "BtnSet208"
        Me.BtnSet208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSet208.TabIndex = 31
        Me.BtnSet208.Text = "设置"
        Me.BtnSet208.UseVisualStyleBackColor = True
        '
        'BtnRead208
        '
        Me.BtnRead208.Location = New System.Drawing.Point(140, 88)
        Me.BtnRead208.Name = "BtnRead208"
        Me.BtnRead208.Size = New System.Drawing.Size(60, 23)
        Me.BtnRead208.TabIndex = 30
        Me.BtnRead208.Text = "读取"
        Me.BtnRead208.UseVisualStyleBackColor = True
        '
        'ChkZX1
        '
        Me.ChkZX1.AutoSize = True
        Me.ChkZX1.Location = New System.Drawing.Point(227, 20)
        Me.ChkZX1.Name = "ChkZX1"
        Me.ChkZX1.Size = New System.Drawing.Size(204, 16)
        Me.ChkZX1.TabIndex = 23
        Me.ChkZX1.Text = "ModBus实际值输出电能乘电流变比"
        Me.ChkZX1.UseVisualStyleBackColor = True
        '
        'ChkZX0
        '
        Me.ChkZX0.AutoSize = True
        Me.ChkZX0.Location = New System.Drawing.Point(5, 20)
        Me.ChkZX0.Name = "ChkZX0"
        Me.ChkZX0.Size = New System.Drawing.Size(216, 16)
        Me.ChkZX0.TabIndex = 22
        Me.ChkZX0.Text = "ModBus实际值输出电参数乘电流变比"
        Me.ChkZX0.UseVisualStyleBackColor = True
        '
        'ChkZX5
        '
        Me.ChkZX5.AutoSize = True
        Me.ChkZX5.Location = New System.Drawing.Point(226, 65)
        Me.ChkZX5.Name = "ChkZX5"
        Me.ChkZX5.Size = New System.Drawing.Size(150, 16)
        Me.ChkZX5.TabIndex = 21
        Me.ChkZX5.Text = "645通讯电能乘电流变比"
        Me.ChkZX5.UseVisualStyleBackColor = True
        '
        'ChkZX4
        '
        Me.ChkZX4.AutoSize = True
        Me.ChkZX4.Location = New System.Drawing.Point(5, 65)
        Me.ChkZX4.Name = "ChkZX4"
        Me.ChkZX4.Size = New System.Drawing.Size(162, 16)
        Me.ChkZX4.TabIndex = 20
        Me.ChkZX4.Text = "645通讯电参数乘电流变比"
        Me.ChkZX4.UseVisualStyleBackColor = True
        '
        'ChkZX3
        '
        Me.ChkZX3.AutoSize = True
        Me.ChkZX3.Location = New System.Drawing.Point(227, 43)
        Me.ChkZX3.Name = "ChkZX3"
        Me.ChkZX3.Size = New System.Drawing.Size(132, 16)
        Me.ChkZX3.TabIndex = 19
        Me.ChkZX3.Text = "显示电能乘电流变比"
        Me.ChkZX3.UseVisualStyleBackColor = True
        '
        'ChkZX2
        '
        Me.ChkZX2.AutoSize = True
        Me.ChkZX2.Location = New System.Drawing.Point(5, 43)
        Me.ChkZX2.Name = "ChkZX2"
        Me.ChkZX2.Size = New System.Drawing.Size(144, 16)
        Me.ChkZX2.TabIndex = 18
        Me.ChkZX2.Text = "显示电参数乘电流变比"
        Me.ChkZX2.UseVisualStyleBackColor = True
        '
        'Gtime208
        '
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
        Me.Gtime208.Controls.Add(Me.TxtDay)
        Me.Gtime208.Controls.Add(Me.Label26)
        Me.Gtime208.Controls.Add(Me.TxtMonth)
        Me.Gtime208.Controls.Add(Me.Label25)
        Me.Gtime208.Controls.Add(Me.TxtYear)
        Me.Gtime208.Controls.Add(Me.Label24)
        Me.Gtime208.Location = New System.Drawing.Point(377, 4)
        Me.Gtime208.Name = "Gtime208"
        Me.Gtime208.Size = New System.Drawing.Size(437, 75)
        Me.Gtime208.TabIndex = 3
        Me.Gtime208.TabStop = False
        Me.Gtime208.Text = "时钟区"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(13, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 12)
        Me.Label34.TabIndex = 30
        Me.Label34.Text = "20"
        '
        'BtnSetTime208
        '
        Me.BtnSetTime208.Location = New System.Drawing.Point(321, 43)
        Me.BtnSetTime208.Name = "BtnSetTime208"
        Me.BtnSetTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetTime208.TabIndex = 29
        Me.BtnSetTime208.Text = "设置"
        Me.BtnSetTime208.UseVisualStyleBackColor = True
        '
        'BtnReadTime208
        '
        Me.BtnReadTime208.Location = New System.Drawing.Point(244, 43)
        Me.BtnReadTime208.Name = "BtnReadTime208"
        Me.BtnReadTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadTime208.TabIndex = 28
        Me.BtnReadTime208.Text = "读取"
        Me.BtnReadTime208.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(128, 50)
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
        Me.RadioButton3.Location = New System.Drawing.Point(34, 50)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton3.TabIndex = 26
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "系统时间"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'TxtSecond
        '
        Me.TxtSecond.Location = New System.Drawing.Point(369, 16)
        Me.TxtSecond.Name = "TxtSecond"
        Me.TxtSecond.Size = New System.Drawing.Size(47, 21)
        Me.TxtSecond.TabIndex = 24
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(413, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(17, 12)
        Me.Label30.TabIndex = 25
        Me.Label30.Text = "秒"
        '
        'TxtMinute
        '
        Me.TxtMinute.Location = New System.Drawing.Point(296, 16)
        Me.TxtMinute.Name = "TxtMinute"
        Me.TxtMinute.Size = New System.Drawing.Size(47, 21)
        Me.TxtMinute.TabIndex = 22
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(346, 19)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 12)
        Me.Label29.TabIndex = 23
        Me.Label29.Text = "分"
        '
        'TxtHour
        '
        Me.TxtHour.Location = New System.Drawing.Point(226, 16)
        Me.TxtHour.Name = "TxtHour"
        Me.TxtHour.Size = New System.Drawing.Size(47, 21)
        Me.TxtHour.TabIndex = 20
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(273, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(17, 12)
        Me.Label28.TabIndex = 21
        Me.Label28.Text = "时"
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
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(138, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "月"
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(34, 16)
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(28, 21)
        Me.TxtYear.TabIndex = 12
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(59, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 12)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "年"
        '
        'GUI208
        '
        Me.GUI208.Controls.Add(Me.TxtSetI05)
        Me.GUI208.Controls.Add(Me.Label33)
        Me.GUI208.Controls.Add(Me.TxtSetI04)
        Me.GUI208.Controls.Add(Me.Label27)
        Me.GUI208.Controls.Add(Me.TxtSetI03)
        Me.GUI208.Controls.Add(Me.Label1)
        Me.GUI208.Controls.Add(Me.BtnSetUI208)
        Me.GUI208.Controls.Add(Me.BtnReadUI208)
        Me.GUI208.Controls.Add(Me.TxtSetI02)
        Me.GUI208.Controls.Add(Me.Label23)
        Me.GUI208.Controls.Add(Me.TxtSetI01)
        Me.GUI208.Controls.Add(Me.Label22)
        Me.GUI208.Controls.Add(Me.TxtSetI00)
        Me.GUI208.Controls.Add(Me.Label21)
        Me.GUI208.Controls.Add(Me.TxtSetU0)
        Me.GUI208.Controls.Add(Me.Label20)
        Me.GUI208.Location = New System.Drawing.Point(3, 152)
        Me.GUI208.Name = "GUI208"
        Me.GUI208.Size = New System.Drawing.Size(165, 242)
        Me.GUI208.TabIndex = 2
        Me.GUI208.TabStop = False
        Me.GUI208.Text = "量程设置"
        '
        'TxtSetI05
        '
        Me.TxtSetI05.Location = New System.Drawing.Point(103, 179)
        Me.TxtSetI05.Name = "TxtSetI05"
        Me.TxtSetI05.Size = New System.Drawing.Size(57, 21)
        Me.TxtSetI05.TabIndex = 25
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(7, 182)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(101, 12)
        Me.Label33.TabIndex = 24
        Me.Label33.Text = "6路电流量程(A)："
        '
        'TxtSetI04
        '
        Me.TxtSetI04.Location = New System.Drawing.Point(103, 152)
        Me.TxtSetI04.Name = "TxtSetI04"
        Me.TxtSetI04.Size = New System.Drawing.Size(57, 21)
        Me.TxtSetI04.TabIndex = 23
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(7, 155)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(101, 12)
        Me.Label27.TabIndex = 22
        Me.Label27.Text = "5路电流量程(A)："
        '
        'TxtSetI03
        '
        Me.TxtSetI03.Location = New System.Drawing.Point(103, 125)
        Me.TxtSetI03.Name = "TxtSetI03"
        Me.TxtSetI03.Size = New System.Drawing.Size(57, 21)
        Me.TxtSetI03.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 12)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "4路电流量程(A)："
        '
        'BtnSetUI208
        '
        Me.BtnSetUI208.Location = New System.Drawing.Point(87, 207)
        Me.BtnSetUI208.Name = "BtnSetUI208"
        Me.BtnSetUI208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetUI208.TabIndex = 19
        Me.BtnSetUI208.Text = "设置"
        Me.BtnSetUI208.UseVisualStyleBackColor = True
        '
        'BtnReadUI208
        '
        Me.BtnReadUI208.Location = New System.Drawing.Point(10, 207)
        Me.BtnReadUI208.Name = "BtnReadUI208"
        Me.BtnReadUI208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadUI208.TabIndex = 18
        Me.BtnReadUI208.Text = "读取"
        Me.BtnReadUI208.UseVisualStyleBackColor = True
        '
        'TxtSetI02
        '
        Me.TxtSetI02.Location = New System.Drawing.Point(103, 101)
        Me.TxtSetI02.Name = "TxtSetI02"
        Me.TxtSetI02.Size = New System.Drawing.Size(57, 21)
        Me.TxtSetI02.TabIndex = 17
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(7, 104)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(101, 12)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "3路电流量程(A)："
        '
        'TxtSetI01
        '
        Me.TxtSetI01.Location = New System.Drawing.Point(103, 74)
        Me.TxtSetI01.Name = "TxtSetI01"
        Me.TxtSetI01.Size = New System.Drawing.Size(57, 21)
        Me.TxtSetI01.TabIndex = 15
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(7, 77)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(101, 12)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "2路电流量程(A)："
        '
        'TxtSetI00
        '
        Me.TxtSetI00.Location = New System.Drawing.Point(103, 47)
        Me.TxtSetI00.Name = "TxtSetI00"
        Me.TxtSetI00.Size = New System.Drawing.Size(57, 21)
        Me.TxtSetI00.TabIndex = 13
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(7, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(101, 12)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "1路电流量程(A)："
        '
        'TxtSetU0
        '
        Me.TxtSetU0.Location = New System.Drawing.Point(103, 20)
        Me.TxtSetU0.Name = "TxtSetU0"
        Me.TxtSetU0.Size = New System.Drawing.Size(57, 21)
        Me.TxtSetU0.TabIndex = 11
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(25, 23)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 12)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "电压量程(V)："
        '
        'Gbtl208
        '
        Me.Gbtl208.Controls.Add(Me.BtnSetBTL06)
        Me.Gbtl208.Controls.Add(Me.BtnSetBtl208)
        Me.Gbtl208.Controls.Add(Me.BtnReadBTL208)
        Me.Gbtl208.Controls.Add(Me.CmbSetStopBit)
        Me.Gbtl208.Controls.Add(Me.Label12)
        Me.Gbtl208.Controls.Add(Me.CmbSetParity)
        Me.Gbtl208.Controls.Add(Me.Label10)
        Me.Gbtl208.Controls.Add(Me.CmbSetDataBit)
        Me.Gbtl208.Controls.Add(Me.Label9)
        Me.Gbtl208.Controls.Add(Me.CmbSetBTL)
        Me.Gbtl208.Controls.Add(Me.Label8)
        Me.Gbtl208.Location = New System.Drawing.Point(13, 47)
        Me.Gbtl208.Name = "Gbtl208"
        Me.Gbtl208.Size = New System.Drawing.Size(358, 99)
        Me.Gbtl208.TabIndex = 1
        Me.Gbtl208.TabStop = False
        '
        'BtnSetBTL06
        '
        Me.BtnSetBTL06.Location = New System.Drawing.Point(201, 12)
        Me.BtnSetBTL06.Name = "BtnSetBTL06"
        Me.BtnSetBTL06.Size = New System.Drawing.Size(140, 23)
        Me.BtnSetBTL06.TabIndex = 10
        Me.BtnSetBTL06.Text = "单独设置波特率"
        Me.BtnSetBTL06.UseVisualStyleBackColor = True
        Me.BtnSetBTL06.Visible = False
        '
        'BtnSetBtl208
        '
        Me.BtnSetBtl208.Location = New System.Drawing.Point(244, 63)
        Me.BtnSetBtl208.Name = "BtnSetBtl208"
        Me.BtnSetBtl208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetBtl208.TabIndex = 9
        Me.BtnSetBtl208.Text = "设置"
        Me.BtnSetBtl208.UseVisualStyleBackColor = True
        '
        'BtnReadBTL208
        '
        Me.BtnReadBTL208.Location = New System.Drawing.Point(167, 63)
        Me.BtnReadBTL208.Name = "BtnReadBTL208"
        Me.BtnReadBTL208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadBTL208.TabIndex = 8
        Me.BtnReadBTL208.Text = "读取"
        Me.BtnReadBTL208.UseVisualStyleBackColor = True
        '
        'CmbSetStopBit
        '
        Me.CmbSetStopBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetStopBit.FormattingEnabled = True
        Me.CmbSetStopBit.Location = New System.Drawing.Point(74, 66)
        Me.CmbSetStopBit.Name = "CmbSetStopBit"
        Me.CmbSetStopBit.Size = New System.Drawing.Size(76, 20)
        Me.CmbSetStopBit.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 69)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "停止位："
        '
        'CmbSetParity
        '
        Me.CmbSetParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetParity.FormattingEnabled = True
        Me.CmbSetParity.Location = New System.Drawing.Point(74, 39)
        Me.CmbSetParity.Name = "CmbSetParity"
        Me.CmbSetParity.Size = New System.Drawing.Size(121, 20)
        Me.CmbSetParity.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "校验位："
        '
        'CmbSetDataBit
        '
        Me.CmbSetDataBit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetDataBit.FormattingEnabled = True
        Me.CmbSetDataBit.Location = New System.Drawing.Point(258, 40)
        Me.CmbSetDataBit.Name = "CmbSetDataBit"
        Me.CmbSetDataBit.Size = New System.Drawing.Size(83, 20)
        Me.CmbSetDataBit.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(199, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "数据位："
        '
        'CmbSetBTL
        '
        Me.CmbSetBTL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL.FormattingEnabled = True
        Me.CmbSetBTL.Location = New System.Drawing.Point(74, 13)
        Me.CmbSetBTL.Name = "CmbSetBTL"
        Me.CmbSetBTL.Size = New System.Drawing.Size(121, 20)
        Me.CmbSetBTL.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "波特率："
        '
        'GAddr208
        '
        Me.GAddr208.Controls.Add(Me.BtnSetAddr208)
        Me.GAddr208.Controls.Add(Me.BtnReadAddr208)
        Me.GAddr208.Controls.Add(Me.TxtSetAddr)
        Me.GAddr208.Controls.Add(Me.Label7)
        Me.GAddr208.Location = New System.Drawing.Point(13, 3)
        Me.GAddr208.Name = "GAddr208"
        Me.GAddr208.Size = New System.Drawing.Size(358, 39)
        Me.GAddr208.TabIndex = 0
        Me.GAddr208.TabStop = False
        '
        'BtnSetAddr208
        '
        Me.BtnSetAddr208.Location = New System.Drawing.Point(281, 11)
        Me.BtnSetAddr208.Name = "BtnSetAddr208"
        Me.BtnSetAddr208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetAddr208.TabIndex = 5
        Me.BtnSetAddr208.Text = "写地址"
        Me.BtnSetAddr208.UseVisualStyleBackColor = True
        '
        'BtnReadAddr208
        '
        Me.BtnReadAddr208.Location = New System.Drawing.Point(204, 11)
        Me.BtnReadAddr208.Name = "BtnReadAddr208"
        Me.BtnReadAddr208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadAddr208.TabIndex = 4
        Me.BtnReadAddr208.Text = "读地址"
        Me.BtnReadAddr208.UseVisualStyleBackColor = True
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(125, 11)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "设备地址(1～247)："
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
        'CmbCommModel
        '
        Me.CmbCommModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCommModel.FormattingEnabled = True
        Me.CmbCommModel.Location = New System.Drawing.Point(18, 21)
        Me.CmbCommModel.Name = "CmbCommModel"
        Me.CmbCommModel.Size = New System.Drawing.Size(121, 20)
        Me.CmbCommModel.TabIndex = 114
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
        Me.TvwGPRS.Visible = False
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
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(311, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 12)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "检测地址："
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
        Me.Label52.Visible = False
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
        Me.GroupBox4.TabIndex = 111
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "通讯模式选择"
        '
        'TxtServerIP
        '
        Me.TxtServerIP.Enabled = False
        Me.TxtServerIP.Location = New System.Drawing.Point(20, 110)
        Me.TxtServerIP.Name = "TxtServerIP"
        Me.TxtServerIP.Size = New System.Drawing.Size(118, 21)
        Me.TxtServerIP.TabIndex = 107
        Me.TxtServerIP.Text = "192.168.116.31"
        Me.TxtServerIP.Visible = False
        '
        'TimReadData
        '
        Me.TimReadData.Interval = 6000
        '
        'TimSearchData
        '
        Me.TimSearchData.Interval = 2000
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TL1, Me.TL2, Me.TL3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1028, 22)
        Me.StatusStrip1.TabIndex = 112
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
        Me.TL2.Text = "欢迎使用示例电气科技有限公司 电测控产品  "
        '
        'TL3
        '
        Me.TL3.Name = "TL3"
        Me.TL3.Size = New System.Drawing.Size(65, 17)
        Me.TL3.Text = "当前时间："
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
        Me.GroupBox3.TabIndex = 110
        Me.GroupBox3.TabStop = False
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
        'TimerSave
        '
        Me.TimerSave.Interval = 60000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(694, 26)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel1.TabIndex = 113
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "查看报文"
        '
        'FrmDMSD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 600)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmDMSD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "六回路三相电子式电能表"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GMax.ResumeLayout(False)
        Me.GMax.PerformLayout()
        Me.GSingle.ResumeLayout(False)
        Me.GSingle.PerformLayout()
        Me.PUI.ResumeLayout(False)
        Me.PUI.PerformLayout()
        Me.PAddr.ResumeLayout(False)
        Me.PAddr.PerformLayout()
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
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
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
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
