Partial Class Frm9015
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm9015))
        Me.TxtUpdateTime = New System.Windows.Forms.TextBox()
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
        Me.LabelModeName = New System.Windows.Forms.Label()
        Me.LblModeName = New System.Windows.Forms.Label()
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
        Me.PUI = New System.Windows.Forms.Panel()
        Me.LblDW = New System.Windows.Forms.Label()
        Me.BtnReadUI = New System.Windows.Forms.Button()
        Me.TxtU0 = New System.Windows.Forms.TextBox()
        Me.LblU0 = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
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
        Me.P9018 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.BtnSetWarnDown = New System.Windows.Forms.Button()
        Me.BtnReadWarnDown = New System.Windows.Forms.Button()
        Me.BtnSetWarnUP = New System.Windows.Forms.Button()
        Me.BtnReadWarnUP = New System.Windows.Forms.Button()
        Me.TxtWarnDown = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtWarnUP = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.CmbWarnType = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnSetYQJ = New System.Windows.Forms.Button()
        Me.BtnReadYQJ = New System.Windows.Forms.Button()
        Me.CmbYQJ5 = New System.Windows.Forms.ComboBox()
        Me.CmbYQJ4 = New System.Windows.Forms.ComboBox()
        Me.CmbYQJ3 = New System.Windows.Forms.ComboBox()
        Me.CmbYQJ2 = New System.Windows.Forms.ComboBox()
        Me.CmbYQJ1 = New System.Windows.Forms.ComboBox()
        Me.CmbYQJ0 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GTD = New System.Windows.Forms.GroupBox()
        Me.BtnSetDS = New System.Windows.Forms.Button()
        Me.BtnReadDS = New System.Windows.Forms.Button()
        Me.TxtTDDS5 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtTDDS2 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtTDDS4 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtTDDS1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtTDDS3 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtTDDS0 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbTD = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Gpara = New System.Windows.Forms.GroupBox()
        Me.CmbSetVerfy = New System.Windows.Forms.ComboBox()
        Me.LblVerfy = New System.Windows.Forms.Label()
        Me.BtnSetPara = New System.Windows.Forms.Button()
        Me.BtnReadPara = New System.Windows.Forms.Button()
        Me.CmbSetBTL = New System.Windows.Forms.ComboBox()
        Me.LblSetBTL = New System.Windows.Forms.Label()
        Me.TxtSetAddr = New System.Windows.Forms.TextBox()
        Me.LblSetAddr = New System.Windows.Forms.Label()
        Me.LblUpdateTime = New System.Windows.Forms.Label()
        Me.TxtPause = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckXunHuan = New System.Windows.Forms.CheckBox()
        Me.CmbDtAddr = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TL1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TL2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TL3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BtnPort = New System.Windows.Forms.LinkLabel()
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine()
        Me.TxtPort = New System.Windows.Forms.TextBox()
        Me.TvwGPRS = New System.Windows.Forms.TreeView()
        Me.ButnStop = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CmbCommModel = New System.Windows.Forms.ComboBox()
        Me.ButnStartServe = New System.Windows.Forms.Button()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TxtServerIP = New System.Windows.Forms.TextBox()
        Me.TimerSave = New System.Windows.Forms.Timer(Me.components)
        Me.CmbProtocol = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TimReadData = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimSearchData = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GMax.SuspendLayout()
        Me.GSingle.SuspendLayout()
        Me.PAddr.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.PUI.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GSave.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.P9018.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GTD.SuspendLayout()
        Me.Gpara.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtUpdateTime
        '
        Me.TxtUpdateTime.Location = New System.Drawing.Point(178, 68)
        Me.TxtUpdateTime.Name = "TxtUpdateTime"
        Me.TxtUpdateTime.Size = New System.Drawing.Size(73, 21)
        Me.TxtUpdateTime.TabIndex = 13
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(164, 88)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(852, 464)
        Me.TabControl1.TabIndex = 119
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
        Me.TabPage1.Size = New System.Drawing.Size(844, 438)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "设备搜索"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(284, 37)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.Text = "多台设备搜索"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(48, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "请选择检测方式："
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(169, 37)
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
        Me.LblModName.Location = New System.Drawing.Point(212, 13)
        Me.LblModName.Name = "LblModName"
        Me.LblModName.Size = New System.Drawing.Size(120, 19)
        Me.LblModName.TabIndex = 6
        Me.LblModName.Text = "MIVOTIX-DTSD206"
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
        Me.GMax.Location = New System.Drawing.Point(14, 59)
        Me.GMax.Name = "GMax"
        Me.GMax.Size = New System.Drawing.Size(754, 297)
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
        Me.LVAddr.Size = New System.Drawing.Size(727, 226)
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
        Me.GSingle.Controls.Add(Me.LabelModeName)
        Me.GSingle.Controls.Add(Me.LblModeName)
        Me.GSingle.Controls.Add(Me.PAddr)
        Me.GSingle.Controls.Add(Me.Label15)
        Me.GSingle.Controls.Add(Me.Label14)
        Me.GSingle.Controls.Add(Me.Label13)
        Me.GSingle.Controls.Add(Me.Lblinf)
        Me.GSingle.Controls.Add(Me.BtnStopZNJC)
        Me.GSingle.Controls.Add(Me.BtnZNJC)
        Me.GSingle.Location = New System.Drawing.Point(20, 59)
        Me.GSingle.Name = "GSingle"
        Me.GSingle.Size = New System.Drawing.Size(754, 310)
        Me.GSingle.TabIndex = 4
        Me.GSingle.TabStop = False
        Me.GSingle.Text = "单台设备搜索"
        '
        'LabelModeName
        '
        Me.LabelModeName.AutoSize = True
        Me.LabelModeName.Location = New System.Drawing.Point(109, 49)
        Me.LabelModeName.Name = "LabelModeName"
        Me.LabelModeName.Size = New System.Drawing.Size(29, 12)
        Me.LabelModeName.TabIndex = 26
        Me.LabelModeName.Text = "****"
        '
        'LblModeName
        '
        Me.LblModeName.AutoSize = True
        Me.LblModeName.Location = New System.Drawing.Point(50, 49)
        Me.LblModeName.Name = "LblModeName"
        Me.LblModeName.Size = New System.Drawing.Size(65, 12)
        Me.LblModeName.TabIndex = 25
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
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(65, 259)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(299, 12)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "2、单台智能检测时，一个串口总线上只能接一个设备。"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(65, 229)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(287, 12)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "1、手工输入设备配置时，必须要正确填写设备配置；"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(27, 205)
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
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PUI)
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(844, 438)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "参数采集与设置"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PUI
        '
        Me.PUI.Controls.Add(Me.LblDW)
        Me.PUI.Controls.Add(Me.BtnReadUI)
        Me.PUI.Controls.Add(Me.TxtU0)
        Me.PUI.Controls.Add(Me.LblU0)
        Me.PUI.Location = New System.Drawing.Point(6, 6)
        Me.PUI.Name = "PUI"
        Me.PUI.Size = New System.Drawing.Size(284, 32)
        Me.PUI.TabIndex = 21
        '
        'LblDW
        '
        Me.LblDW.AutoSize = True
        Me.LblDW.Location = New System.Drawing.Point(134, 10)
        Me.LblDW.Name = "LblDW"
        Me.LblDW.Size = New System.Drawing.Size(11, 12)
        Me.LblDW.TabIndex = 33
        Me.LblDW.Text = "*"
        '
        'BtnReadUI
        '
        Me.BtnReadUI.Location = New System.Drawing.Point(176, 4)
        Me.BtnReadUI.Name = "BtnReadUI"
        Me.BtnReadUI.Size = New System.Drawing.Size(70, 23)
        Me.BtnReadUI.TabIndex = 31
        Me.BtnReadUI.Text = "读取"
        Me.BtnReadUI.UseVisualStyleBackColor = True
        '
        'TxtU0
        '
        Me.TxtU0.Location = New System.Drawing.Point(85, 5)
        Me.TxtU0.Name = "TxtU0"
        Me.TxtU0.Size = New System.Drawing.Size(43, 21)
        Me.TxtU0.TabIndex = 24
        '
        'LblU0
        '
        Me.LblU0.AutoSize = True
        Me.LblU0.Location = New System.Drawing.Point(28, 9)
        Me.LblU0.Name = "LblU0"
        Me.LblU0.Size = New System.Drawing.Size(65, 12)
        Me.LblU0.TabIndex = 23
        Me.LblU0.Text = "设备量程："
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Location = New System.Drawing.Point(6, 42)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(822, 392)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage4
        '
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
        Me.TabPage4.Size = New System.Drawing.Size(814, 366)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "基本电参数"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'BtnQuery
        '
        Me.BtnQuery.AutoSize = True
        Me.BtnQuery.Location = New System.Drawing.Point(501, 265)
        Me.BtnQuery.Name = "BtnQuery"
        Me.BtnQuery.Size = New System.Drawing.Size(113, 12)
        Me.BtnQuery.TabIndex = 115
        Me.BtnQuery.TabStop = True
        Me.BtnQuery.Text = "历史数据查询和导出"
        '
        'BtnManual
        '
        Me.BtnManual.Location = New System.Drawing.Point(417, 115)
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
        Me.GSave.Location = New System.Drawing.Point(417, 300)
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
        Me.ChkSave.Location = New System.Drawing.Point(417, 264)
        Me.ChkSave.Name = "ChkSave"
        Me.ChkSave.Size = New System.Drawing.Size(72, 16)
        Me.ChkSave.TabIndex = 111
        Me.ChkSave.Text = "启动存储"
        Me.ChkSave.UseVisualStyleBackColor = True
        '
        'BtnStopGather
        '
        Me.BtnStopGather.Location = New System.Drawing.Point(417, 217)
        Me.BtnStopGather.Name = "BtnStopGather"
        Me.BtnStopGather.Size = New System.Drawing.Size(116, 29)
        Me.BtnStopGather.TabIndex = 110
        Me.BtnStopGather.Text = "停止自动采集"
        Me.BtnStopGather.UseVisualStyleBackColor = True
        '
        'BtnStartGather
        '
        Me.BtnStartGather.Location = New System.Drawing.Point(417, 166)
        Me.BtnStartGather.Name = "BtnStartGather"
        Me.BtnStartGather.Size = New System.Drawing.Size(116, 29)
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
        Me.LVDCS.Size = New System.Drawing.Size(405, 333)
        Me.LVDCS.TabIndex = 12
        Me.LVDCS.UseCompatibleStateImageBehavior = False
        Me.LVDCS.View = System.Windows.Forms.View.Details
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.P9018)
        Me.TabPage6.Controls.Add(Me.Gpara)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(814, 366)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "参数设置"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'P9018
        '
        Me.P9018.Controls.Add(Me.GroupBox2)
        Me.P9018.Controls.Add(Me.GroupBox1)
        Me.P9018.Controls.Add(Me.GTD)
        Me.P9018.Location = New System.Drawing.Point(297, 17)
        Me.P9018.Name = "P9018"
        Me.P9018.Size = New System.Drawing.Size(500, 276)
        Me.P9018.TabIndex = 7
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.BtnSetWarnDown)
        Me.GroupBox2.Controls.Add(Me.BtnReadWarnDown)
        Me.GroupBox2.Controls.Add(Me.BtnSetWarnUP)
        Me.GroupBox2.Controls.Add(Me.BtnReadWarnUP)
        Me.GroupBox2.Controls.Add(Me.TxtWarnDown)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.TxtWarnUP)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.CmbWarnType)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Location = New System.Drawing.Point(219, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(276, 126)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "报警上下限设置与回读"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(8, 103)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(239, 12)
        Me.Label31.TabIndex = 30
        Me.Label31.Text = "输入报警上下限值范围：(-327.67～327.67)"
        '
        'BtnSetWarnDown
        '
        Me.BtnSetWarnDown.Location = New System.Drawing.Point(210, 70)
        Me.BtnSetWarnDown.Name = "BtnSetWarnDown"
        Me.BtnSetWarnDown.Size = New System.Drawing.Size(58, 23)
        Me.BtnSetWarnDown.TabIndex = 29
        Me.BtnSetWarnDown.Text = "设置"
        Me.BtnSetWarnDown.UseVisualStyleBackColor = True
        '
        'BtnReadWarnDown
        '
        Me.BtnReadWarnDown.Location = New System.Drawing.Point(148, 70)
        Me.BtnReadWarnDown.Name = "BtnReadWarnDown"
        Me.BtnReadWarnDown.Size = New System.Drawing.Size(55, 23)
        Me.BtnReadWarnDown.TabIndex = 28
        Me.BtnReadWarnDown.Text = "读取"
        Me.BtnReadWarnDown.UseVisualStyleBackColor = True
        '
        'BtnSetWarnUP
        '
        Me.BtnSetWarnUP.Location = New System.Drawing.Point(210, 42)
        Me.BtnSetWarnUP.Name = "BtnSetWarnUP"
        Me.BtnSetWarnUP.Size = New System.Drawing.Size(58, 23)
        Me.BtnSetWarnUP.TabIndex = 27
        Me.BtnSetWarnUP.Text = "设置"
        Me.BtnSetWarnUP.UseVisualStyleBackColor = True
        '
        'BtnReadWarnUP
        '
        Me.BtnReadWarnUP.Location = New System.Drawing.Point(148, 42)
        Me.BtnReadWarnUP.Name = "BtnReadWarnUP"
        Me.BtnReadWarnUP.Size = New System.Drawing.Size(55, 23)
        Me.BtnReadWarnUP.TabIndex = 26
        Me.BtnReadWarnUP.Text = "读取"
        Me.BtnReadWarnUP.UseVisualStyleBackColor = True
        '
        'TxtWarnDown
        '
        Me.TxtWarnDown.Location = New System.Drawing.Point(69, 73)
        Me.TxtWarnDown.Name = "TxtWarnDown"
        Me.TxtWarnDown.Size = New System.Drawing.Size(73, 21)
        Me.TxtWarnDown.TabIndex = 14
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 77)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(65, 12)
        Me.Label29.TabIndex = 13
        Me.Label29.Text = "报警下限："
        '
        'TxtWarnUP
        '
        Me.TxtWarnUP.Location = New System.Drawing.Point(69, 44)
        Me.TxtWarnUP.Name = "TxtWarnUP"
        Me.TxtWarnUP.Size = New System.Drawing.Size(73, 21)
        Me.TxtWarnUP.TabIndex = 12
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(8, 48)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(65, 12)
        Me.Label30.TabIndex = 11
        Me.Label30.Text = "报警上限："
        '
        'CmbWarnType
        '
        Me.CmbWarnType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnType.FormattingEnabled = True
        Me.CmbWarnType.Location = New System.Drawing.Point(72, 16)
        Me.CmbWarnType.Name = "CmbWarnType"
        Me.CmbWarnType.Size = New System.Drawing.Size(155, 20)
        Me.CmbWarnType.TabIndex = 7
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(65, 12)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "报警类型："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnSetYQJ)
        Me.GroupBox1.Controls.Add(Me.BtnReadYQJ)
        Me.GroupBox1.Controls.Add(Me.CmbYQJ5)
        Me.GroupBox1.Controls.Add(Me.CmbYQJ4)
        Me.GroupBox1.Controls.Add(Me.CmbYQJ3)
        Me.GroupBox1.Controls.Add(Me.CmbYQJ2)
        Me.GroupBox1.Controls.Add(Me.CmbYQJ1)
        Me.GroupBox1.Controls.Add(Me.CmbYQJ0)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Location = New System.Drawing.Point(220, 135)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(277, 126)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "元器件类型配置"
        '
        'BtnSetYQJ
        '
        Me.BtnSetYQJ.Location = New System.Drawing.Point(156, 92)
        Me.BtnSetYQJ.Name = "BtnSetYQJ"
        Me.BtnSetYQJ.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetYQJ.TabIndex = 25
        Me.BtnSetYQJ.Text = "设置"
        Me.BtnSetYQJ.UseVisualStyleBackColor = True
        '
        'BtnReadYQJ
        '
        Me.BtnReadYQJ.Location = New System.Drawing.Point(65, 92)
        Me.BtnReadYQJ.Name = "BtnReadYQJ"
        Me.BtnReadYQJ.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadYQJ.TabIndex = 24
        Me.BtnReadYQJ.Text = "读取"
        Me.BtnReadYQJ.UseVisualStyleBackColor = True
        '
        'CmbYQJ5
        '
        Me.CmbYQJ5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbYQJ5.FormattingEnabled = True
        Me.CmbYQJ5.Location = New System.Drawing.Point(186, 69)
        Me.CmbYQJ5.Name = "CmbYQJ5"
        Me.CmbYQJ5.Size = New System.Drawing.Size(80, 20)
        Me.CmbYQJ5.TabIndex = 23
        '
        'CmbYQJ4
        '
        Me.CmbYQJ4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbYQJ4.FormattingEnabled = True
        Me.CmbYQJ4.Location = New System.Drawing.Point(46, 69)
        Me.CmbYQJ4.Name = "CmbYQJ4"
        Me.CmbYQJ4.Size = New System.Drawing.Size(80, 20)
        Me.CmbYQJ4.TabIndex = 22
        '
        'CmbYQJ3
        '
        Me.CmbYQJ3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbYQJ3.FormattingEnabled = True
        Me.CmbYQJ3.Location = New System.Drawing.Point(186, 45)
        Me.CmbYQJ3.Name = "CmbYQJ3"
        Me.CmbYQJ3.Size = New System.Drawing.Size(80, 20)
        Me.CmbYQJ3.TabIndex = 21
        '
        'CmbYQJ2
        '
        Me.CmbYQJ2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbYQJ2.FormattingEnabled = True
        Me.CmbYQJ2.Location = New System.Drawing.Point(46, 45)
        Me.CmbYQJ2.Name = "CmbYQJ2"
        Me.CmbYQJ2.Size = New System.Drawing.Size(80, 20)
        Me.CmbYQJ2.TabIndex = 20
        '
        'CmbYQJ1
        '
        Me.CmbYQJ1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbYQJ1.FormattingEnabled = True
        Me.CmbYQJ1.Location = New System.Drawing.Point(186, 22)
        Me.CmbYQJ1.Name = "CmbYQJ1"
        Me.CmbYQJ1.Size = New System.Drawing.Size(80, 20)
        Me.CmbYQJ1.TabIndex = 19
        '
        'CmbYQJ0
        '
        Me.CmbYQJ0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbYQJ0.FormattingEnabled = True
        Me.CmbYQJ0.Location = New System.Drawing.Point(46, 20)
        Me.CmbYQJ0.Name = "CmbYQJ0"
        Me.CmbYQJ0.Size = New System.Drawing.Size(80, 20)
        Me.CmbYQJ0.TabIndex = 18
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(144, 73)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 12)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "5通道："
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 73)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(47, 12)
        Me.Label23.TabIndex = 15
        Me.Label23.Text = "4通道："
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(144, 49)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(47, 12)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "3通道："
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 49)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(47, 12)
        Me.Label25.TabIndex = 11
        Me.Label25.Text = "2通道："
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(144, 25)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(47, 12)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "1通道："
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(47, 12)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "0通道："
        '
        'GTD
        '
        Me.GTD.Controls.Add(Me.BtnSetDS)
        Me.GTD.Controls.Add(Me.BtnReadDS)
        Me.GTD.Controls.Add(Me.TxtTDDS5)
        Me.GTD.Controls.Add(Me.Label21)
        Me.GTD.Controls.Add(Me.TxtTDDS2)
        Me.GTD.Controls.Add(Me.Label20)
        Me.GTD.Controls.Add(Me.TxtTDDS4)
        Me.GTD.Controls.Add(Me.Label12)
        Me.GTD.Controls.Add(Me.TxtTDDS1)
        Me.GTD.Controls.Add(Me.Label11)
        Me.GTD.Controls.Add(Me.TxtTDDS3)
        Me.GTD.Controls.Add(Me.Label10)
        Me.GTD.Controls.Add(Me.TxtTDDS0)
        Me.GTD.Controls.Add(Me.Label9)
        Me.GTD.Controls.Add(Me.Label8)
        Me.GTD.Controls.Add(Me.CmbTD)
        Me.GTD.Controls.Add(Me.Label1)
        Me.GTD.Location = New System.Drawing.Point(3, 3)
        Me.GTD.Name = "GTD"
        Me.GTD.Size = New System.Drawing.Size(210, 217)
        Me.GTD.TabIndex = 10
        Me.GTD.TabStop = False
        Me.GTD.Text = "通道底数读取与设置"
        '
        'BtnSetDS
        '
        Me.BtnSetDS.Location = New System.Drawing.Point(128, 74)
        Me.BtnSetDS.Name = "BtnSetDS"
        Me.BtnSetDS.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetDS.TabIndex = 20
        Me.BtnSetDS.Text = "设置"
        Me.BtnSetDS.UseVisualStyleBackColor = True
        '
        'BtnReadDS
        '
        Me.BtnReadDS.Location = New System.Drawing.Point(128, 45)
        Me.BtnReadDS.Name = "BtnReadDS"
        Me.BtnReadDS.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadDS.TabIndex = 19
        Me.BtnReadDS.Text = "读取"
        Me.BtnReadDS.UseVisualStyleBackColor = True
        '
        'TxtTDDS5
        '
        Me.TxtTDDS5.Location = New System.Drawing.Point(49, 172)
        Me.TxtTDDS5.Name = "TxtTDDS5"
        Me.TxtTDDS5.Size = New System.Drawing.Size(73, 21)
        Me.TxtTDDS5.TabIndex = 18
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 176)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(47, 12)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "5通道："
        '
        'TxtTDDS2
        '
        Me.TxtTDDS2.Location = New System.Drawing.Point(49, 93)
        Me.TxtTDDS2.Name = "TxtTDDS2"
        Me.TxtTDDS2.Size = New System.Drawing.Size(73, 21)
        Me.TxtTDDS2.TabIndex = 16
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 97)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 12)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "2通道："
        '
        'TxtTDDS4
        '
        Me.TxtTDDS4.Location = New System.Drawing.Point(49, 147)
        Me.TxtTDDS4.Name = "TxtTDDS4"
        Me.TxtTDDS4.Size = New System.Drawing.Size(73, 21)
        Me.TxtTDDS4.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 151)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 12)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "4通道："
        '
        'TxtTDDS1
        '
        Me.TxtTDDS1.Location = New System.Drawing.Point(49, 66)
        Me.TxtTDDS1.Name = "TxtTDDS1"
        Me.TxtTDDS1.Size = New System.Drawing.Size(73, 21)
        Me.TxtTDDS1.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 70)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 12)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "1通道："
        '
        'TxtTDDS3
        '
        Me.TxtTDDS3.Location = New System.Drawing.Point(49, 122)
        Me.TxtTDDS3.Name = "TxtTDDS3"
        Me.TxtTDDS3.Size = New System.Drawing.Size(73, 21)
        Me.TxtTDDS3.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 12)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "3通道："
        '
        'TxtTDDS0
        '
        Me.TxtTDDS0.Location = New System.Drawing.Point(49, 41)
        Me.TxtTDDS0.Name = "TxtTDDS0"
        Me.TxtTDDS0.Size = New System.Drawing.Size(73, 21)
        Me.TxtTDDS0.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 12)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "0通道："
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(128, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 65)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "注意：输入底数值范围：(-327.67～327.67)"
        '
        'CmbTD
        '
        Me.CmbTD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTD.FormattingEnabled = True
        Me.CmbTD.Location = New System.Drawing.Point(106, 15)
        Me.CmbTD.Name = "CmbTD"
        Me.CmbTD.Size = New System.Drawing.Size(80, 20)
        Me.CmbTD.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "请输入通道号："
        '
        'Gpara
        '
        Me.Gpara.Controls.Add(Me.CmbSetVerfy)
        Me.Gpara.Controls.Add(Me.LblVerfy)
        Me.Gpara.Controls.Add(Me.BtnSetPara)
        Me.Gpara.Controls.Add(Me.BtnReadPara)
        Me.Gpara.Controls.Add(Me.CmbSetBTL)
        Me.Gpara.Controls.Add(Me.TxtUpdateTime)
        Me.Gpara.Controls.Add(Me.LblSetBTL)
        Me.Gpara.Controls.Add(Me.TxtSetAddr)
        Me.Gpara.Controls.Add(Me.LblSetAddr)
        Me.Gpara.Controls.Add(Me.LblUpdateTime)
        Me.Gpara.Location = New System.Drawing.Point(3, 17)
        Me.Gpara.Name = "Gpara"
        Me.Gpara.Size = New System.Drawing.Size(288, 152)
        Me.Gpara.TabIndex = 6
        Me.Gpara.TabStop = False
        Me.Gpara.Text = "基本参数配置"
        '
        'CmbSetVerfy
        '
        Me.CmbSetVerfy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy.FormattingEnabled = True
        Me.CmbSetVerfy.Location = New System.Drawing.Point(178, 95)
        Me.CmbSetVerfy.Name = "CmbSetVerfy"
        Me.CmbSetVerfy.Size = New System.Drawing.Size(104, 20)
        Me.CmbSetVerfy.TabIndex = 19
        '
        'LblVerfy
        '
        Me.LblVerfy.AutoSize = True
        Me.LblVerfy.Location = New System.Drawing.Point(114, 99)
        Me.LblVerfy.Name = "LblVerfy"
        Me.LblVerfy.Size = New System.Drawing.Size(65, 12)
        Me.LblVerfy.TabIndex = 18
        Me.LblVerfy.Text = "校验方式："
        '
        'BtnSetPara
        '
        Me.BtnSetPara.Location = New System.Drawing.Point(207, 118)
        Me.BtnSetPara.Name = "BtnSetPara"
        Me.BtnSetPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetPara.TabIndex = 17
        Me.BtnSetPara.Text = "设置"
        Me.BtnSetPara.UseVisualStyleBackColor = True
        '
        'BtnReadPara
        '
        Me.BtnReadPara.Location = New System.Drawing.Point(89, 118)
        Me.BtnReadPara.Name = "BtnReadPara"
        Me.BtnReadPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadPara.TabIndex = 16
        Me.BtnReadPara.Text = "读取"
        Me.BtnReadPara.UseVisualStyleBackColor = True
        '
        'CmbSetBTL
        '
        Me.CmbSetBTL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL.FormattingEnabled = True
        Me.CmbSetBTL.Location = New System.Drawing.Point(179, 40)
        Me.CmbSetBTL.Name = "CmbSetBTL"
        Me.CmbSetBTL.Size = New System.Drawing.Size(104, 20)
        Me.CmbSetBTL.TabIndex = 3
        '
        'LblSetBTL
        '
        Me.LblSetBTL.AutoSize = True
        Me.LblSetBTL.Location = New System.Drawing.Point(105, 44)
        Me.LblSetBTL.Name = "LblSetBTL"
        Me.LblSetBTL.Size = New System.Drawing.Size(77, 12)
        Me.LblSetBTL.TabIndex = 2
        Me.LblSetBTL.Text = "通讯波特率："
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(179, 14)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 1
        '
        'LblSetAddr
        '
        Me.LblSetAddr.AutoSize = True
        Me.LblSetAddr.Location = New System.Drawing.Point(69, 18)
        Me.LblSetAddr.Name = "LblSetAddr"
        Me.LblSetAddr.Size = New System.Drawing.Size(113, 12)
        Me.LblSetAddr.TabIndex = 0
        Me.LblSetAddr.Text = "设备地址(1～247)："
        '
        'LblUpdateTime
        '
        Me.LblUpdateTime.AutoSize = True
        Me.LblUpdateTime.Location = New System.Drawing.Point(6, 73)
        Me.LblUpdateTime.Name = "LblUpdateTime"
        Me.LblUpdateTime.Size = New System.Drawing.Size(173, 12)
        Me.LblUpdateTime.TabIndex = 12
        Me.LblUpdateTime.Text = "数据更新周期(67～1700毫秒)："
        '
        'TxtPause
        '
        Me.TxtPause.Location = New System.Drawing.Point(113, 15)
        Me.TxtPause.Name = "TxtPause"
        Me.TxtPause.Size = New System.Drawing.Size(52, 21)
        Me.TxtPause.TabIndex = 14
        Me.TxtPause.Text = "0.5"
        Me.TxtPause.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.GroupBox3.TabIndex = 120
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
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TL1, Me.TL2, Me.TL3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1028, 22)
        Me.StatusStrip1.TabIndex = 122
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
        Me.TL2.Text = "欢迎使用示例仪表厂 电测控产品  "
        '
        'TL3
        '
        Me.TL3.Name = "TL3"
        Me.TL3.Size = New System.Drawing.Size(65, 17)
        Me.TL3.Text = "当前时间："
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
        'SkinEngine1
        '
        Me.SkinEngine1.__DrawButtonFocusRectangle = True
        Me.SkinEngine1.DisabledButtonTextColor = System.Drawing.Color.Gray
        Me.SkinEngine1.DisabledMenuFontColor = System.Drawing.SystemColors.GrayText
        Me.SkinEngine1.InactiveCaptionColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.SkinEngine1.SerialNumber = ""
        Me.SkinEngine1.SkinFile = Nothing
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
        'ButnStop
        '
        Me.ButnStop.Location = New System.Drawing.Point(81, 68)
        Me.ButnStop.Name = "ButnStop"
        Me.ButnStop.Size = New System.Drawing.Size(62, 23)
        Me.ButnStop.TabIndex = 110
        Me.ButnStop.Text = "关闭串口"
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
        Me.GroupBox4.TabIndex = 121
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "通讯模式选择"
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
        Me.Label52.Visible = False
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
        'TimerSave
        '
        Me.TimerSave.Interval = 60000
        '
        'CmbProtocol
        '
        Me.CmbProtocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbProtocol.FormattingEnabled = True
        Me.CmbProtocol.Location = New System.Drawing.Point(266, 55)
        Me.CmbProtocol.Name = "CmbProtocol"
        Me.CmbProtocol.Size = New System.Drawing.Size(121, 20)
        Me.CmbProtocol.TabIndex = 117
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(166, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 12)
        Me.Label7.TabIndex = 118
        Me.Label7.Text = "请选择通讯协议："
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
        'TimSearchData
        '
        Me.TimSearchData.Interval = 2000
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 1000
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(705, 23)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel1.TabIndex = 123
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "查看报文"
        '
        'Frm9015
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 600)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.CmbProtocol)
        Me.Controls.Add(Me.Label7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm9015"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm9015"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GMax.ResumeLayout(False)
        Me.GMax.PerformLayout()
        Me.GSingle.ResumeLayout(False)
        Me.GSingle.PerformLayout()
        Me.PAddr.ResumeLayout(False)
        Me.PAddr.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.PUI.ResumeLayout(False)
        Me.PUI.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GSave.ResumeLayout(False)
        Me.GSave.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.P9018.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GTD.ResumeLayout(False)
        Me.GTD.PerformLayout()
        Me.Gpara.ResumeLayout(False)
        Me.Gpara.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
