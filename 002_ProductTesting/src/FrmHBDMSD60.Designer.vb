Partial Class FrmHBDMSD60
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmHBDMSD60))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.LblModName = New System.Windows.Forms.Label()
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
        Me.GSingle = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BtnReadType = New System.Windows.Forms.Button()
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
        Me.LblDN = New System.Windows.Forms.Label()
        Me.LvDN = New System.Windows.Forms.ListView()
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
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GMC = New System.Windows.Forms.GroupBox()
        Me.BtnSet208 = New System.Windows.Forms.Button()
        Me.BtnRead208 = New System.Windows.Forms.Button()
        Me.ChkZX1 = New System.Windows.Forms.CheckBox()
        Me.ChkZX0 = New System.Windows.Forms.CheckBox()
        Me.ChkZX5 = New System.Windows.Forms.CheckBox()
        Me.ChkZX4 = New System.Windows.Forms.CheckBox()
        Me.ChkZX3 = New System.Windows.Forms.CheckBox()
        Me.ChkZX2 = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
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
        Me.CmbSetVerfy = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnSetBtl208 = New System.Windows.Forms.Button()
        Me.BtnReadBTL208 = New System.Windows.Forms.Button()
        Me.TxtSetIbb5 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TxtSetIbb4 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TxtSetIbb3 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.TxtSetIbb2 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TxtSetIbb1 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.TxtSetIbb0 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TxtSetUbb = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.CmbSetBTL = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtSetAddr = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.LVElec = New System.Windows.Forms.ListView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CmbClearElecLS = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.BtnSetPWD = New System.Windows.Forms.Button()
        Me.TxtPWD = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CmbCommModel = New System.Windows.Forms.ComboBox()
        Me.TxtPort = New System.Windows.Forms.TextBox()
        Me.TvwGPRS = New System.Windows.Forms.TreeView()
        Me.ButnStop = New System.Windows.Forms.Button()
        Me.ButnStartServe = New System.Windows.Forms.Button()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.BtnPort = New System.Windows.Forms.LinkLabel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CmbDtAddr = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckXunHuan = New System.Windows.Forms.CheckBox()
        Me.TxtPause = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TL3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimerSave = New System.Windows.Forms.Timer(Me.components)
        Me.TL2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TL1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxtServerIP = New System.Windows.Forms.TextBox()
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimReadData = New System.Windows.Forms.Timer(Me.components)
        Me.TimSearchData = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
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
        Me.TabPage3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GMC.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Panel1.SuspendLayout()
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
        Me.TabControl1.Size = New System.Drawing.Size(852, 523)
        Me.TabControl1.TabIndex = 113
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
        Me.TabPage1.Size = New System.Drawing.Size(844, 497)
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
        Me.GMax.Size = New System.Drawing.Size(748, 401)
        Me.GMax.TabIndex = 7
        Me.GMax.TabStop = False
        Me.GMax.Text = "多台设备搜索"
        Me.GMax.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(608, 37)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(125, 27)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "读取全部设备量程"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'LVAddr
        '
        Me.LVAddr.BackColor = System.Drawing.Color.White
        Me.LVAddr.FullRowSelect = True
        Me.LVAddr.Location = New System.Drawing.Point(6, 67)
        Me.LVAddr.Name = "LVAddr"
        Me.LVAddr.Size = New System.Drawing.Size(727, 317)
        Me.LVAddr.TabIndex = 11
        Me.LVAddr.UseCompatibleStateImageBehavior = False
        Me.LVAddr.View = System.Windows.Forms.View.Details
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 52)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(293, 12)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "搜索设备列表(搜索完成后可以读取所有设备的量程)："
        '
        'LblSearchAddr
        '
        Me.LblSearchAddr.AutoSize = True
        Me.LblSearchAddr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblSearchAddr.Location = New System.Drawing.Point(397, 25)
        Me.LblSearchAddr.Name = "LblSearchAddr"
        Me.LblSearchAddr.Size = New System.Drawing.Size(65, 12)
        Me.LblSearchAddr.TabIndex = 9
        Me.LblSearchAddr.Text = "搜索地址号"
        '
        'BtnStopSearch
        '
        Me.BtnStopSearch.Location = New System.Drawing.Point(316, 19)
        Me.BtnStopSearch.Name = "BtnStopSearch"
        Me.BtnStopSearch.Size = New System.Drawing.Size(75, 23)
        Me.BtnStopSearch.TabIndex = 8
        Me.BtnStopSearch.Text = "停止搜索"
        Me.BtnStopSearch.UseVisualStyleBackColor = True
        '
        'BtnStartSearch
        '
        Me.BtnStartSearch.Location = New System.Drawing.Point(235, 19)
        Me.BtnStartSearch.Name = "BtnStartSearch"
        Me.BtnStartSearch.Size = New System.Drawing.Size(75, 23)
        Me.BtnStartSearch.TabIndex = 7
        Me.BtnStartSearch.Text = "开始搜索"
        Me.BtnStartSearch.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(137, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "——"
        '
        'TxtStopAddr
        '
        Me.TxtStopAddr.Location = New System.Drawing.Point(167, 21)
        Me.TxtStopAddr.Name = "TxtStopAddr"
        Me.TxtStopAddr.Size = New System.Drawing.Size(40, 21)
        Me.TxtStopAddr.TabIndex = 5
        Me.TxtStopAddr.Text = "247"
        Me.TxtStopAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtStartAddr
        '
        Me.TxtStartAddr.Location = New System.Drawing.Point(94, 21)
        Me.TxtStartAddr.Name = "TxtStartAddr"
        Me.TxtStartAddr.Size = New System.Drawing.Size(40, 21)
        Me.TxtStartAddr.TabIndex = 4
        Me.TxtStartAddr.Text = "1"
        Me.TxtStartAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 12)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "搜索地址范围："
        '
        'GSingle
        '
        Me.GSingle.Controls.Add(Me.Label9)
        Me.GSingle.Controls.Add(Me.BtnReadType)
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
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(418, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(269, 12)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "注意：智能搜索时只能检测到设备的地址和变比。"
        '
        'BtnReadType
        '
        Me.BtnReadType.Location = New System.Drawing.Point(418, 121)
        Me.BtnReadType.Name = "BtnReadType"
        Me.BtnReadType.Size = New System.Drawing.Size(125, 27)
        Me.BtnReadType.TabIndex = 24
        Me.BtnReadType.Text = "读取设备量程"
        Me.BtnReadType.UseVisualStyleBackColor = True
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
        Me.TabPage2.Size = New System.Drawing.Size(844, 497)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "参数采集"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Location = New System.Drawing.Point(6, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(822, 492)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.LblDN)
        Me.TabPage4.Controls.Add(Me.LvDN)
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
        Me.TabPage4.Size = New System.Drawing.Size(814, 466)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "瞬时数据"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'LblDN
        '
        Me.LblDN.AutoSize = True
        Me.LblDN.Location = New System.Drawing.Point(419, 26)
        Me.LblDN.Name = "LblDN"
        Me.LblDN.Size = New System.Drawing.Size(65, 12)
        Me.LblDN.TabIndex = 166
        Me.LblDN.Text = "电能信息："
        '
        'LvDN
        '
        Me.LvDN.BackColor = System.Drawing.Color.White
        Me.LvDN.FullRowSelect = True
        Me.LvDN.GridLines = True
        Me.LvDN.Location = New System.Drawing.Point(416, 41)
        Me.LvDN.Name = "LvDN"
        Me.LvDN.Size = New System.Drawing.Size(391, 308)
        Me.LvDN.TabIndex = 165
        Me.LvDN.UseCompatibleStateImageBehavior = False
        Me.LvDN.View = System.Windows.Forms.View.Details
        '
        'CmbReadDatals
        '
        Me.CmbReadDatals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbReadDatals.FormattingEnabled = True
        Me.CmbReadDatals.Location = New System.Drawing.Point(282, 6)
        Me.CmbReadDatals.Name = "CmbReadDatals"
        Me.CmbReadDatals.Size = New System.Drawing.Size(129, 20)
        Me.CmbReadDatals.TabIndex = 152
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(217, 9)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 12)
        Me.Label32.TabIndex = 151
        Me.Label32.Text = "路数选择:"
        '
        'BtnQuery
        '
        Me.BtnQuery.AutoSize = True
        Me.BtnQuery.Enabled = False
        Me.BtnQuery.Location = New System.Drawing.Point(502, 387)
        Me.BtnQuery.Name = "BtnQuery"
        Me.BtnQuery.Size = New System.Drawing.Size(113, 12)
        Me.BtnQuery.TabIndex = 115
        Me.BtnQuery.TabStop = True
        Me.BtnQuery.Text = "历史数据查询和导出"
        '
        'BtnManual
        '
        Me.BtnManual.Location = New System.Drawing.Point(416, 355)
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
        Me.GSave.Location = New System.Drawing.Point(419, 409)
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
        Me.ChkSave.Location = New System.Drawing.Point(419, 387)
        Me.ChkSave.Name = "ChkSave"
        Me.ChkSave.Size = New System.Drawing.Size(72, 16)
        Me.ChkSave.TabIndex = 111
        Me.ChkSave.Text = "启动存储"
        Me.ChkSave.UseVisualStyleBackColor = True
        '
        'BtnStopGather
        '
        Me.BtnStopGather.Location = New System.Drawing.Point(653, 355)
        Me.BtnStopGather.Name = "BtnStopGather"
        Me.BtnStopGather.Size = New System.Drawing.Size(98, 29)
        Me.BtnStopGather.TabIndex = 110
        Me.BtnStopGather.Text = "停止自动采集"
        Me.BtnStopGather.UseVisualStyleBackColor = True
        '
        'BtnStartGather
        '
        Me.BtnStartGather.Location = New System.Drawing.Point(549, 355)
        Me.BtnStartGather.Name = "BtnStartGather"
        Me.BtnStartGather.Size = New System.Drawing.Size(98, 29)
        Me.BtnStartGather.TabIndex = 109
        Me.BtnStartGather.Text = "开始自动采集"
        Me.BtnStartGather.UseVisualStyleBackColor = True
        '
        'LblDCS
        '
        Me.LblDCS.AutoSize = True
        Me.LblDCS.Location = New System.Drawing.Point(6, 26)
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
        Me.LVDCS.Location = New System.Drawing.Point(6, 41)
        Me.LVDCS.Name = "LVDCS"
        Me.LVDCS.Size = New System.Drawing.Size(405, 423)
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
        Me.TabPage3.Size = New System.Drawing.Size(844, 497)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "参数配置"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Location = New System.Drawing.Point(6, 3)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(832, 466)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GMC)
        Me.TabPage5.Controls.Add(Me.GroupBox6)
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(824, 440)
        Me.TabPage5.TabIndex = 3
        Me.TabPage5.Text = "参数设置"
        Me.TabPage5.UseVisualStyleBackColor = True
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
        Me.GMC.Location = New System.Drawing.Point(452, 6)
        Me.GMC.Name = "GMC"
        Me.GMC.Size = New System.Drawing.Size(232, 145)
        Me.GMC.TabIndex = 5
        Me.GMC.TabStop = False
        Me.GMC.Text = "变比控制字"
        '
        'BtnSet208
        '
        Me.BtnSet208.Location = New System.Drawing.Point(94, 112)
        Me.BtnSet208.Name = "BtnSet208"
        Me.BtnSet208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSet208.TabIndex = 31
        Me.BtnSet208.Text = "设置"
        Me.BtnSet208.UseVisualStyleBackColor = True
        '
        'BtnRead208
        '
        Me.BtnRead208.Location = New System.Drawing.Point(17, 112)
        Me.BtnRead208.Name = "BtnRead208"
        Me.BtnRead208.Size = New System.Drawing.Size(60, 23)
        Me.BtnRead208.TabIndex = 30
        Me.BtnRead208.Text = "读取"
        Me.BtnRead208.UseVisualStyleBackColor = True
        '
        'ChkZX1
        '
        Me.ChkZX1.AutoSize = True
        Me.ChkZX1.Location = New System.Drawing.Point(5, 43)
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
        Me.ChkZX5.Location = New System.Drawing.Point(7, 134)
        Me.ChkZX5.Name = "ChkZX5"
        Me.ChkZX5.Size = New System.Drawing.Size(150, 16)
        Me.ChkZX5.TabIndex = 21
        Me.ChkZX5.Text = "645通讯电能乘电流变比"
        Me.ChkZX5.UseVisualStyleBackColor = True
        Me.ChkZX5.Visible = False
        '
        'ChkZX4
        '
        Me.ChkZX4.AutoSize = True
        Me.ChkZX4.Location = New System.Drawing.Point(7, 111)
        Me.ChkZX4.Name = "ChkZX4"
        Me.ChkZX4.Size = New System.Drawing.Size(162, 16)
        Me.ChkZX4.TabIndex = 20
        Me.ChkZX4.Text = "645通讯电参数乘电流变比"
        Me.ChkZX4.UseVisualStyleBackColor = True
        Me.ChkZX4.Visible = False
        '
        'ChkZX3
        '
        Me.ChkZX3.AutoSize = True
        Me.ChkZX3.Location = New System.Drawing.Point(6, 89)
        Me.ChkZX3.Name = "ChkZX3"
        Me.ChkZX3.Size = New System.Drawing.Size(132, 16)
        Me.ChkZX3.TabIndex = 19
        Me.ChkZX3.Text = "显示电能乘电流变比"
        Me.ChkZX3.UseVisualStyleBackColor = True
        '
        'ChkZX2
        '
        Me.ChkZX2.AutoSize = True
        Me.ChkZX2.Location = New System.Drawing.Point(6, 66)
        Me.ChkZX2.Name = "ChkZX2"
        Me.ChkZX2.Size = New System.Drawing.Size(144, 16)
        Me.ChkZX2.TabIndex = 18
        Me.ChkZX2.Text = "显示电参数乘电流变比"
        Me.ChkZX2.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TxtSetI05)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Controls.Add(Me.TxtSetI04)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Controls.Add(Me.TxtSetI03)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.BtnSetUI208)
        Me.GroupBox6.Controls.Add(Me.BtnReadUI208)
        Me.GroupBox6.Controls.Add(Me.TxtSetI02)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.TxtSetI01)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.TxtSetI00)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.TxtSetU0)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.CmbSetVerfy)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Location = New System.Drawing.Point(225, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(208, 264)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "基本参数设置"
        '
        'TxtSetI05
        '
        Me.TxtSetI05.Location = New System.Drawing.Point(102, 201)
        Me.TxtSetI05.Name = "TxtSetI05"
        Me.TxtSetI05.Size = New System.Drawing.Size(57, 21)
        Me.TxtSetI05.TabIndex = 41
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 204)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(101, 12)
        Me.Label33.TabIndex = 40
        Me.Label33.Text = "6路电流量程(A)："
        '
        'TxtSetI04
        '
        Me.TxtSetI04.Location = New System.Drawing.Point(102, 174)
        Me.TxtSetI04.Name = "TxtSetI04"
        Me.TxtSetI04.Size = New System.Drawing.Size(57, 21)
        Me.TxtSetI04.TabIndex = 39
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 177)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(101, 12)
        Me.Label27.TabIndex = 38
        Me.Label27.Text = "5路电流量程(A)："
        '
        'TxtSetI03
        '
        Me.TxtSetI03.Location = New System.Drawing.Point(102, 147)
        Me.TxtSetI03.Name = "TxtSetI03"
        Me.TxtSetI03.Size = New System.Drawing.Size(57, 21)
        Me.TxtSetI03.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 150)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 12)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "4路电流量程(A)："
        '
        'BtnSetUI208
        '
        Me.BtnSetUI208.Location = New System.Drawing.Point(121, 228)
        Me.BtnSetUI208.Name = "BtnSetUI208"
        Me.BtnSetUI208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetUI208.TabIndex = 35
        Me.BtnSetUI208.Text = "设置"
        Me.BtnSetUI208.UseVisualStyleBackColor = True
        '
        'BtnReadUI208
        '
        Me.BtnReadUI208.Location = New System.Drawing.Point(44, 228)
        Me.BtnReadUI208.Name = "BtnReadUI208"
        Me.BtnReadUI208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadUI208.TabIndex = 34
        Me.BtnReadUI208.Text = "读取"
        Me.BtnReadUI208.UseVisualStyleBackColor = True
        '
        'TxtSetI02
        '
        Me.TxtSetI02.Location = New System.Drawing.Point(102, 123)
        Me.TxtSetI02.Name = "TxtSetI02"
        Me.TxtSetI02.Size = New System.Drawing.Size(57, 21)
        Me.TxtSetI02.TabIndex = 33
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 126)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(101, 12)
        Me.Label23.TabIndex = 32
        Me.Label23.Text = "3路电流量程(A)："
        '
        'TxtSetI01
        '
        Me.TxtSetI01.Location = New System.Drawing.Point(102, 96)
        Me.TxtSetI01.Name = "TxtSetI01"
        Me.TxtSetI01.Size = New System.Drawing.Size(57, 21)
        Me.TxtSetI01.TabIndex = 31
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 99)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(101, 12)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "2路电流量程(A)："
        '
        'TxtSetI00
        '
        Me.TxtSetI00.Location = New System.Drawing.Point(102, 69)
        Me.TxtSetI00.Name = "TxtSetI00"
        Me.TxtSetI00.Size = New System.Drawing.Size(57, 21)
        Me.TxtSetI00.TabIndex = 29
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 72)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(101, 12)
        Me.Label21.TabIndex = 28
        Me.Label21.Text = "1路电流量程(A)："
        '
        'TxtSetU0
        '
        Me.TxtSetU0.Location = New System.Drawing.Point(102, 42)
        Me.TxtSetU0.Name = "TxtSetU0"
        Me.TxtSetU0.Size = New System.Drawing.Size(57, 21)
        Me.TxtSetU0.TabIndex = 27
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(24, 45)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 12)
        Me.Label20.TabIndex = 26
        Me.Label20.Text = "电压量程(V)："
        '
        'CmbSetVerfy
        '
        Me.CmbSetVerfy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy.FormattingEnabled = True
        Me.CmbSetVerfy.Location = New System.Drawing.Point(101, 16)
        Me.CmbSetVerfy.Name = "CmbSetVerfy"
        Me.CmbSetVerfy.Size = New System.Drawing.Size(85, 20)
        Me.CmbSetVerfy.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(42, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "校验方式："
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnSetBtl208)
        Me.GroupBox1.Controls.Add(Me.BtnReadBTL208)
        Me.GroupBox1.Controls.Add(Me.TxtSetIbb5)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.TxtSetIbb4)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.TxtSetIbb3)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Controls.Add(Me.TxtSetIbb2)
        Me.GroupBox1.Controls.Add(Me.Label55)
        Me.GroupBox1.Controls.Add(Me.TxtSetIbb1)
        Me.GroupBox1.Controls.Add(Me.Label60)
        Me.GroupBox1.Controls.Add(Me.TxtSetIbb0)
        Me.GroupBox1.Controls.Add(Me.Label61)
        Me.GroupBox1.Controls.Add(Me.TxtSetUbb)
        Me.GroupBox1.Controls.Add(Me.Label62)
        Me.GroupBox1.Controls.Add(Me.CmbSetBTL)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TxtSetAddr)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(212, 303)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "常规参数设置"
        '
        'BtnSetBtl208
        '
        Me.BtnSetBtl208.Location = New System.Drawing.Point(116, 269)
        Me.BtnSetBtl208.Name = "BtnSetBtl208"
        Me.BtnSetBtl208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetBtl208.TabIndex = 39
        Me.BtnSetBtl208.Text = "设置"
        Me.BtnSetBtl208.UseVisualStyleBackColor = True
        '
        'BtnReadBTL208
        '
        Me.BtnReadBTL208.Location = New System.Drawing.Point(39, 269)
        Me.BtnReadBTL208.Name = "BtnReadBTL208"
        Me.BtnReadBTL208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadBTL208.TabIndex = 38
        Me.BtnReadBTL208.Text = "读取"
        Me.BtnReadBTL208.UseVisualStyleBackColor = True
        '
        'TxtSetIbb5
        '
        Me.TxtSetIbb5.Location = New System.Drawing.Point(125, 232)
        Me.TxtSetIbb5.Name = "TxtSetIbb5"
        Me.TxtSetIbb5.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb5.TabIndex = 37
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(46, 235)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(83, 12)
        Me.Label41.TabIndex = 36
        Me.Label41.Text = "6路电流变比："
        '
        'TxtSetIbb4
        '
        Me.TxtSetIbb4.Location = New System.Drawing.Point(125, 205)
        Me.TxtSetIbb4.Name = "TxtSetIbb4"
        Me.TxtSetIbb4.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb4.TabIndex = 35
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(46, 208)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(83, 12)
        Me.Label42.TabIndex = 34
        Me.Label42.Text = "5路电流变比："
        '
        'TxtSetIbb3
        '
        Me.TxtSetIbb3.Location = New System.Drawing.Point(125, 178)
        Me.TxtSetIbb3.Name = "TxtSetIbb3"
        Me.TxtSetIbb3.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb3.TabIndex = 33
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(46, 181)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(83, 12)
        Me.Label54.TabIndex = 32
        Me.Label54.Text = "4路电流变比："
        '
        'TxtSetIbb2
        '
        Me.TxtSetIbb2.Location = New System.Drawing.Point(125, 154)
        Me.TxtSetIbb2.Name = "TxtSetIbb2"
        Me.TxtSetIbb2.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb2.TabIndex = 31
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(46, 157)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(83, 12)
        Me.Label55.TabIndex = 30
        Me.Label55.Text = "3路电流变比："
        '
        'TxtSetIbb1
        '
        Me.TxtSetIbb1.Location = New System.Drawing.Point(125, 127)
        Me.TxtSetIbb1.Name = "TxtSetIbb1"
        Me.TxtSetIbb1.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb1.TabIndex = 29
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(46, 130)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(83, 12)
        Me.Label60.TabIndex = 28
        Me.Label60.Text = "2路电流变比："
        '
        'TxtSetIbb0
        '
        Me.TxtSetIbb0.Location = New System.Drawing.Point(125, 100)
        Me.TxtSetIbb0.Name = "TxtSetIbb0"
        Me.TxtSetIbb0.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb0.TabIndex = 27
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(46, 103)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(83, 12)
        Me.Label61.TabIndex = 26
        Me.Label61.Text = "1路电流变比："
        '
        'TxtSetUbb
        '
        Me.TxtSetUbb.Enabled = False
        Me.TxtSetUbb.Location = New System.Drawing.Point(125, 73)
        Me.TxtSetUbb.Name = "TxtSetUbb"
        Me.TxtSetUbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetUbb.TabIndex = 13
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(64, 76)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(65, 12)
        Me.Label62.TabIndex = 12
        Me.Label62.Text = "电压变比："
        '
        'CmbSetBTL
        '
        Me.CmbSetBTL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL.FormattingEnabled = True
        Me.CmbSetBTL.Location = New System.Drawing.Point(125, 47)
        Me.CmbSetBTL.Name = "CmbSetBTL"
        Me.CmbSetBTL.Size = New System.Drawing.Size(73, 20)
        Me.CmbSetBTL.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(76, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "波特率："
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(125, 20)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 12)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "设备地址(1～247)："
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(824, 440)
        Me.TabPage6.TabIndex = 4
        Me.TabPage6.Text = "电能清零"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Panel1)
        Me.GroupBox7.Controls.Add(Me.BtnSetPWD)
        Me.GroupBox7.Controls.Add(Me.TxtPWD)
        Me.GroupBox7.Controls.Add(Me.Label11)
        Me.GroupBox7.Location = New System.Drawing.Point(16, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(653, 435)
        Me.GroupBox7.TabIndex = 7
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "电能清零"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.LVElec)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.CmbClearElecLS)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(6, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(641, 388)
        Me.Panel1.TabIndex = 10
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button4.Location = New System.Drawing.Point(38, 94)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(123, 25)
        Me.Button4.TabIndex = 172
        Me.Button4.Text = "电能全部清零"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'LVElec
        '
        Me.LVElec.BackColor = System.Drawing.Color.White
        Me.LVElec.FullRowSelect = True
        Me.LVElec.GridLines = True
        Me.LVElec.Location = New System.Drawing.Point(197, 6)
        Me.LVElec.Name = "LVElec"
        Me.LVElec.Size = New System.Drawing.Size(434, 379)
        Me.LVElec.TabIndex = 171
        Me.LVElec.UseCompatibleStateImageBehavior = False
        Me.LVElec.View = System.Windows.Forms.View.Details
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button2.Location = New System.Drawing.Point(52, 32)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 25)
        Me.Button2.TabIndex = 170
        Me.Button2.Text = "读 取"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(52, 63)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 25)
        Me.Button1.TabIndex = 169
        Me.Button1.Text = "电能清零"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CmbClearElecLS
        '
        Me.CmbClearElecLS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbClearElecLS.FormattingEnabled = True
        Me.CmbClearElecLS.Location = New System.Drawing.Point(69, 6)
        Me.CmbClearElecLS.Name = "CmbClearElecLS"
        Me.CmbClearElecLS.Size = New System.Drawing.Size(110, 20)
        Me.CmbClearElecLS.TabIndex = 168
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(4, 9)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 167
        Me.Label35.Text = "路数选择："
        '
        'BtnSetPWD
        '
        Me.BtnSetPWD.Location = New System.Drawing.Point(279, 14)
        Me.BtnSetPWD.Name = "BtnSetPWD"
        Me.BtnSetPWD.Size = New System.Drawing.Size(48, 23)
        Me.BtnSetPWD.TabIndex = 9
        Me.BtnSetPWD.Text = "设置"
        Me.BtnSetPWD.UseVisualStyleBackColor = True
        '
        'TxtPWD
        '
        Me.TxtPWD.Location = New System.Drawing.Point(163, 15)
        Me.TxtPWD.Name = "TxtPWD"
        Me.TxtPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPWD.Size = New System.Drawing.Size(110, 21)
        Me.TxtPWD.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(161, 12)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "请输入设置电能时所需密码："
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
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(311, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 12)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "检测地址："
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
        'TimerSave
        '
        Me.TimerSave.Interval = 60000
        '
        'TL2
        '
        Me.TL2.AutoSize = False
        Me.TL2.Name = "TL2"
        Me.TL2.Size = New System.Drawing.Size(600, 17)
        Me.TL2.Text = "欢迎使用示例仪表厂 电测控产品  "
        '
        'TL1
        '
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(53, 17)
        Me.TL1.Text = "服务启动"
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
        'SkinEngine1
        '
        Me.SkinEngine1.__DrawButtonFocusRectangle = True
        Me.SkinEngine1.DisabledButtonTextColor = System.Drawing.Color.Gray
        Me.SkinEngine1.DisabledMenuFontColor = System.Drawing.SystemColors.GrayText
        Me.SkinEngine1.InactiveCaptionColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.SkinEngine1.SerialNumber = ""
        Me.SkinEngine1.SkinFile = Nothing
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'TimReadData
        '
        Me.TimReadData.Interval = 10000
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
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(693, 19)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel1.TabIndex = 117
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "查看报文"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(774, 19)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(41, 12)
        Me.LinkLabel2.TabIndex = 118
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "工具箱"
        '
        'FrmHBDMSD60
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 600)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmHBDMSD60"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "示例客户定制六路三相表《MODBUS规约》  V1.0"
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
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GMC.ResumeLayout(False)
        Me.GMC.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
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
