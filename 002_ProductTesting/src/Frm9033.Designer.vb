Partial Class Frm9033
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm9033))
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
        Me.PUI = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.BtnReadUI = New System.Windows.Forms.Button()
        Me.TxtIbb = New System.Windows.Forms.TextBox()
        Me.LblIbb = New System.Windows.Forms.Label()
        Me.TxtI0 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtUbb = New System.Windows.Forms.TextBox()
        Me.LblUbb = New System.Windows.Forms.Label()
        Me.TxtU0 = New System.Windows.Forms.TextBox()
        Me.LblI0 = New System.Windows.Forms.Label()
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnReadDN = New System.Windows.Forms.Button()
        Me.GclearDN = New System.Windows.Forms.GroupBox()
        Me.LblClearDN2 = New System.Windows.Forms.LinkLabel()
        Me.LblClearDN1 = New System.Windows.Forms.LinkLabel()
        Me.LblClearDN0 = New System.Windows.Forms.LinkLabel()
        Me.TxtDN2 = New System.Windows.Forms.TextBox()
        Me.TxtDN1 = New System.Windows.Forms.TextBox()
        Me.TxtDN0 = New System.Windows.Forms.TextBox()
        Me.LblDNDW2 = New System.Windows.Forms.Label()
        Me.LblDN2 = New System.Windows.Forms.Label()
        Me.LblDNDW1 = New System.Windows.Forms.Label()
        Me.LblDN1 = New System.Windows.Forms.Label()
        Me.LblDNDW0 = New System.Windows.Forms.Label()
        Me.LblDN0 = New System.Windows.Forms.Label()
        Me.BtnSetPWD = New System.Windows.Forms.Button()
        Me.TxtPWD = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Gpara = New System.Windows.Forms.GroupBox()
        Me.BtnSetBTL = New System.Windows.Forms.Button()
        Me.BtnSetAddrHex = New System.Windows.Forms.Button()
        Me.Pmodbus = New System.Windows.Forms.Panel()
        Me.TxtSetI0 = New System.Windows.Forms.TextBox()
        Me.TxtSetU0 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtSetIbb = New System.Windows.Forms.TextBox()
        Me.TxtSetUbb = New System.Windows.Forms.TextBox()
        Me.TxtUpdateTime = New System.Windows.Forms.TextBox()
        Me.CmbSetVerfy = New System.Windows.Forms.ComboBox()
        Me.LblSetVerfy = New System.Windows.Forms.Label()
        Me.LblSetIbb = New System.Windows.Forms.Label()
        Me.LblUpdateTime = New System.Windows.Forms.Label()
        Me.LblSetUbb = New System.Windows.Forms.Label()
        Me.BtnSetPara = New System.Windows.Forms.Button()
        Me.BtnReadPara = New System.Windows.Forms.Button()
        Me.CmbSetBTL = New System.Windows.Forms.ComboBox()
        Me.LblSetBTL = New System.Windows.Forms.Label()
        Me.TxtSetAddr = New System.Windows.Forms.TextBox()
        Me.LblSetAddr = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CmbProtocol = New System.Windows.Forms.ComboBox()
        Me.CmbCommModel = New System.Windows.Forms.ComboBox()
        Me.CheckXunHuan = New System.Windows.Forms.CheckBox()
        Me.CmbDtAddr = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TimReadData = New System.Windows.Forms.Timer(Me.components)
        Me.TimSearchData = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TL3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TL2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TL1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimerSave = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxtPause = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnPort = New System.Windows.Forms.LinkLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine()
        Me.TxtPort = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TvwGPRS = New System.Windows.Forms.TreeView()
        Me.ButnStop = New System.Windows.Forms.Button()
        Me.ButnStartServe = New System.Windows.Forms.Button()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TxtServerIP = New System.Windows.Forms.TextBox()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GSingle.SuspendLayout()
        Me.PAddr.SuspendLayout()
        Me.GMax.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.PUI.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GSave.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GclearDN.SuspendLayout()
        Me.Gpara.SuspendLayout()
        Me.Pmodbus.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(164, 88)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(852, 464)
        Me.TabControl1.TabIndex = 113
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
        Me.PUI.Controls.Add(Me.Label8)
        Me.PUI.Controls.Add(Me.BtnReadUI)
        Me.PUI.Controls.Add(Me.TxtIbb)
        Me.PUI.Controls.Add(Me.LblIbb)
        Me.PUI.Controls.Add(Me.TxtI0)
        Me.PUI.Controls.Add(Me.Label11)
        Me.PUI.Controls.Add(Me.TxtUbb)
        Me.PUI.Controls.Add(Me.LblUbb)
        Me.PUI.Controls.Add(Me.TxtU0)
        Me.PUI.Controls.Add(Me.LblI0)
        Me.PUI.Location = New System.Drawing.Point(6, 6)
        Me.PUI.Name = "PUI"
        Me.PUI.Size = New System.Drawing.Size(818, 32)
        Me.PUI.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(560, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(255, 28)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "注意：ASCII码和十六进制协议时需手动输入电压电流量程和变比。"
        '
        'BtnReadUI
        '
        Me.BtnReadUI.Location = New System.Drawing.Point(484, 5)
        Me.BtnReadUI.Name = "BtnReadUI"
        Me.BtnReadUI.Size = New System.Drawing.Size(70, 23)
        Me.BtnReadUI.TabIndex = 31
        Me.BtnReadUI.Text = "读取"
        Me.BtnReadUI.UseVisualStyleBackColor = True
        '
        'TxtIbb
        '
        Me.TxtIbb.Location = New System.Drawing.Point(433, 5)
        Me.TxtIbb.Name = "TxtIbb"
        Me.TxtIbb.Size = New System.Drawing.Size(43, 21)
        Me.TxtIbb.TabIndex = 30
        Me.TxtIbb.Text = "1"
        '
        'LblIbb
        '
        Me.LblIbb.AutoSize = True
        Me.LblIbb.Location = New System.Drawing.Point(373, 9)
        Me.LblIbb.Name = "LblIbb"
        Me.LblIbb.Size = New System.Drawing.Size(65, 12)
        Me.LblIbb.TabIndex = 29
        Me.LblIbb.Text = "电流变比："
        '
        'TxtI0
        '
        Me.TxtI0.Location = New System.Drawing.Point(215, 5)
        Me.TxtI0.Name = "TxtI0"
        Me.TxtI0.Size = New System.Drawing.Size(43, 21)
        Me.TxtI0.TabIndex = 28
        Me.TxtI0.Text = "5"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(134, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 12)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "电流量程(A)："
        '
        'TxtUbb
        '
        Me.TxtUbb.Location = New System.Drawing.Point(324, 5)
        Me.TxtUbb.Name = "TxtUbb"
        Me.TxtUbb.Size = New System.Drawing.Size(43, 21)
        Me.TxtUbb.TabIndex = 26
        Me.TxtUbb.Text = "1"
        '
        'LblUbb
        '
        Me.LblUbb.AutoSize = True
        Me.LblUbb.Location = New System.Drawing.Point(264, 9)
        Me.LblUbb.Name = "LblUbb"
        Me.LblUbb.Size = New System.Drawing.Size(65, 12)
        Me.LblUbb.TabIndex = 25
        Me.LblUbb.Text = "电压变比："
        '
        'TxtU0
        '
        Me.TxtU0.Location = New System.Drawing.Point(85, 5)
        Me.TxtU0.Name = "TxtU0"
        Me.TxtU0.Size = New System.Drawing.Size(43, 21)
        Me.TxtU0.TabIndex = 24
        Me.TxtU0.Text = "250"
        '
        'LblI0
        '
        Me.LblI0.AutoSize = True
        Me.LblI0.Location = New System.Drawing.Point(4, 9)
        Me.LblI0.Name = "LblI0"
        Me.LblI0.Size = New System.Drawing.Size(83, 12)
        Me.LblI0.TabIndex = 23
        Me.LblI0.Text = "电压量程(V)："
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
        Me.TabPage4.Size = New System.Drawing.Size(814, 366)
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
        Me.LblDN.TabIndex = 119
        Me.LblDN.Text = "电能信息："
        '
        'LvDN
        '
        Me.LvDN.BackColor = System.Drawing.Color.White
        Me.LvDN.FullRowSelect = True
        Me.LvDN.GridLines = True
        Me.LvDN.Location = New System.Drawing.Point(417, 29)
        Me.LvDN.Name = "LvDN"
        Me.LvDN.Size = New System.Drawing.Size(391, 205)
        Me.LvDN.TabIndex = 118
        Me.LvDN.UseCompatibleStateImageBehavior = False
        Me.LvDN.View = System.Windows.Forms.View.Details
        '
        'BtnQuery
        '
        Me.BtnQuery.AutoSize = True
        Me.BtnQuery.Location = New System.Drawing.Point(501, 285)
        Me.BtnQuery.Name = "BtnQuery"
        Me.BtnQuery.Size = New System.Drawing.Size(113, 12)
        Me.BtnQuery.TabIndex = 115
        Me.BtnQuery.TabStop = True
        Me.BtnQuery.Text = "历史数据查询和导出"
        '
        'BtnManual
        '
        Me.BtnManual.Location = New System.Drawing.Point(417, 240)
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
        Me.ChkSave.Location = New System.Drawing.Point(417, 284)
        Me.ChkSave.Name = "ChkSave"
        Me.ChkSave.Size = New System.Drawing.Size(72, 16)
        Me.ChkSave.TabIndex = 111
        Me.ChkSave.Text = "启动存储"
        Me.ChkSave.UseVisualStyleBackColor = True
        '
        'BtnStopGather
        '
        Me.BtnStopGather.Location = New System.Drawing.Point(668, 240)
        Me.BtnStopGather.Name = "BtnStopGather"
        Me.BtnStopGather.Size = New System.Drawing.Size(98, 29)
        Me.BtnStopGather.TabIndex = 110
        Me.BtnStopGather.Text = "停止自动采集"
        Me.BtnStopGather.UseVisualStyleBackColor = True
        '
        'BtnStartGather
        '
        Me.BtnStartGather.Location = New System.Drawing.Point(564, 240)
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
        Me.LVDCS.Size = New System.Drawing.Size(405, 333)
        Me.LVDCS.TabIndex = 12
        Me.LVDCS.UseCompatibleStateImageBehavior = False
        Me.LVDCS.View = System.Windows.Forms.View.Details
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox1)
        Me.TabPage6.Controls.Add(Me.Gpara)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(814, 366)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "参数设置"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.BtnSetPWD)
        Me.GroupBox1.Controls.Add(Me.TxtPWD)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(391, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(393, 203)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "电能读取和设置"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnReadDN)
        Me.Panel1.Controls.Add(Me.GclearDN)
        Me.Panel1.Controls.Add(Me.TxtDN2)
        Me.Panel1.Controls.Add(Me.TxtDN1)
        Me.Panel1.Controls.Add(Me.TxtDN0)
        Me.Panel1.Controls.Add(Me.LblDNDW2)
        Me.Panel1.Controls.Add(Me.LblDN2)
        Me.Panel1.Controls.Add(Me.LblDNDW1)
        Me.Panel1.Controls.Add(Me.LblDN1)
        Me.Panel1.Controls.Add(Me.LblDNDW0)
        Me.Panel1.Controls.Add(Me.LblDN0)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(6, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(362, 128)
        Me.Panel1.TabIndex = 7
        '
        'BtnReadDN
        '
        Me.BtnReadDN.Location = New System.Drawing.Point(110, 92)
        Me.BtnReadDN.Name = "BtnReadDN"
        Me.BtnReadDN.Size = New System.Drawing.Size(98, 29)
        Me.BtnReadDN.TabIndex = 59
        Me.BtnReadDN.Text = "读取"
        Me.BtnReadDN.UseVisualStyleBackColor = True
        '
        'GclearDN
        '
        Me.GclearDN.Controls.Add(Me.LblClearDN2)
        Me.GclearDN.Controls.Add(Me.LblClearDN1)
        Me.GclearDN.Controls.Add(Me.LblClearDN0)
        Me.GclearDN.Location = New System.Drawing.Point(218, 3)
        Me.GclearDN.Name = "GclearDN"
        Me.GclearDN.Size = New System.Drawing.Size(135, 88)
        Me.GclearDN.TabIndex = 58
        Me.GclearDN.TabStop = False
        Me.GclearDN.Text = "清除电能"
        '
        'LblClearDN2
        '
        Me.LblClearDN2.AutoSize = True
        Me.LblClearDN2.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN2.Location = New System.Drawing.Point(6, 67)
        Me.LblClearDN2.Name = "LblClearDN2"
        Me.LblClearDN2.Size = New System.Drawing.Size(98, 14)
        Me.LblClearDN2.TabIndex = 2
        Me.LblClearDN2.TabStop = True
        Me.LblClearDN2.Text = "清除 全部电能"
        '
        'LblClearDN1
        '
        Me.LblClearDN1.AutoSize = True
        Me.LblClearDN1.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN1.Location = New System.Drawing.Point(6, 42)
        Me.LblClearDN1.Name = "LblClearDN1"
        Me.LblClearDN1.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN1.TabIndex = 1
        Me.LblClearDN1.TabStop = True
        Me.LblClearDN1.Text = "清除反向有功电能"
        Me.LblClearDN1.Visible = False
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
        Me.LblClearDN0.Visible = False
        '
        'TxtDN2
        '
        Me.TxtDN2.Location = New System.Drawing.Point(97, 60)
        Me.TxtDN2.Name = "TxtDN2"
        Me.TxtDN2.Size = New System.Drawing.Size(86, 21)
        Me.TxtDN2.TabIndex = 53
        '
        'TxtDN1
        '
        Me.TxtDN1.Location = New System.Drawing.Point(97, 33)
        Me.TxtDN1.Name = "TxtDN1"
        Me.TxtDN1.Size = New System.Drawing.Size(86, 21)
        Me.TxtDN1.TabIndex = 50
        '
        'TxtDN0
        '
        Me.TxtDN0.Location = New System.Drawing.Point(97, 6)
        Me.TxtDN0.Name = "TxtDN0"
        Me.TxtDN0.Size = New System.Drawing.Size(86, 21)
        Me.TxtDN0.TabIndex = 47
        '
        'LblDNDW2
        '
        Me.LblDNDW2.AutoSize = True
        Me.LblDNDW2.Location = New System.Drawing.Point(189, 64)
        Me.LblDNDW2.Name = "LblDNDW2"
        Me.LblDNDW2.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW2.TabIndex = 54
        Me.LblDNDW2.Text = "kWh"
        '
        'LblDN2
        '
        Me.LblDN2.AutoSize = True
        Me.LblDN2.Location = New System.Drawing.Point(18, 64)
        Me.LblDN2.Name = "LblDN2"
        Me.LblDN2.Size = New System.Drawing.Size(77, 12)
        Me.LblDN2.TabIndex = 52
        Me.LblDN2.Text = "总有功电能："
        '
        'LblDNDW1
        '
        Me.LblDNDW1.AutoSize = True
        Me.LblDNDW1.Location = New System.Drawing.Point(189, 37)
        Me.LblDNDW1.Name = "LblDNDW1"
        Me.LblDNDW1.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW1.TabIndex = 51
        Me.LblDNDW1.Text = "kWh"
        '
        'LblDN1
        '
        Me.LblDN1.AutoSize = True
        Me.LblDN1.Location = New System.Drawing.Point(6, 37)
        Me.LblDN1.Name = "LblDN1"
        Me.LblDN1.Size = New System.Drawing.Size(89, 12)
        Me.LblDN1.TabIndex = 49
        Me.LblDN1.Text = "反向有功电能："
        '
        'LblDNDW0
        '
        Me.LblDNDW0.AutoSize = True
        Me.LblDNDW0.Location = New System.Drawing.Point(189, 10)
        Me.LblDNDW0.Name = "LblDNDW0"
        Me.LblDNDW0.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW0.TabIndex = 48
        Me.LblDNDW0.Text = "kWh"
        '
        'LblDN0
        '
        Me.LblDN0.AutoSize = True
        Me.LblDN0.Location = New System.Drawing.Point(6, 10)
        Me.LblDN0.Name = "LblDN0"
        Me.LblDN0.Size = New System.Drawing.Size(89, 12)
        Me.LblDN0.TabIndex = 46
        Me.LblDN0.Text = "正向有功电能："
        '
        'BtnSetPWD
        '
        Me.BtnSetPWD.Location = New System.Drawing.Point(283, 19)
        Me.BtnSetPWD.Name = "BtnSetPWD"
        Me.BtnSetPWD.Size = New System.Drawing.Size(58, 23)
        Me.BtnSetPWD.TabIndex = 6
        Me.BtnSetPWD.Text = "设置"
        Me.BtnSetPWD.UseVisualStyleBackColor = True
        '
        'TxtPWD
        '
        Me.TxtPWD.Location = New System.Drawing.Point(177, 21)
        Me.TxtPWD.Name = "TxtPWD"
        Me.TxtPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPWD.Size = New System.Drawing.Size(100, 21)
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
        'Gpara
        '
        Me.Gpara.Controls.Add(Me.BtnSetBTL)
        Me.Gpara.Controls.Add(Me.BtnSetAddrHex)
        Me.Gpara.Controls.Add(Me.Pmodbus)
        Me.Gpara.Controls.Add(Me.BtnSetPara)
        Me.Gpara.Controls.Add(Me.BtnReadPara)
        Me.Gpara.Controls.Add(Me.CmbSetBTL)
        Me.Gpara.Controls.Add(Me.LblSetBTL)
        Me.Gpara.Controls.Add(Me.TxtSetAddr)
        Me.Gpara.Controls.Add(Me.LblSetAddr)
        Me.Gpara.Location = New System.Drawing.Point(12, 14)
        Me.Gpara.Name = "Gpara"
        Me.Gpara.Size = New System.Drawing.Size(373, 287)
        Me.Gpara.TabIndex = 6
        Me.Gpara.TabStop = False
        Me.Gpara.Text = "基本参数配置"
        '
        'BtnSetBTL
        '
        Me.BtnSetBTL.Location = New System.Drawing.Point(273, 38)
        Me.BtnSetBTL.Name = "BtnSetBTL"
        Me.BtnSetBTL.Size = New System.Drawing.Size(81, 23)
        Me.BtnSetBTL.TabIndex = 20
        Me.BtnSetBTL.Text = "设置波特率"
        Me.BtnSetBTL.UseVisualStyleBackColor = True
        Me.BtnSetBTL.Visible = False
        '
        'BtnSetAddrHex
        '
        Me.BtnSetAddrHex.Location = New System.Drawing.Point(273, 9)
        Me.BtnSetAddrHex.Name = "BtnSetAddrHex"
        Me.BtnSetAddrHex.Size = New System.Drawing.Size(81, 23)
        Me.BtnSetAddrHex.TabIndex = 19
        Me.BtnSetAddrHex.Text = "设置地址"
        Me.BtnSetAddrHex.UseVisualStyleBackColor = True
        Me.BtnSetAddrHex.Visible = False
        '
        'Pmodbus
        '
        Me.Pmodbus.Controls.Add(Me.TxtSetI0)
        Me.Pmodbus.Controls.Add(Me.TxtSetU0)
        Me.Pmodbus.Controls.Add(Me.Label9)
        Me.Pmodbus.Controls.Add(Me.Label10)
        Me.Pmodbus.Controls.Add(Me.TxtSetIbb)
        Me.Pmodbus.Controls.Add(Me.TxtSetUbb)
        Me.Pmodbus.Controls.Add(Me.TxtUpdateTime)
        Me.Pmodbus.Controls.Add(Me.CmbSetVerfy)
        Me.Pmodbus.Controls.Add(Me.LblSetVerfy)
        Me.Pmodbus.Controls.Add(Me.LblSetIbb)
        Me.Pmodbus.Controls.Add(Me.LblUpdateTime)
        Me.Pmodbus.Controls.Add(Me.LblSetUbb)
        Me.Pmodbus.Location = New System.Drawing.Point(8, 62)
        Me.Pmodbus.Name = "Pmodbus"
        Me.Pmodbus.Size = New System.Drawing.Size(346, 178)
        Me.Pmodbus.TabIndex = 18
        '
        'TxtSetI0
        '
        Me.TxtSetI0.Enabled = False
        Me.TxtSetI0.Location = New System.Drawing.Point(185, 115)
        Me.TxtSetI0.Name = "TxtSetI0"
        Me.TxtSetI0.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetI0.TabIndex = 17
        '
        'TxtSetU0
        '
        Me.TxtSetU0.Enabled = False
        Me.TxtSetU0.Location = New System.Drawing.Point(185, 88)
        Me.TxtSetU0.Name = "TxtSetU0"
        Me.TxtSetU0.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetU0.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Enabled = False
        Me.Label9.Location = New System.Drawing.Point(105, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 12)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "电流量程(A)："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Enabled = False
        Me.Label10.Location = New System.Drawing.Point(105, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 12)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "电压量程(V)："
        '
        'TxtSetIbb
        '
        Me.TxtSetIbb.Location = New System.Drawing.Point(185, 61)
        Me.TxtSetIbb.Name = "TxtSetIbb"
        Me.TxtSetIbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb.TabIndex = 11
        '
        'TxtSetUbb
        '
        Me.TxtSetUbb.Location = New System.Drawing.Point(185, 34)
        Me.TxtSetUbb.Name = "TxtSetUbb"
        Me.TxtSetUbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetUbb.TabIndex = 9
        '
        'TxtUpdateTime
        '
        Me.TxtUpdateTime.Location = New System.Drawing.Point(185, 141)
        Me.TxtUpdateTime.Name = "TxtUpdateTime"
        Me.TxtUpdateTime.Size = New System.Drawing.Size(73, 21)
        Me.TxtUpdateTime.TabIndex = 13
        '
        'CmbSetVerfy
        '
        Me.CmbSetVerfy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy.FormattingEnabled = True
        Me.CmbSetVerfy.Location = New System.Drawing.Point(185, 8)
        Me.CmbSetVerfy.Name = "CmbSetVerfy"
        Me.CmbSetVerfy.Size = New System.Drawing.Size(126, 20)
        Me.CmbSetVerfy.TabIndex = 5
        '
        'LblSetVerfy
        '
        Me.LblSetVerfy.AutoSize = True
        Me.LblSetVerfy.Location = New System.Drawing.Point(123, 12)
        Me.LblSetVerfy.Name = "LblSetVerfy"
        Me.LblSetVerfy.Size = New System.Drawing.Size(65, 12)
        Me.LblSetVerfy.TabIndex = 4
        Me.LblSetVerfy.Text = "通讯校验："
        '
        'LblSetIbb
        '
        Me.LblSetIbb.AutoSize = True
        Me.LblSetIbb.Location = New System.Drawing.Point(123, 66)
        Me.LblSetIbb.Name = "LblSetIbb"
        Me.LblSetIbb.Size = New System.Drawing.Size(65, 12)
        Me.LblSetIbb.TabIndex = 10
        Me.LblSetIbb.Text = "电流变比："
        '
        'LblUpdateTime
        '
        Me.LblUpdateTime.AutoSize = True
        Me.LblUpdateTime.Location = New System.Drawing.Point(13, 146)
        Me.LblUpdateTime.Name = "LblUpdateTime"
        Me.LblUpdateTime.Size = New System.Drawing.Size(173, 12)
        Me.LblUpdateTime.TabIndex = 12
        Me.LblUpdateTime.Text = "数据更新周期(40～1000毫秒)："
        '
        'LblSetUbb
        '
        Me.LblSetUbb.AutoSize = True
        Me.LblSetUbb.Location = New System.Drawing.Point(123, 39)
        Me.LblSetUbb.Name = "LblSetUbb"
        Me.LblSetUbb.Size = New System.Drawing.Size(65, 12)
        Me.LblSetUbb.TabIndex = 8
        Me.LblSetUbb.Text = "电压变比："
        '
        'BtnSetPara
        '
        Me.BtnSetPara.Location = New System.Drawing.Point(237, 246)
        Me.BtnSetPara.Name = "BtnSetPara"
        Me.BtnSetPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetPara.TabIndex = 17
        Me.BtnSetPara.Text = "设置"
        Me.BtnSetPara.UseVisualStyleBackColor = True
        '
        'BtnReadPara
        '
        Me.BtnReadPara.Location = New System.Drawing.Point(119, 246)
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
        Me.CmbSetBTL.Location = New System.Drawing.Point(194, 41)
        Me.CmbSetBTL.Name = "CmbSetBTL"
        Me.CmbSetBTL.Size = New System.Drawing.Size(73, 20)
        Me.CmbSetBTL.TabIndex = 3
        '
        'LblSetBTL
        '
        Me.LblSetBTL.AutoSize = True
        Me.LblSetBTL.Location = New System.Drawing.Point(120, 50)
        Me.LblSetBTL.Name = "LblSetBTL"
        Me.LblSetBTL.Size = New System.Drawing.Size(77, 12)
        Me.LblSetBTL.TabIndex = 2
        Me.LblSetBTL.Text = "通讯波特率："
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(194, 11)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 1
        '
        'LblSetAddr
        '
        Me.LblSetAddr.AutoSize = True
        Me.LblSetAddr.Location = New System.Drawing.Point(84, 19)
        Me.LblSetAddr.Name = "LblSetAddr"
        Me.LblSetAddr.Size = New System.Drawing.Size(113, 12)
        Me.LblSetAddr.TabIndex = 0
        Me.LblSetAddr.Text = "设备地址(1～247)："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(166, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 12)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "请选择通讯协议："
        '
        'CmbProtocol
        '
        Me.CmbProtocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbProtocol.FormattingEnabled = True
        Me.CmbProtocol.Location = New System.Drawing.Point(266, 55)
        Me.CmbProtocol.Name = "CmbProtocol"
        Me.CmbProtocol.Size = New System.Drawing.Size(121, 20)
        Me.CmbProtocol.TabIndex = 8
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
        'TL3
        '
        Me.TL3.Name = "TL3"
        Me.TL3.Size = New System.Drawing.Size(65, 17)
        Me.TL3.Text = "当前时间："
        '
        'TL2
        '
        Me.TL2.AutoSize = False
        Me.TL2.Name = "TL2"
        Me.TL2.Size = New System.Drawing.Size(600, 17)
        Me.TL2.Text = "欢迎使用示例厂商 电测控产品  "
        '
        'TL1
        '
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(53, 17)
        Me.TL1.Text = "服务启动"
        '
        'TimerSave
        '
        Me.TimerSave.Interval = 60000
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
        Me.GroupBox3.TabIndex = 114
        Me.GroupBox3.TabStop = False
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
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TL1, Me.TL2, Me.TL3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1028, 22)
        Me.StatusStrip1.TabIndex = 116
        Me.StatusStrip1.Text = "StatusStrip1"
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
        Me.GroupBox4.TabIndex = 115
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "通讯模式选择"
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
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 1000
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(727, 21)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel1.TabIndex = 117
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "查看报文"
        '
        'Frm9033
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 600)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.CmbProtocol)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm9033"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IXTETOR9033"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GSingle.ResumeLayout(False)
        Me.GSingle.PerformLayout()
        Me.PAddr.ResumeLayout(False)
        Me.PAddr.PerformLayout()
        Me.GMax.ResumeLayout(False)
        Me.GMax.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.PUI.ResumeLayout(False)
        Me.PUI.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GSave.ResumeLayout(False)
        Me.GSave.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GclearDN.ResumeLayout(False)
        Me.GclearDN.PerformLayout()
        Me.Gpara.ResumeLayout(False)
        Me.Gpara.PerformLayout()
        Me.Pmodbus.ResumeLayout(False)
        Me.Pmodbus.PerformLayout()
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
