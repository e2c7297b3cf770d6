Partial Class FrmEX833
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEX833))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.LblModName = New System.Windows.Forms.Label()
        Me.GSingle = New System.Windows.Forms.GroupBox()
        Me.PModType = New System.Windows.Forms.Panel()
        Me.LblModType = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.PUI = New System.Windows.Forms.Panel()
        Me.TxtIbb = New System.Windows.Forms.TextBox()
        Me.LblIbb = New System.Windows.Forms.Label()
        Me.TxtI0 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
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
        Me.CmbGatherType = New System.Windows.Forms.ComboBox()
        Me.LblGatherType = New System.Windows.Forms.Label()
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
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TxtPassWord = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.CmdSetZX = New System.Windows.Forms.Button()
        Me.CmdReadZX = New System.Windows.Forms.Button()
        Me.ChkDNBB = New System.Windows.Forms.CheckBox()
        Me.ChkJBDCSBB = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CmbDNType = New System.Windows.Forms.ComboBox()
        Me.LblDNType = New System.Windows.Forms.Label()
        Me.PDN = New System.Windows.Forms.Panel()
        Me.TxtSetDND5 = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.LblDN5 = New System.Windows.Forms.Label()
        Me.TxtSetDND4 = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.LblDN4 = New System.Windows.Forms.Label()
        Me.TxtSetDND3 = New System.Windows.Forms.TextBox()
        Me.TxtSetDND2 = New System.Windows.Forms.TextBox()
        Me.TxtSetDND1 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.LblDN3 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.LblDN2 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.LblDN1 = New System.Windows.Forms.Label()
        Me.GclearDN = New System.Windows.Forms.GroupBox()
        Me.LblClearDN4 = New System.Windows.Forms.LinkLabel()
        Me.LblClearDN3 = New System.Windows.Forms.LinkLabel()
        Me.LblClearDN2 = New System.Windows.Forms.LinkLabel()
        Me.LblClearDN1 = New System.Windows.Forms.LinkLabel()
        Me.LblClearDN0 = New System.Windows.Forms.LinkLabel()
        Me.BtnReadDND = New System.Windows.Forms.Button()
        Me.TxtSetDND0 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.LblDN0 = New System.Windows.Forms.Label()
        Me.BtnSetPWD = New System.Windows.Forms.Button()
        Me.TxtPWD = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Gpara = New System.Windows.Forms.GroupBox()
        Me.CmbDNJL = New System.Windows.Forms.ComboBox()
        Me.ChkZX = New System.Windows.Forms.CheckBox()
        Me.LblDNJL = New System.Windows.Forms.Label()
        Me.ChkYJ = New System.Windows.Forms.CheckBox()
        Me.GI = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.RC1 = New System.Windows.Forms.RadioButton()
        Me.RC0 = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RB1 = New System.Windows.Forms.RadioButton()
        Me.RB0 = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.RA1 = New System.Windows.Forms.RadioButton()
        Me.RA0 = New System.Windows.Forms.RadioButton()
        Me.BtnSetPara = New System.Windows.Forms.Button()
        Me.BtnReadPara = New System.Windows.Forms.Button()
        Me.TxtBGLight = New System.Windows.Forms.TextBox()
        Me.LblBG = New System.Windows.Forms.Label()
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
        Me.G4610 = New System.Windows.Forms.GroupBox()
        Me.BtnClearElec = New System.Windows.Forms.Button()
        Me.GMC4610 = New System.Windows.Forms.GroupBox()
        Me.BtnSetMC = New System.Windows.Forms.Button()
        Me.BtnReadMC = New System.Windows.Forms.Button()
        Me.TxtMcPwd = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.CmbMC = New System.Windows.Forms.ComboBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.GIwarn4610 = New System.Windows.Forms.GroupBox()
        Me.BtnSetWarn = New System.Windows.Forms.Button()
        Me.BtnReadWarn = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TxtWarns45 = New System.Windows.Forms.TextBox()
        Me.TxtWarns43 = New System.Windows.Forms.TextBox()
        Me.TxtWarns41 = New System.Windows.Forms.TextBox()
        Me.TxtWarns44 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TxtWarns42 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TxtWarns40 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GBJ = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.BtnReadIWarn = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.P5 = New System.Windows.Forms.Panel()
        Me.P4 = New System.Windows.Forms.Panel()
        Me.P3 = New System.Windows.Forms.Panel()
        Me.P2 = New System.Windows.Forms.Panel()
        Me.P1 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.P0 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GIwarn = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtWarnX2 = New System.Windows.Forms.TextBox()
        Me.TxtWarnX1 = New System.Windows.Forms.TextBox()
        Me.TxtWarnX0 = New System.Windows.Forms.TextBox()
        Me.TxtWarn2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtWarn1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtWarn0 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GKG = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GKGOut = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.POutOn1 = New System.Windows.Forms.PictureBox()
        Me.POutOn0 = New System.Windows.Forms.PictureBox()
        Me.POutOff1 = New System.Windows.Forms.PictureBox()
        Me.POutOff0 = New System.Windows.Forms.PictureBox()
        Me.GKGIN = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.PINOff3 = New System.Windows.Forms.PictureBox()
        Me.PINOff2 = New System.Windows.Forms.PictureBox()
        Me.PINOff1 = New System.Windows.Forms.PictureBox()
        Me.PINOn0 = New System.Windows.Forms.PictureBox()
        Me.PINOn3 = New System.Windows.Forms.PictureBox()
        Me.PINOn2 = New System.Windows.Forms.PictureBox()
        Me.PINOn1 = New System.Windows.Forms.PictureBox()
        Me.PINOff0 = New System.Windows.Forms.PictureBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.P572 = New System.Windows.Forms.Panel()
        Me.P549 = New System.Windows.Forms.Panel()
        Me.P526 = New System.Windows.Forms.Panel()
        Me.P53 = New System.Windows.Forms.Panel()
        Me.L3 = New System.Windows.Forms.Label()
        Me.P575 = New System.Windows.Forms.Panel()
        Me.P529 = New System.Windows.Forms.Panel()
        Me.P528 = New System.Windows.Forms.Panel()
        Me.P527 = New System.Windows.Forms.Panel()
        Me.P525 = New System.Windows.Forms.Panel()
        Me.P524 = New System.Windows.Forms.Panel()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.L0 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.P50 = New System.Windows.Forms.Panel()
        Me.L1 = New System.Windows.Forms.Label()
        Me.L2 = New System.Windows.Forms.Label()
        Me.L4 = New System.Windows.Forms.Label()
        Me.L5 = New System.Windows.Forms.Label()
        Me.L6 = New System.Windows.Forms.Label()
        Me.P51 = New System.Windows.Forms.Panel()
        Me.P52 = New System.Windows.Forms.Panel()
        Me.P54 = New System.Windows.Forms.Panel()
        Me.P55 = New System.Windows.Forms.Panel()
        Me.P56 = New System.Windows.Forms.Panel()
        Me.P523 = New System.Windows.Forms.Panel()
        Me.P546 = New System.Windows.Forms.Panel()
        Me.P547 = New System.Windows.Forms.Panel()
        Me.P548 = New System.Windows.Forms.Panel()
        Me.P550 = New System.Windows.Forms.Panel()
        Me.P551 = New System.Windows.Forms.Panel()
        Me.P552 = New System.Windows.Forms.Panel()
        Me.P569 = New System.Windows.Forms.Panel()
        Me.P570 = New System.Windows.Forms.Panel()
        Me.P571 = New System.Windows.Forms.Panel()
        Me.P573 = New System.Windows.Forms.Panel()
        Me.P574 = New System.Windows.Forms.Panel()
        Me.Label63 = New System.Windows.Forms.Label()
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
        Me.GJDQ = New System.Windows.Forms.GroupBox()
        Me.BtnSetJDQ = New System.Windows.Forms.Button()
        Me.BtnReadJDQ = New System.Windows.Forms.Button()
        Me.TxtMC = New System.Windows.Forms.TextBox()
        Me.LblMC = New System.Windows.Forms.Label()
        Me.ChkYX = New System.Windows.Forms.CheckBox()
        Me.ChkDP = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ChkData6 = New System.Windows.Forms.CheckBox()
        Me.ChkData5 = New System.Windows.Forms.CheckBox()
        Me.ChkData4 = New System.Windows.Forms.CheckBox()
        Me.ChkData3 = New System.Windows.Forms.CheckBox()
        Me.ChkData2 = New System.Windows.Forms.CheckBox()
        Me.ChkData1 = New System.Windows.Forms.CheckBox()
        Me.ChkData0 = New System.Windows.Forms.CheckBox()
        Me.TxtFWYS = New System.Windows.Forms.TextBox()
        Me.LblFWYS = New System.Windows.Forms.Label()
        Me.TxtCFYS = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.CmbJDQ = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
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
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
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
        Me.TabPage3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PDN.SuspendLayout()
        Me.GclearDN.SuspendLayout()
        Me.Gpara.SuspendLayout()
        Me.GI.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.G4610.SuspendLayout()
        Me.GMC4610.SuspendLayout()
        Me.GIwarn4610.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GBJ.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GIwarn.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GKG.SuspendLayout()
        Me.GKGOut.SuspendLayout()
        CType(Me.POutOn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POutOn0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POutOff1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POutOff0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GKGIN.SuspendLayout()
        CType(Me.PINOff3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOff2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOff1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOn0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOn3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOn2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PINOff0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GJDQ.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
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
        Me.GSingle.Controls.Add(Me.PModType)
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
        'PModType
        '
        Me.PModType.Controls.Add(Me.LblModType)
        Me.PModType.Controls.Add(Me.Label35)
        Me.PModType.Location = New System.Drawing.Point(28, 104)
        Me.PModType.Name = "PModType"
        Me.PModType.Size = New System.Drawing.Size(200, 47)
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
        Me.Label35.Location = New System.Drawing.Point(36, 12)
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
        Me.TabPage4.Controls.Add(Me.CmbGatherType)
        Me.TabPage4.Controls.Add(Me.LblGatherType)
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
        'CmbGatherType
        '
        Me.CmbGatherType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGatherType.FormattingEnabled = True
        Me.CmbGatherType.Location = New System.Drawing.Point(212, 6)
        Me.CmbGatherType.Name = "CmbGatherType"
        Me.CmbGatherType.Size = New System.Drawing.Size(150, 20)
        Me.CmbGatherType.TabIndex = 121
        '
        'LblGatherType
        '
        Me.LblGatherType.AutoSize = True
        Me.LblGatherType.Location = New System.Drawing.Point(157, 10)
        Me.LblGatherType.Name = "LblGatherType"
        Me.LblGatherType.Size = New System.Drawing.Size(59, 12)
        Me.LblGatherType.TabIndex = 120
        Me.LblGatherType.Text = "采集类型:"
        '
        'LblDN
        '
        Me.LblDN.AutoSize = True
        Me.LblDN.Location = New System.Drawing.Point(415, 18)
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
        Me.LvDN.Location = New System.Drawing.Point(417, 32)
        Me.LvDN.Name = "LvDN"
        Me.LvDN.Size = New System.Drawing.Size(391, 266)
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
        Me.LblDCS.Location = New System.Drawing.Point(6, 18)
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
        Me.LVDCS.Location = New System.Drawing.Point(6, 32)
        Me.LVDCS.Name = "LVDCS"
        Me.LVDCS.Size = New System.Drawing.Size(405, 387)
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
        Me.TabControl3.Location = New System.Drawing.Point(6, 8)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(832, 445)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox8)
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Controls.Add(Me.Gpara)
        Me.TabPage5.Controls.Add(Me.G4610)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(824, 419)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "参数设置和电能清除"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label55)
        Me.GroupBox8.Controls.Add(Me.TxtPassWord)
        Me.GroupBox8.Controls.Add(Me.Label5)
        Me.GroupBox8.Controls.Add(Me.Button7)
        Me.GroupBox8.Controls.Add(Me.Button8)
        Me.GroupBox8.Location = New System.Drawing.Point(613, 308)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(199, 105)
        Me.GroupBox8.TabIndex = 8
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "密码设置功能"
        Me.GroupBox8.Visible = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(120, 42)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(53, 12)
        Me.Label55.TabIndex = 50
        Me.Label55.Text = "(0-9999)"
        '
        'TxtPassWord
        '
        Me.TxtPassWord.Location = New System.Drawing.Point(45, 38)
        Me.TxtPassWord.Name = "TxtPassWord"
        Me.TxtPassWord.Size = New System.Drawing.Size(68, 21)
        Me.TxtPassWord.TabIndex = 49
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "密码："
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(98, 76)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(53, 23)
        Me.Button7.TabIndex = 18
        Me.Button7.Text = "设置"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(25, 76)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(53, 23)
        Me.Button8.TabIndex = 17
        Me.Button8.Text = "读取"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.CmdSetZX)
        Me.GroupBox7.Controls.Add(Me.CmdReadZX)
        Me.GroupBox7.Controls.Add(Me.ChkDNBB)
        Me.GroupBox7.Controls.Add(Me.ChkJBDCSBB)
        Me.GroupBox7.Location = New System.Drawing.Point(439, 308)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(171, 105)
        Me.GroupBox7.TabIndex = 7
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "电量直显功能"
        Me.GroupBox7.Visible = False
        '
        'CmdSetZX
        '
        Me.CmdSetZX.Location = New System.Drawing.Point(98, 76)
        Me.CmdSetZX.Name = "CmdSetZX"
        Me.CmdSetZX.Size = New System.Drawing.Size(53, 23)
        Me.CmdSetZX.TabIndex = 18
        Me.CmdSetZX.Text = "设置"
        Me.CmdSetZX.UseVisualStyleBackColor = True
        '
        'CmdReadZX
        '
        Me.CmdReadZX.Location = New System.Drawing.Point(25, 76)
        Me.CmdReadZX.Name = "CmdReadZX"
        Me.CmdReadZX.Size = New System.Drawing.Size(53, 23)
        Me.CmdReadZX.TabIndex = 17
        Me.CmdReadZX.Text = "读取"
        Me.CmdReadZX.UseVisualStyleBackColor = True
        '
        'ChkDNBB
        '
        Me.ChkDNBB.AutoSize = True
        Me.ChkDNBB.Location = New System.Drawing.Point(25, 48)
        Me.ChkDNBB.Name = "ChkDNBB"
        Me.ChkDNBB.Size = New System.Drawing.Size(84, 16)
        Me.ChkDNBB.TabIndex = 1
        Me.ChkDNBB.Text = "电能乘变比"
        Me.ChkDNBB.UseVisualStyleBackColor = True
        '
        'ChkJBDCSBB
        '
        Me.ChkJBDCSBB.AutoSize = True
        Me.ChkJBDCSBB.Location = New System.Drawing.Point(25, 26)
        Me.ChkJBDCSBB.Name = "ChkJBDCSBB"
        Me.ChkJBDCSBB.Size = New System.Drawing.Size(96, 16)
        Me.ChkJBDCSBB.TabIndex = 0
        Me.ChkJBDCSBB.Text = "电参数乘变比"
        Me.ChkJBDCSBB.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.BtnSetPWD)
        Me.GroupBox1.Controls.Add(Me.TxtPWD)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(439, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(379, 302)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "电能读取和设置"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CmbDNType)
        Me.Panel1.Controls.Add(Me.LblDNType)
        Me.Panel1.Controls.Add(Me.PDN)
        Me.Panel1.Controls.Add(Me.GclearDN)
        Me.Panel1.Controls.Add(Me.BtnReadDND)
        Me.Panel1.Controls.Add(Me.TxtSetDND0)
        Me.Panel1.Controls.Add(Me.Label76)
        Me.Panel1.Controls.Add(Me.LblDN0)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(6, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(367, 247)
        Me.Panel1.TabIndex = 8
        '
        'CmbDNType
        '
        Me.CmbDNType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDNType.FormattingEnabled = True
        Me.CmbDNType.Location = New System.Drawing.Point(92, 5)
        Me.CmbDNType.Name = "CmbDNType"
        Me.CmbDNType.Size = New System.Drawing.Size(129, 20)
        Me.CmbDNType.TabIndex = 70
        '
        'LblDNType
        '
        Me.LblDNType.AutoSize = True
        Me.LblDNType.Location = New System.Drawing.Point(33, 9)
        Me.LblDNType.Name = "LblDNType"
        Me.LblDNType.Size = New System.Drawing.Size(65, 12)
        Me.LblDNType.TabIndex = 69
        Me.LblDNType.Text = "电能类型："
        '
        'PDN
        '
        Me.PDN.Controls.Add(Me.TxtSetDND5)
        Me.PDN.Controls.Add(Me.Label81)
        Me.PDN.Controls.Add(Me.LblDN5)
        Me.PDN.Controls.Add(Me.TxtSetDND4)
        Me.PDN.Controls.Add(Me.Label79)
        Me.PDN.Controls.Add(Me.LblDN4)
        Me.PDN.Controls.Add(Me.TxtSetDND3)
        Me.PDN.Controls.Add(Me.TxtSetDND2)
        Me.PDN.Controls.Add(Me.TxtSetDND1)
        Me.PDN.Controls.Add(Me.Label56)
        Me.PDN.Controls.Add(Me.LblDN3)
        Me.PDN.Controls.Add(Me.Label58)
        Me.PDN.Controls.Add(Me.LblDN2)
        Me.PDN.Controls.Add(Me.Label60)
        Me.PDN.Controls.Add(Me.LblDN1)
        Me.PDN.Location = New System.Drawing.Point(6, 59)
        Me.PDN.Name = "PDN"
        Me.PDN.Size = New System.Drawing.Size(215, 142)
        Me.PDN.TabIndex = 68
        '
        'TxtSetDND5
        '
        Me.TxtSetDND5.Location = New System.Drawing.Point(90, 112)
        Me.TxtSetDND5.Name = "TxtSetDND5"
        Me.TxtSetDND5.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND5.TabIndex = 80
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(179, 116)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(35, 12)
        Me.Label81.TabIndex = 81
        Me.Label81.Text = "kvarh"
        '
        'LblDN5
        '
        Me.LblDN5.AutoSize = True
        Me.LblDN5.Location = New System.Drawing.Point(21, 116)
        Me.LblDN5.Name = "LblDN5"
        Me.LblDN5.Size = New System.Drawing.Size(77, 12)
        Me.LblDN5.TabIndex = 79
        Me.LblDN5.Text = "总无功电能："
        '
        'TxtSetDND4
        '
        Me.TxtSetDND4.Location = New System.Drawing.Point(90, 82)
        Me.TxtSetDND4.Name = "TxtSetDND4"
        Me.TxtSetDND4.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND4.TabIndex = 77
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(179, 86)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(23, 12)
        Me.Label79.TabIndex = 78
        Me.Label79.Text = "kWh"
        '
        'LblDN4
        '
        Me.LblDN4.AutoSize = True
        Me.LblDN4.Location = New System.Drawing.Point(21, 86)
        Me.LblDN4.Name = "LblDN4"
        Me.LblDN4.Size = New System.Drawing.Size(77, 12)
        Me.LblDN4.TabIndex = 76
        Me.LblDN4.Text = "总有功电能："
        '
        'TxtSetDND3
        '
        Me.TxtSetDND3.Location = New System.Drawing.Point(90, 55)
        Me.TxtSetDND3.Name = "TxtSetDND3"
        Me.TxtSetDND3.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND3.TabIndex = 74
        '
        'TxtSetDND2
        '
        Me.TxtSetDND2.Location = New System.Drawing.Point(90, 28)
        Me.TxtSetDND2.Name = "TxtSetDND2"
        Me.TxtSetDND2.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND2.TabIndex = 71
        '
        'TxtSetDND1
        '
        Me.TxtSetDND1.Location = New System.Drawing.Point(90, 1)
        Me.TxtSetDND1.Name = "TxtSetDND1"
        Me.TxtSetDND1.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND1.TabIndex = 68
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(179, 59)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(35, 12)
        Me.Label56.TabIndex = 75
        Me.Label56.Text = "kvarh"
        '
        'LblDN3
        '
        Me.LblDN3.AutoSize = True
        Me.LblDN3.Location = New System.Drawing.Point(3, 59)
        Me.LblDN3.Name = "LblDN3"
        Me.LblDN3.Size = New System.Drawing.Size(89, 12)
        Me.LblDN3.TabIndex = 73
        Me.LblDN3.Text = "反向无功电能："
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(179, 32)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(35, 12)
        Me.Label58.TabIndex = 72
        Me.Label58.Text = "kvarh"
        '
        'LblDN2
        '
        Me.LblDN2.AutoSize = True
        Me.LblDN2.Location = New System.Drawing.Point(3, 32)
        Me.LblDN2.Name = "LblDN2"
        Me.LblDN2.Size = New System.Drawing.Size(89, 12)
        Me.LblDN2.TabIndex = 70
        Me.LblDN2.Text = "正向无功电能："
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(179, 5)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(23, 12)
        Me.Label60.TabIndex = 69
        Me.Label60.Text = "kWh"
        '
        'LblDN1
        '
        Me.LblDN1.AutoSize = True
        Me.LblDN1.Location = New System.Drawing.Point(3, 5)
        Me.LblDN1.Name = "LblDN1"
        Me.LblDN1.Size = New System.Drawing.Size(89, 12)
        Me.LblDN1.TabIndex = 67
        Me.LblDN1.Text = "反向有功电能："
        '
        'GclearDN
        '
        Me.GclearDN.Controls.Add(Me.LblClearDN4)
        Me.GclearDN.Controls.Add(Me.LblClearDN3)
        Me.GclearDN.Controls.Add(Me.LblClearDN2)
        Me.GclearDN.Controls.Add(Me.LblClearDN1)
        Me.GclearDN.Controls.Add(Me.LblClearDN0)
        Me.GclearDN.Location = New System.Drawing.Point(225, 31)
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
        Me.BtnReadDND.Location = New System.Drawing.Point(132, 209)
        Me.BtnReadDND.Name = "BtnReadDND"
        Me.BtnReadDND.Size = New System.Drawing.Size(110, 34)
        Me.BtnReadDND.TabIndex = 59
        Me.BtnReadDND.Text = "读取"
        Me.BtnReadDND.UseVisualStyleBackColor = True
        '
        'TxtSetDND0
        '
        Me.TxtSetDND0.Location = New System.Drawing.Point(96, 35)
        Me.TxtSetDND0.Name = "TxtSetDND0"
        Me.TxtSetDND0.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND0.TabIndex = 47
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(185, 39)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(23, 12)
        Me.Label76.TabIndex = 48
        Me.Label76.Text = "kWh"
        '
        'LblDN0
        '
        Me.LblDN0.AutoSize = True
        Me.LblDN0.Location = New System.Drawing.Point(9, 39)
        Me.LblDN0.Name = "LblDN0"
        Me.LblDN0.Size = New System.Drawing.Size(89, 12)
        Me.LblDN0.TabIndex = 46
        Me.LblDN0.Text = "正向有功电能："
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
        'Gpara
        '
        Me.Gpara.Controls.Add(Me.CmbDNJL)
        Me.Gpara.Controls.Add(Me.ChkZX)
        Me.Gpara.Controls.Add(Me.LblDNJL)
        Me.Gpara.Controls.Add(Me.ChkYJ)
        Me.Gpara.Controls.Add(Me.GI)
        Me.Gpara.Controls.Add(Me.BtnSetPara)
        Me.Gpara.Controls.Add(Me.BtnReadPara)
        Me.Gpara.Controls.Add(Me.TxtBGLight)
        Me.Gpara.Controls.Add(Me.LblBG)
        Me.Gpara.Controls.Add(Me.TxtUpdateTime)
        Me.Gpara.Controls.Add(Me.LblSetMC)
        Me.Gpara.Controls.Add(Me.TxtSetIbb)
        Me.Gpara.Controls.Add(Me.LblSetIB)
        Me.Gpara.Controls.Add(Me.TxtSetUbb)
        Me.Gpara.Controls.Add(Me.LblSetUbb)
        Me.Gpara.Controls.Add(Me.CmbSetVerfy)
        Me.Gpara.Controls.Add(Me.LblSetVerfy)
        Me.Gpara.Controls.Add(Me.CmbSetBTL)
        Me.Gpara.Controls.Add(Me.LblSetBTL)
        Me.Gpara.Controls.Add(Me.TxtSetAddr)
        Me.Gpara.Controls.Add(Me.LblSetAddr)
        Me.Gpara.Location = New System.Drawing.Point(3, 3)
        Me.Gpara.Name = "Gpara"
        Me.Gpara.Size = New System.Drawing.Size(430, 410)
        Me.Gpara.TabIndex = 0
        Me.Gpara.TabStop = False
        Me.Gpara.Text = "基本参数配置"
        '
        'CmbDNJL
        '
        Me.CmbDNJL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDNJL.FormattingEnabled = True
        Me.CmbDNJL.Location = New System.Drawing.Point(178, 240)
        Me.CmbDNJL.Name = "CmbDNJL"
        Me.CmbDNJL.Size = New System.Drawing.Size(150, 20)
        Me.CmbDNJL.TabIndex = 21
        '
        'ChkZX
        '
        Me.ChkZX.AutoSize = True
        Me.ChkZX.Location = New System.Drawing.Point(40, 216)
        Me.ChkZX.Name = "ChkZX"
        Me.ChkZX.Size = New System.Drawing.Size(168, 16)
        Me.ChkZX.TabIndex = 19
        Me.ChkZX.Text = "参数不直显，选中为不直显"
        Me.ChkZX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkZX.UseVisualStyleBackColor = True
        '
        'LblDNJL
        '
        Me.LblDNJL.AutoSize = True
        Me.LblDNJL.Location = New System.Drawing.Point(94, 243)
        Me.LblDNJL.Name = "LblDNJL"
        Me.LblDNJL.Size = New System.Drawing.Size(89, 12)
        Me.LblDNJL.TabIndex = 20
        Me.LblDNJL.Text = "电能计量切换："
        '
        'ChkYJ
        '
        Me.ChkYJ.AutoSize = True
        Me.ChkYJ.Location = New System.Drawing.Point(214, 216)
        Me.ChkYJ.Name = "ChkYJ"
        Me.ChkYJ.Size = New System.Drawing.Size(168, 16)
        Me.ChkYJ.TabIndex = 18
        Me.ChkYJ.Text = "油机检测功能(选中为使能)"
        Me.ChkYJ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkYJ.UseVisualStyleBackColor = True
        '
        'GI
        '
        Me.GI.Controls.Add(Me.Panel3)
        Me.GI.Controls.Add(Me.Panel2)
        Me.GI.Controls.Add(Me.Panel4)
        Me.GI.Location = New System.Drawing.Point(18, 266)
        Me.GI.Name = "GI"
        Me.GI.Size = New System.Drawing.Size(412, 78)
        Me.GI.TabIndex = 6
        Me.GI.TabStop = False
        Me.GI.Text = "电流穿心方向设置"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.RC1)
        Me.Panel3.Controls.Add(Me.RC0)
        Me.Panel3.Location = New System.Drawing.Point(278, 18)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(124, 51)
        Me.Panel3.TabIndex = 2
        '
        'RC1
        '
        Me.RC1.AutoSize = True
        Me.RC1.Location = New System.Drawing.Point(4, 28)
        Me.RC1.Name = "RC1"
        Me.RC1.Size = New System.Drawing.Size(113, 16)
        Me.RC1.TabIndex = 1
        Me.RC1.Text = "C相电流反向接入"
        Me.RC1.UseVisualStyleBackColor = True
        '
        'RC0
        '
        Me.RC0.AutoSize = True
        Me.RC0.Checked = True
        Me.RC0.Location = New System.Drawing.Point(4, 2)
        Me.RC0.Name = "RC0"
        Me.RC0.Size = New System.Drawing.Size(113, 16)
        Me.RC0.TabIndex = 0
        Me.RC0.TabStop = True
        Me.RC0.Text = "C相电流正向接入"
        Me.RC0.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.RB1)
        Me.Panel2.Controls.Add(Me.RB0)
        Me.Panel2.Location = New System.Drawing.Point(142, 18)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(124, 51)
        Me.Panel2.TabIndex = 1
        '
        'RB1
        '
        Me.RB1.AutoSize = True
        Me.RB1.Location = New System.Drawing.Point(4, 29)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(113, 16)
        Me.RB1.TabIndex = 1
        Me.RB1.Text = "B相电流反向接入"
        Me.RB1.UseVisualStyleBackColor = True
        '
        'RB0
        '
        Me.RB0.AutoSize = True
        Me.RB0.Checked = True
        Me.RB0.Location = New System.Drawing.Point(3, 7)
        Me.RB0.Name = "RB0"
        Me.RB0.Size = New System.Drawing.Size(113, 16)
        Me.RB0.TabIndex = 0
        Me.RB0.TabStop = True
        Me.RB0.Text = "B相电流正向接入"
        Me.RB0.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.RA1)
        Me.Panel4.Controls.Add(Me.RA0)
        Me.Panel4.Location = New System.Drawing.Point(6, 18)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(124, 51)
        Me.Panel4.TabIndex = 0
        '
        'RA1
        '
        Me.RA1.AutoSize = True
        Me.RA1.Location = New System.Drawing.Point(3, 24)
        Me.RA1.Name = "RA1"
        Me.RA1.Size = New System.Drawing.Size(113, 16)
        Me.RA1.TabIndex = 1
        Me.RA1.Text = "A相电流反向接入"
        Me.RA1.UseVisualStyleBackColor = True
        '
        'RA0
        '
        Me.RA0.AutoSize = True
        Me.RA0.Checked = True
        Me.RA0.Location = New System.Drawing.Point(3, 3)
        Me.RA0.Name = "RA0"
        Me.RA0.Size = New System.Drawing.Size(113, 16)
        Me.RA0.TabIndex = 0
        Me.RA0.TabStop = True
        Me.RA0.Text = "A相电流正向接入"
        Me.RA0.UseVisualStyleBackColor = True
        '
        'BtnSetPara
        '
        Me.BtnSetPara.Location = New System.Drawing.Point(216, 369)
        Me.BtnSetPara.Name = "BtnSetPara"
        Me.BtnSetPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetPara.TabIndex = 17
        Me.BtnSetPara.Text = "设置"
        Me.BtnSetPara.UseVisualStyleBackColor = True
        '
        'BtnReadPara
        '
        Me.BtnReadPara.Location = New System.Drawing.Point(116, 369)
        Me.BtnReadPara.Name = "BtnReadPara"
        Me.BtnReadPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadPara.TabIndex = 16
        Me.BtnReadPara.Text = "读取"
        Me.BtnReadPara.UseVisualStyleBackColor = True
        '
        'TxtBGLight
        '
        Me.TxtBGLight.Location = New System.Drawing.Point(186, 182)
        Me.TxtBGLight.Name = "TxtBGLight"
        Me.TxtBGLight.Size = New System.Drawing.Size(73, 21)
        Me.TxtBGLight.TabIndex = 13
        Me.TxtBGLight.Text = "30"
        '
        'LblBG
        '
        Me.LblBG.AutoSize = True
        Me.LblBG.Location = New System.Drawing.Point(36, 185)
        Me.LblBG.Name = "LblBG"
        Me.LblBG.Size = New System.Drawing.Size(155, 12)
        Me.LblBG.TabIndex = 12
        Me.LblBG.Text = "背光点亮时间(30～100秒)："
        '
        'TxtUpdateTime
        '
        Me.TxtUpdateTime.Location = New System.Drawing.Point(186, 153)
        Me.TxtUpdateTime.Name = "TxtUpdateTime"
        Me.TxtUpdateTime.Size = New System.Drawing.Size(73, 21)
        Me.TxtUpdateTime.TabIndex = 11
        Me.TxtUpdateTime.Text = "1000"
        '
        'LblSetMC
        '
        Me.LblSetMC.AutoSize = True
        Me.LblSetMC.Location = New System.Drawing.Point(6, 156)
        Me.LblSetMC.Name = "LblSetMC"
        Me.LblSetMC.Size = New System.Drawing.Size(185, 12)
        Me.LblSetMC.TabIndex = 10
        Me.LblSetMC.Text = "实时数据更新周期(40～1000ms)："
        '
        'TxtSetIbb
        '
        Me.TxtSetIbb.Location = New System.Drawing.Point(186, 126)
        Me.TxtSetIbb.Name = "TxtSetIbb"
        Me.TxtSetIbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb.TabIndex = 9
        Me.TxtSetIbb.Text = "1"
        '
        'LblSetIB
        '
        Me.LblSetIB.AutoSize = True
        Me.LblSetIB.Location = New System.Drawing.Point(72, 129)
        Me.LblSetIB.Name = "LblSetIB"
        Me.LblSetIB.Size = New System.Drawing.Size(119, 12)
        Me.LblSetIB.TabIndex = 8
        Me.LblSetIB.Text = "电流变比(1～2000)："
        '
        'TxtSetUbb
        '
        Me.TxtSetUbb.Location = New System.Drawing.Point(186, 99)
        Me.TxtSetUbb.Name = "TxtSetUbb"
        Me.TxtSetUbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetUbb.TabIndex = 7
        Me.TxtSetUbb.Text = "1"
        '
        'LblSetUbb
        '
        Me.LblSetUbb.AutoSize = True
        Me.LblSetUbb.Location = New System.Drawing.Point(72, 102)
        Me.LblSetUbb.Name = "LblSetUbb"
        Me.LblSetUbb.Size = New System.Drawing.Size(119, 12)
        Me.LblSetUbb.TabIndex = 6
        Me.LblSetUbb.Text = "电压变比(1～1000)："
        '
        'CmbSetVerfy
        '
        Me.CmbSetVerfy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy.FormattingEnabled = True
        Me.CmbSetVerfy.Location = New System.Drawing.Point(186, 73)
        Me.CmbSetVerfy.Name = "CmbSetVerfy"
        Me.CmbSetVerfy.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetVerfy.TabIndex = 5
        '
        'LblSetVerfy
        '
        Me.LblSetVerfy.AutoSize = True
        Me.LblSetVerfy.Location = New System.Drawing.Point(126, 80)
        Me.LblSetVerfy.Name = "LblSetVerfy"
        Me.LblSetVerfy.Size = New System.Drawing.Size(65, 12)
        Me.LblSetVerfy.TabIndex = 4
        Me.LblSetVerfy.Text = "通讯校验："
        '
        'CmbSetBTL
        '
        Me.CmbSetBTL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL.FormattingEnabled = True
        Me.CmbSetBTL.Location = New System.Drawing.Point(186, 47)
        Me.CmbSetBTL.Name = "CmbSetBTL"
        Me.CmbSetBTL.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetBTL.TabIndex = 3
        '
        'LblSetBTL
        '
        Me.LblSetBTL.AutoSize = True
        Me.LblSetBTL.Location = New System.Drawing.Point(114, 54)
        Me.LblSetBTL.Name = "LblSetBTL"
        Me.LblSetBTL.Size = New System.Drawing.Size(77, 12)
        Me.LblSetBTL.TabIndex = 2
        Me.LblSetBTL.Text = "通讯波特率："
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(186, 20)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 1
        '
        'LblSetAddr
        '
        Me.LblSetAddr.AutoSize = True
        Me.LblSetAddr.Location = New System.Drawing.Point(78, 26)
        Me.LblSetAddr.Name = "LblSetAddr"
        Me.LblSetAddr.Size = New System.Drawing.Size(113, 12)
        Me.LblSetAddr.TabIndex = 0
        Me.LblSetAddr.Text = "设备地址(1～247)："
        '
        'G4610
        '
        Me.G4610.Controls.Add(Me.BtnClearElec)
        Me.G4610.Controls.Add(Me.GMC4610)
        Me.G4610.Controls.Add(Me.GIwarn4610)
        Me.G4610.Location = New System.Drawing.Point(439, 6)
        Me.G4610.Name = "G4610"
        Me.G4610.Size = New System.Drawing.Size(311, 363)
        Me.G4610.TabIndex = 6
        Me.G4610.TabStop = False
        '
        'BtnClearElec
        '
        Me.BtnClearElec.Location = New System.Drawing.Point(86, 300)
        Me.BtnClearElec.Name = "BtnClearElec"
        Me.BtnClearElec.Size = New System.Drawing.Size(166, 34)
        Me.BtnClearElec.TabIndex = 9
        Me.BtnClearElec.Text = "LC数据格式下的电能清零"
        Me.BtnClearElec.UseVisualStyleBackColor = True
        '
        'GMC4610
        '
        Me.GMC4610.Controls.Add(Me.BtnSetMC)
        Me.GMC4610.Controls.Add(Me.BtnReadMC)
        Me.GMC4610.Controls.Add(Me.TxtMcPwd)
        Me.GMC4610.Controls.Add(Me.Label74)
        Me.GMC4610.Controls.Add(Me.CmbMC)
        Me.GMC4610.Controls.Add(Me.Label73)
        Me.GMC4610.Location = New System.Drawing.Point(9, 173)
        Me.GMC4610.Name = "GMC4610"
        Me.GMC4610.Size = New System.Drawing.Size(283, 116)
        Me.GMC4610.TabIndex = 8
        Me.GMC4610.TabStop = False
        '
        'BtnSetMC
        '
        Me.BtnSetMC.Location = New System.Drawing.Point(168, 77)
        Me.BtnSetMC.Name = "BtnSetMC"
        Me.BtnSetMC.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetMC.TabIndex = 62
        Me.BtnSetMC.Text = "设置"
        Me.BtnSetMC.UseVisualStyleBackColor = True
        '
        'BtnReadMC
        '
        Me.BtnReadMC.Location = New System.Drawing.Point(50, 77)
        Me.BtnReadMC.Name = "BtnReadMC"
        Me.BtnReadMC.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadMC.TabIndex = 61
        Me.BtnReadMC.Text = "读取"
        Me.BtnReadMC.UseVisualStyleBackColor = True
        '
        'TxtMcPwd
        '
        Me.TxtMcPwd.Location = New System.Drawing.Point(137, 44)
        Me.TxtMcPwd.Name = "TxtMcPwd"
        Me.TxtMcPwd.Size = New System.Drawing.Size(73, 21)
        Me.TxtMcPwd.TabIndex = 11
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(6, 50)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(137, 12)
        Me.Label74.TabIndex = 10
        Me.Label74.Text = "设置密码(0000～9999)："
        '
        'CmbMC
        '
        Me.CmbMC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMC.FormattingEnabled = True
        Me.CmbMC.Location = New System.Drawing.Point(137, 15)
        Me.CmbMC.Name = "CmbMC"
        Me.CmbMC.Size = New System.Drawing.Size(106, 20)
        Me.CmbMC.TabIndex = 7
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(54, 20)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(89, 12)
        Me.Label73.TabIndex = 6
        Me.Label73.Text = "脉冲输出选择："
        '
        'GIwarn4610
        '
        Me.GIwarn4610.Controls.Add(Me.BtnSetWarn)
        Me.GIwarn4610.Controls.Add(Me.BtnReadWarn)
        Me.GIwarn4610.Controls.Add(Me.Label7)
        Me.GIwarn4610.Controls.Add(Me.Label38)
        Me.GIwarn4610.Controls.Add(Me.TxtWarns45)
        Me.GIwarn4610.Controls.Add(Me.TxtWarns43)
        Me.GIwarn4610.Controls.Add(Me.TxtWarns41)
        Me.GIwarn4610.Controls.Add(Me.TxtWarns44)
        Me.GIwarn4610.Controls.Add(Me.Label65)
        Me.GIwarn4610.Controls.Add(Me.TxtWarns42)
        Me.GIwarn4610.Controls.Add(Me.Label71)
        Me.GIwarn4610.Controls.Add(Me.TxtWarns40)
        Me.GIwarn4610.Controls.Add(Me.Label72)
        Me.GIwarn4610.Location = New System.Drawing.Point(9, 17)
        Me.GIwarn4610.Name = "GIwarn4610"
        Me.GIwarn4610.Size = New System.Drawing.Size(283, 145)
        Me.GIwarn4610.TabIndex = 7
        Me.GIwarn4610.TabStop = False
        Me.GIwarn4610.Text = "电流越限值设置"
        '
        'BtnSetWarn
        '
        Me.BtnSetWarn.Location = New System.Drawing.Point(168, 114)
        Me.BtnSetWarn.Name = "BtnSetWarn"
        Me.BtnSetWarn.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetWarn.TabIndex = 60
        Me.BtnSetWarn.Text = "设置"
        Me.BtnSetWarn.UseVisualStyleBackColor = True
        '
        'BtnReadWarn
        '
        Me.BtnReadWarn.Location = New System.Drawing.Point(50, 114)
        Me.BtnReadWarn.Name = "BtnReadWarn"
        Me.BtnReadWarn.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadWarn.TabIndex = 59
        Me.BtnReadWarn.Text = "读取"
        Me.BtnReadWarn.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(214, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 58
        Me.Label7.Text = "下限"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(123, 13)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(29, 12)
        Me.Label38.TabIndex = 57
        Me.Label38.Text = "上限"
        '
        'TxtWarns45
        '
        Me.TxtWarns45.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarns45.Location = New System.Drawing.Point(185, 87)
        Me.TxtWarns45.Name = "TxtWarns45"
        Me.TxtWarns45.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarns45.TabIndex = 56
        Me.TxtWarns45.Text = "0"
        '
        'TxtWarns43
        '
        Me.TxtWarns43.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarns43.Location = New System.Drawing.Point(185, 62)
        Me.TxtWarns43.Name = "TxtWarns43"
        Me.TxtWarns43.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarns43.TabIndex = 55
        Me.TxtWarns43.Text = "0"
        '
        'TxtWarns41
        '
        Me.TxtWarns41.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarns41.Location = New System.Drawing.Point(185, 35)
        Me.TxtWarns41.Name = "TxtWarns41"
        Me.TxtWarns41.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarns41.TabIndex = 54
        Me.TxtWarns41.Text = "0"
        '
        'TxtWarns44
        '
        Me.TxtWarns44.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns44.Location = New System.Drawing.Point(93, 87)
        Me.TxtWarns44.Name = "TxtWarns44"
        Me.TxtWarns44.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarns44.TabIndex = 53
        Me.TxtWarns44.Text = "1000"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(6, 91)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(77, 12)
        Me.Label65.TabIndex = 52
        Me.Label65.Text = "C相电流(A)："
        '
        'TxtWarns42
        '
        Me.TxtWarns42.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns42.Location = New System.Drawing.Point(93, 62)
        Me.TxtWarns42.Name = "TxtWarns42"
        Me.TxtWarns42.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarns42.TabIndex = 51
        Me.TxtWarns42.Text = "1000"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(6, 66)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(77, 12)
        Me.Label71.TabIndex = 50
        Me.Label71.Text = "B相电流(A)："
        '
        'TxtWarns40
        '
        Me.TxtWarns40.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns40.Location = New System.Drawing.Point(93, 35)
        Me.TxtWarns40.Name = "TxtWarns40"
        Me.TxtWarns40.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarns40.TabIndex = 49
        Me.TxtWarns40.Text = "1000"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(6, 39)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(77, 12)
        Me.Label72.TabIndex = 48
        Me.Label72.Text = "A相电流(A)："
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GBJ)
        Me.TabPage6.Controls.Add(Me.GIwarn)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(824, 419)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "电流越限"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GBJ
        '
        Me.GBJ.Controls.Add(Me.Panel5)
        Me.GBJ.Controls.Add(Me.Label33)
        Me.GBJ.Controls.Add(Me.BtnReadIWarn)
        Me.GBJ.Controls.Add(Me.TableLayoutPanel1)
        Me.GBJ.Controls.Add(Me.Panel6)
        Me.GBJ.Controls.Add(Me.Label26)
        Me.GBJ.Location = New System.Drawing.Point(8, 13)
        Me.GBJ.Name = "GBJ"
        Me.GBJ.Size = New System.Drawing.Size(331, 145)
        Me.GBJ.TabIndex = 8
        Me.GBJ.TabStop = False
        Me.GBJ.Text = "电流越限报警"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Red
        Me.Panel5.Location = New System.Drawing.Point(120, 13)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(20, 20)
        Me.Panel5.TabIndex = 4
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(162, 17)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(113, 12)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "电流越限正常状态："
        '
        'BtnReadIWarn
        '
        Me.BtnReadIWarn.Location = New System.Drawing.Point(134, 115)
        Me.BtnReadIWarn.Name = "BtnReadIWarn"
        Me.BtnReadIWarn.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadIWarn.TabIndex = 7
        Me.BtnReadIWarn.Text = "读取"
        Me.BtnReadIWarn.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetDouble
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.32433!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.67567!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 234.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.P5, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.P4, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.P3, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.P2, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.P1, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label27, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label28, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label29, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label30, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label31, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label32, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.P0, 1, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(13, 39)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.94595!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 54.05405!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(285, 70)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'P5
        '
        Me.P5.Location = New System.Drawing.Point(52, 51)
        Me.P5.Name = "P5"
        Me.P5.Size = New System.Drawing.Size(20, 13)
        Me.P5.TabIndex = 15
        '
        'P4
        '
        Me.P4.Location = New System.Drawing.Point(-18, 51)
        Me.P4.Name = "P4"
        Me.P4.Size = New System.Drawing.Size(20, 13)
        Me.P4.TabIndex = 14
        '
        'P3
        '
        Me.P3.Location = New System.Drawing.Point(-6, 51)
        Me.P3.Name = "P3"
        Me.P3.Size = New System.Drawing.Size(1, 13)
        Me.P3.TabIndex = 13
        '
        'P2
        '
        Me.P2.Location = New System.Drawing.Point(52, 27)
        Me.P2.Name = "P2"
        Me.P2.Size = New System.Drawing.Size(20, 15)
        Me.P2.TabIndex = 12
        '
        'P1
        '
        Me.P1.Location = New System.Drawing.Point(-18, 27)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(20, 15)
        Me.P1.TabIndex = 11
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 3)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(1, 12)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "名称"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(-6, 3)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(1, 12)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "A相电流"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(-18, 3)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(47, 12)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "B相电流"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(52, 3)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(47, 12)
        Me.Label30.TabIndex = 7
        Me.Label30.Text = "C相电流"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(1, 12)
        Me.Label31.TabIndex = 8
        Me.Label31.Text = "上限报警"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 48)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(1, 12)
        Me.Label32.TabIndex = 9
        Me.Label32.Text = "下限报警"
        '
        'P0
        '
        Me.P0.Location = New System.Drawing.Point(-6, 27)
        Me.P0.Name = "P0"
        Me.P0.Size = New System.Drawing.Size(1, 15)
        Me.P0.TabIndex = 10
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel6.Location = New System.Drawing.Point(276, 13)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(20, 20)
        Me.Panel6.TabIndex = 6
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(11, 17)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(113, 12)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "电流越限报警状态："
        '
        'GIwarn
        '
        Me.GIwarn.Controls.Add(Me.Button1)
        Me.GIwarn.Controls.Add(Me.Button2)
        Me.GIwarn.Controls.Add(Me.Label20)
        Me.GIwarn.Controls.Add(Me.Label12)
        Me.GIwarn.Controls.Add(Me.TxtWarnX2)
        Me.GIwarn.Controls.Add(Me.TxtWarnX1)
        Me.GIwarn.Controls.Add(Me.TxtWarnX0)
        Me.GIwarn.Controls.Add(Me.TxtWarn2)
        Me.GIwarn.Controls.Add(Me.Label10)
        Me.GIwarn.Controls.Add(Me.TxtWarn1)
        Me.GIwarn.Controls.Add(Me.Label9)
        Me.GIwarn.Controls.Add(Me.TxtWarn0)
        Me.GIwarn.Controls.Add(Me.Label8)
        Me.GIwarn.Location = New System.Drawing.Point(357, 13)
        Me.GIwarn.Name = "GIwarn"
        Me.GIwarn.Size = New System.Drawing.Size(283, 145)
        Me.GIwarn.TabIndex = 0
        Me.GIwarn.TabStop = False
        Me.GIwarn.Text = "电流越限值设置"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(168, 114)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 60
        Me.Button1.Text = "设置"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(50, 114)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 59
        Me.Button2.Text = "读取"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(214, 13)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 12)
        Me.Label20.TabIndex = 58
        Me.Label20.Text = "下限"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(123, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "上限"
        '
        'TxtWarnX2
        '
        Me.TxtWarnX2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX2.Location = New System.Drawing.Point(185, 87)
        Me.TxtWarnX2.Name = "TxtWarnX2"
        Me.TxtWarnX2.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarnX2.TabIndex = 56
        '
        'TxtWarnX1
        '
        Me.TxtWarnX1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX1.Location = New System.Drawing.Point(185, 62)
        Me.TxtWarnX1.Name = "TxtWarnX1"
        Me.TxtWarnX1.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarnX1.TabIndex = 55
        '
        'TxtWarnX0
        '
        Me.TxtWarnX0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX0.Location = New System.Drawing.Point(185, 35)
        Me.TxtWarnX0.Name = "TxtWarnX0"
        Me.TxtWarnX0.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarnX0.TabIndex = 54
        '
        'TxtWarn2
        '
        Me.TxtWarn2.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn2.Location = New System.Drawing.Point(93, 87)
        Me.TxtWarn2.Name = "TxtWarn2"
        Me.TxtWarn2.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarn2.TabIndex = 53
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 12)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "C相电流(A)："
        '
        'TxtWarn1
        '
        Me.TxtWarn1.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn1.Location = New System.Drawing.Point(93, 62)
        Me.TxtWarn1.Name = "TxtWarn1"
        Me.TxtWarn1.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarn1.TabIndex = 51
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 12)
        Me.Label9.TabIndex = 50
        Me.Label9.Text = "B相电流(A)："
        '
        'TxtWarn0
        '
        Me.TxtWarn0.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn0.Location = New System.Drawing.Point(93, 35)
        Me.TxtWarn0.Name = "TxtWarn0"
        Me.TxtWarn0.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarn0.TabIndex = 49
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 12)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "A相电流(A)："
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GKG)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(824, 419)
        Me.TabPage7.TabIndex = 2
        Me.TabPage7.Text = "开关量测试"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GKG
        '
        Me.GKG.Controls.Add(Me.Button3)
        Me.GKG.Controls.Add(Me.GKGOut)
        Me.GKG.Controls.Add(Me.GKGIN)
        Me.GKG.Location = New System.Drawing.Point(33, 13)
        Me.GKG.Name = "GKG"
        Me.GKG.Size = New System.Drawing.Size(632, 210)
        Me.GKG.TabIndex = 2
        Me.GKG.TabStop = False
        Me.GKG.Text = "开关测试"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(426, 143)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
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
        Me.GKGOut.Controls.Add(Me.POutOn0)
        Me.GKGOut.Controls.Add(Me.POutOff1)
        Me.GKGOut.Controls.Add(Me.POutOff0)
        Me.GKGOut.Location = New System.Drawing.Point(6, 109)
        Me.GKGOut.Name = "GKGOut"
        Me.GKGOut.Size = New System.Drawing.Size(348, 90)
        Me.GKGOut.TabIndex = 1
        Me.GKGOut.TabStop = False
        Me.GKGOut.Text = "继电器输出状态"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(44, 64)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(209, 12)
        Me.Label34.TabIndex = 67
        Me.Label34.Text = "注意：点击开关量图片可改变开关状态"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(170, 34)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 12)
        Me.Label25.TabIndex = 60
        Me.Label25.Text = "DO1:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(15, 38)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 12)
        Me.Label24.TabIndex = 58
        Me.Label24.Text = "DO0:"
        '
        'POutOn1
        '
        Me.POutOn1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.POutOn1.Image = CType(resources.GetObject("POutOn1.Image"), System.Drawing.Image)
        Me.POutOn1.Location = New System.Drawing.Point(205, 27)
        Me.POutOn1.Name = "POutOn1"
        Me.POutOn1.Size = New System.Drawing.Size(55, 23)
        Me.POutOn1.TabIndex = 66
        Me.POutOn1.TabStop = False
        Me.POutOn1.Visible = False
        '
        'POutOn0
        '
        Me.POutOn0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.POutOn0.Image = CType(resources.GetObject("POutOn0.Image"), System.Drawing.Image)
        Me.POutOn0.Location = New System.Drawing.Point(50, 27)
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
        Me.POutOff1.Location = New System.Drawing.Point(205, 27)
        Me.POutOff1.Name = "POutOff1"
        Me.POutOff1.Size = New System.Drawing.Size(55, 23)
        Me.POutOff1.TabIndex = 61
        Me.POutOff1.TabStop = False
        Me.POutOff1.Visible = False
        '
        'POutOff0
        '
        Me.POutOff0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.POutOff0.Image = CType(resources.GetObject("POutOff0.Image"), System.Drawing.Image)
        Me.POutOff0.Location = New System.Drawing.Point(50, 27)
        Me.POutOff0.Name = "POutOff0"
        Me.POutOff0.Size = New System.Drawing.Size(55, 23)
        Me.POutOff0.TabIndex = 59
        Me.POutOff0.TabStop = False
        Me.POutOff0.Visible = False
        '
        'GKGIN
        '
        Me.GKGIN.Controls.Add(Me.Label23)
        Me.GKGIN.Controls.Add(Me.Label22)
        Me.GKGIN.Controls.Add(Me.Label21)
        Me.GKGIN.Controls.Add(Me.Label102)
        Me.GKGIN.Controls.Add(Me.PINOff3)
        Me.GKGIN.Controls.Add(Me.PINOff2)
        Me.GKGIN.Controls.Add(Me.PINOff1)
        Me.GKGIN.Controls.Add(Me.PINOn0)
        Me.GKGIN.Controls.Add(Me.PINOn3)
        Me.GKGIN.Controls.Add(Me.PINOn2)
        Me.GKGIN.Controls.Add(Me.PINOn1)
        Me.GKGIN.Controls.Add(Me.PINOff0)
        Me.GKGIN.Location = New System.Drawing.Point(8, 20)
        Me.GKGIN.Name = "GKGIN"
        Me.GKGIN.Size = New System.Drawing.Size(607, 83)
        Me.GKGIN.TabIndex = 0
        Me.GKGIN.TabStop = False
        Me.GKGIN.Text = "开关量输入状态"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(464, 37)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 12)
        Me.Label23.TabIndex = 62
        Me.Label23.Text = "DI3:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(317, 37)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 60
        Me.Label22.Text = "DI2:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(168, 37)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 12)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "DI1:"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(13, 37)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(29, 12)
        Me.Label102.TabIndex = 56
        Me.Label102.Text = "DI0:"
        '
        'PINOff3
        '
        Me.PINOff3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOff3.Image = CType(resources.GetObject("PINOff3.Image"), System.Drawing.Image)
        Me.PINOff3.Location = New System.Drawing.Point(499, 37)
        Me.PINOff3.Name = "PINOff3"
        Me.PINOff3.Size = New System.Drawing.Size(55, 23)
        Me.PINOff3.TabIndex = 63
        Me.PINOff3.TabStop = False
        Me.PINOff3.Visible = False
        '
        'PINOff2
        '
        Me.PINOff2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOff2.Image = CType(resources.GetObject("PINOff2.Image"), System.Drawing.Image)
        Me.PINOff2.Location = New System.Drawing.Point(352, 37)
        Me.PINOff2.Name = "PINOff2"
        Me.PINOff2.Size = New System.Drawing.Size(55, 23)
        Me.PINOff2.TabIndex = 61
        Me.PINOff2.TabStop = False
        Me.PINOff2.Visible = False
        '
        'PINOff1
        '
        Me.PINOff1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOff1.Image = CType(resources.GetObject("PINOff1.Image"), System.Drawing.Image)
        Me.PINOff1.Location = New System.Drawing.Point(203, 37)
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
        Me.PINOn0.Location = New System.Drawing.Point(48, 37)
        Me.PINOn0.Name = "PINOn0"
        Me.PINOn0.Size = New System.Drawing.Size(55, 23)
        Me.PINOn0.TabIndex = 64
        Me.PINOn0.TabStop = False
        Me.PINOn0.Visible = False
        '
        'PINOn3
        '
        Me.PINOn3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOn3.Image = CType(resources.GetObject("PINOn3.Image"), System.Drawing.Image)
        Me.PINOn3.Location = New System.Drawing.Point(499, 37)
        Me.PINOn3.Name = "PINOn3"
        Me.PINOn3.Size = New System.Drawing.Size(55, 23)
        Me.PINOn3.TabIndex = 67
        Me.PINOn3.TabStop = False
        Me.PINOn3.Visible = False
        '
        'PINOn2
        '
        Me.PINOn2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOn2.Image = CType(resources.GetObject("PINOn2.Image"), System.Drawing.Image)
        Me.PINOn2.Location = New System.Drawing.Point(352, 37)
        Me.PINOn2.Name = "PINOn2"
        Me.PINOn2.Size = New System.Drawing.Size(55, 23)
        Me.PINOn2.TabIndex = 66
        Me.PINOn2.TabStop = False
        Me.PINOn2.Visible = False
        '
        'PINOn1
        '
        Me.PINOn1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOn1.Image = CType(resources.GetObject("PINOn1.Image"), System.Drawing.Image)
        Me.PINOn1.Location = New System.Drawing.Point(203, 37)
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
        Me.PINOff0.Location = New System.Drawing.Point(48, 37)
        Me.PINOff0.Name = "PINOff0"
        Me.PINOff0.Size = New System.Drawing.Size(55, 23)
        Me.PINOff0.TabIndex = 57
        Me.PINOff0.TabStop = False
        Me.PINOff0.Visible = False
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.GroupBox6)
        Me.TabPage8.Controls.Add(Me.GroupBox5)
        Me.TabPage8.Controls.Add(Me.GJDQ)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(824, 419)
        Me.TabPage8.TabIndex = 3
        Me.TabPage8.Text = "电流越限和越限控制"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Panel14)
        Me.GroupBox6.Controls.Add(Me.Panel7)
        Me.GroupBox6.Controls.Add(Me.Label53)
        Me.GroupBox6.Controls.Add(Me.Button4)
        Me.GroupBox6.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox6.Controls.Add(Me.Label63)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(793, 145)
        Me.GroupBox6.TabIndex = 9
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "电流越限报警"
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.Green
        Me.Panel14.Location = New System.Drawing.Point(82, 35)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(20, 20)
        Me.Panel14.TabIndex = 6
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Red
        Me.Panel7.Location = New System.Drawing.Point(82, 13)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(20, 20)
        Me.Panel7.TabIndex = 4
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(11, 39)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(65, 12)
        Me.Label53.TabIndex = 5
        Me.Label53.Text = "正常状态："
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(27, 76)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "读取"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetDouble
        Me.TableLayoutPanel2.ColumnCount = 8
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 56.28415!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 43.71585!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 151.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.P572, 4, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.P549, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.P526, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.P53, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.L3, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.P575, 7, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.P529, 7, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.P528, 6, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.P527, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.P525, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.P524, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label67, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label66, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label54, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.L0, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label61, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label62, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.P50, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.L1, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.L2, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.L4, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.L5, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.L6, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.P51, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.P52, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.P54, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.P55, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.P56, 7, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.P523, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.P546, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.P547, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.P548, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.P550, 5, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.P551, 6, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.P552, 7, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.P569, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.P570, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.P571, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.P573, 5, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.P574, 6, 4)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(125, 13)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 37.2093!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 62.7907!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(645, 126)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'P572
        '
        Me.P572.Location = New System.Drawing.Point(260, 104)
        Me.P572.Name = "P572"
        Me.P572.Size = New System.Drawing.Size(20, 16)
        Me.P572.TabIndex = 53
        '
        'P549
        '
        Me.P549.Location = New System.Drawing.Point(260, 77)
        Me.P549.Name = "P549"
        Me.P549.Size = New System.Drawing.Size(20, 18)
        Me.P549.TabIndex = 52
        '
        'P526
        '
        Me.P526.Location = New System.Drawing.Point(260, 49)
        Me.P526.Name = "P526"
        Me.P526.Size = New System.Drawing.Size(20, 19)
        Me.P526.TabIndex = 51
        '
        'P53
        '
        Me.P53.Location = New System.Drawing.Point(260, 23)
        Me.P53.Name = "P53"
        Me.P53.Size = New System.Drawing.Size(20, 17)
        Me.P53.TabIndex = 50
        '
        'L3
        '
        Me.L3.AutoSize = True
        Me.L3.Location = New System.Drawing.Point(260, 3)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(47, 12)
        Me.L3.TabIndex = 49
        Me.L3.Text = "C相电压"
        '
        'P575
        '
        Me.P575.Location = New System.Drawing.Point(493, 104)
        Me.P575.Name = "P575"
        Me.P575.Size = New System.Drawing.Size(20, 16)
        Me.P575.TabIndex = 48
        '
        'P529
        '
        Me.P529.Location = New System.Drawing.Point(493, 49)
        Me.P529.Name = "P529"
        Me.P529.Size = New System.Drawing.Size(20, 19)
        Me.P529.TabIndex = 34
        '
        'P528
        '
        Me.P528.Location = New System.Drawing.Point(418, 49)
        Me.P528.Name = "P528"
        Me.P528.Size = New System.Drawing.Size(20, 19)
        Me.P528.TabIndex = 33
        '
        'P527
        '
        Me.P527.Location = New System.Drawing.Point(343, 49)
        Me.P527.Name = "P527"
        Me.P527.Size = New System.Drawing.Size(20, 19)
        Me.P527.TabIndex = 32
        '
        'P525
        '
        Me.P525.Location = New System.Drawing.Point(180, 49)
        Me.P525.Name = "P525"
        Me.P525.Size = New System.Drawing.Size(20, 19)
        Me.P525.TabIndex = 30
        '
        'P524
        '
        Me.P524.Location = New System.Drawing.Point(113, 49)
        Me.P524.Name = "P524"
        Me.P524.Size = New System.Drawing.Size(20, 19)
        Me.P524.TabIndex = 11
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(6, 101)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(41, 22)
        Me.Label67.TabIndex = 19
        Me.Label67.Text = "开关量D01"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(6, 74)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(41, 24)
        Me.Label66.TabIndex = 18
        Me.Label66.Text = "开关量D0O"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 3)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(29, 12)
        Me.Label54.TabIndex = 4
        Me.Label54.Text = "名称"
        '
        'L0
        '
        Me.L0.AutoSize = True
        Me.L0.Location = New System.Drawing.Point(66, 3)
        Me.L0.Name = "L0"
        Me.L0.Size = New System.Drawing.Size(29, 14)
        Me.L0.TabIndex = 5
        Me.L0.Text = "有功功率"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(6, 20)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(41, 23)
        Me.Label61.TabIndex = 8
        Me.Label61.Text = "上限报警"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(6, 46)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(41, 24)
        Me.Label62.TabIndex = 9
        Me.Label62.Text = "下限报警"
        '
        'P50
        '
        Me.P50.Location = New System.Drawing.Point(66, 23)
        Me.P50.Name = "P50"
        Me.P50.Size = New System.Drawing.Size(20, 17)
        Me.P50.TabIndex = 10
        '
        'L1
        '
        Me.L1.AutoSize = True
        Me.L1.Location = New System.Drawing.Point(113, 3)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(47, 12)
        Me.L1.TabIndex = 7
        Me.L1.Text = "A相电压"
        '
        'L2
        '
        Me.L2.AutoSize = True
        Me.L2.Location = New System.Drawing.Point(180, 3)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(47, 12)
        Me.L2.TabIndex = 16
        Me.L2.Text = "B相电压"
        '
        'L4
        '
        Me.L4.AutoSize = True
        Me.L4.Location = New System.Drawing.Point(343, 3)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(47, 12)
        Me.L4.TabIndex = 20
        Me.L4.Text = "A相电流"
        '
        'L5
        '
        Me.L5.AutoSize = True
        Me.L5.Location = New System.Drawing.Point(418, 3)
        Me.L5.Name = "L5"
        Me.L5.Size = New System.Drawing.Size(47, 12)
        Me.L5.TabIndex = 21
        Me.L5.Text = "B相电流"
        '
        'L6
        '
        Me.L6.AutoSize = True
        Me.L6.Location = New System.Drawing.Point(493, 3)
        Me.L6.Name = "L6"
        Me.L6.Size = New System.Drawing.Size(47, 12)
        Me.L6.TabIndex = 22
        Me.L6.Text = "C相电流"
        '
        'P51
        '
        Me.P51.Location = New System.Drawing.Point(113, 23)
        Me.P51.Name = "P51"
        Me.P51.Size = New System.Drawing.Size(20, 17)
        Me.P51.TabIndex = 23
        '
        'P52
        '
        Me.P52.Location = New System.Drawing.Point(180, 23)
        Me.P52.Name = "P52"
        Me.P52.Size = New System.Drawing.Size(20, 17)
        Me.P52.TabIndex = 24
        '
        'P54
        '
        Me.P54.Location = New System.Drawing.Point(343, 23)
        Me.P54.Name = "P54"
        Me.P54.Size = New System.Drawing.Size(20, 17)
        Me.P54.TabIndex = 26
        '
        'P55
        '
        Me.P55.Location = New System.Drawing.Point(418, 23)
        Me.P55.Name = "P55"
        Me.P55.Size = New System.Drawing.Size(20, 17)
        Me.P55.TabIndex = 27
        '
        'P56
        '
        Me.P56.Location = New System.Drawing.Point(493, 23)
        Me.P56.Name = "P56"
        Me.P56.Size = New System.Drawing.Size(20, 17)
        Me.P56.TabIndex = 28
        '
        'P523
        '
        Me.P523.Location = New System.Drawing.Point(66, 49)
        Me.P523.Name = "P523"
        Me.P523.Size = New System.Drawing.Size(20, 19)
        Me.P523.TabIndex = 29
        '
        'P546
        '
        Me.P546.Location = New System.Drawing.Point(66, 77)
        Me.P546.Name = "P546"
        Me.P546.Size = New System.Drawing.Size(20, 17)
        Me.P546.TabIndex = 35
        '
        'P547
        '
        Me.P547.Location = New System.Drawing.Point(113, 77)
        Me.P547.Name = "P547"
        Me.P547.Size = New System.Drawing.Size(20, 17)
        Me.P547.TabIndex = 36
        '
        'P548
        '
        Me.P548.Location = New System.Drawing.Point(180, 77)
        Me.P548.Name = "P548"
        Me.P548.Size = New System.Drawing.Size(20, 17)
        Me.P548.TabIndex = 37
        '
        'P550
        '
        Me.P550.Location = New System.Drawing.Point(343, 77)
        Me.P550.Name = "P550"
        Me.P550.Size = New System.Drawing.Size(20, 17)
        Me.P550.TabIndex = 39
        '
        'P551
        '
        Me.P551.Location = New System.Drawing.Point(418, 77)
        Me.P551.Name = "P551"
        Me.P551.Size = New System.Drawing.Size(20, 17)
        Me.P551.TabIndex = 40
        '
        'P552
        '
        Me.P552.Location = New System.Drawing.Point(493, 77)
        Me.P552.Name = "P552"
        Me.P552.Size = New System.Drawing.Size(20, 17)
        Me.P552.TabIndex = 41
        '
        'P569
        '
        Me.P569.Location = New System.Drawing.Point(66, 104)
        Me.P569.Name = "P569"
        Me.P569.Size = New System.Drawing.Size(20, 16)
        Me.P569.TabIndex = 42
        '
        'P570
        '
        Me.P570.Location = New System.Drawing.Point(113, 104)
        Me.P570.Name = "P570"
        Me.P570.Size = New System.Drawing.Size(20, 16)
        Me.P570.TabIndex = 43
        '
        'P571
        '
        Me.P571.Location = New System.Drawing.Point(180, 104)
        Me.P571.Name = "P571"
        Me.P571.Size = New System.Drawing.Size(20, 16)
        Me.P571.TabIndex = 44
        '
        'P573
        '
        Me.P573.Location = New System.Drawing.Point(343, 104)
        Me.P573.Name = "P573"
        Me.P573.Size = New System.Drawing.Size(20, 16)
        Me.P573.TabIndex = 46
        '
        'P574
        '
        Me.P574.Location = New System.Drawing.Point(418, 104)
        Me.P574.Name = "P574"
        Me.P574.Size = New System.Drawing.Size(20, 16)
        Me.P574.TabIndex = 47
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(11, 17)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(65, 12)
        Me.Label63.TabIndex = 3
        Me.Label63.Text = "报警状态："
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
        Me.GroupBox5.Location = New System.Drawing.Point(3, 272)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(793, 145)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "继电器报警上下限"
        '
        'TxtWarnx56
        '
        Me.TxtWarnx56.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx56.Location = New System.Drawing.Point(495, 114)
        Me.TxtWarnx56.Name = "TxtWarnx56"
        Me.TxtWarnx56.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarnx56.TabIndex = 74
        '
        'TxtWarns56
        '
        Me.TxtWarns56.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns56.Location = New System.Drawing.Point(403, 114)
        Me.TxtWarns56.Name = "TxtWarns56"
        Me.TxtWarns56.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarns56.TabIndex = 73
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(316, 118)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(83, 12)
        Me.Label49.TabIndex = 72
        Me.Label49.Text = "有功功率(W)："
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(524, 13)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(29, 12)
        Me.Label44.TabIndex = 71
        Me.Label44.Text = "下限"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(433, 13)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 12)
        Me.Label45.TabIndex = 70
        Me.Label45.Text = "上限"
        '
        'TxtWarnx55
        '
        Me.TxtWarnx55.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx55.Location = New System.Drawing.Point(495, 87)
        Me.TxtWarnx55.Name = "TxtWarnx55"
        Me.TxtWarnx55.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarnx55.TabIndex = 69
        '
        'TxtWarnx54
        '
        Me.TxtWarnx54.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx54.Location = New System.Drawing.Point(495, 62)
        Me.TxtWarnx54.Name = "TxtWarnx54"
        Me.TxtWarnx54.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarnx54.TabIndex = 68
        '
        'TxtWarnx53
        '
        Me.TxtWarnx53.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx53.Location = New System.Drawing.Point(495, 35)
        Me.TxtWarnx53.Name = "TxtWarnx53"
        Me.TxtWarnx53.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarnx53.TabIndex = 67
        '
        'TxtWarns55
        '
        Me.TxtWarns55.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns55.Location = New System.Drawing.Point(403, 87)
        Me.TxtWarns55.Name = "TxtWarns55"
        Me.TxtWarns55.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarns55.TabIndex = 66
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(316, 91)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(77, 12)
        Me.Label46.TabIndex = 65
        Me.Label46.Text = "C相电流(A)："
        '
        'TxtWarns54
        '
        Me.TxtWarns54.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns54.Location = New System.Drawing.Point(403, 62)
        Me.TxtWarns54.Name = "TxtWarns54"
        Me.TxtWarns54.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarns54.TabIndex = 64
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(316, 66)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(77, 12)
        Me.Label47.TabIndex = 63
        Me.Label47.Text = "B相电流(A)："
        '
        'TxtWarns53
        '
        Me.TxtWarns53.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns53.Location = New System.Drawing.Point(403, 35)
        Me.TxtWarns53.Name = "TxtWarns53"
        Me.TxtWarns53.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarns53.TabIndex = 62
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(316, 39)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(77, 12)
        Me.Label48.TabIndex = 61
        Me.Label48.Text = "A相电流(A)："
        '
        'BtnSetSX
        '
        Me.BtnSetSX.Location = New System.Drawing.Point(617, 80)
        Me.BtnSetSX.Name = "BtnSetSX"
        Me.BtnSetSX.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetSX.TabIndex = 60
        Me.BtnSetSX.Text = "设置"
        Me.BtnSetSX.UseVisualStyleBackColor = True
        '
        'BtnReadSX
        '
        Me.BtnReadSX.Location = New System.Drawing.Point(617, 39)
        Me.BtnReadSX.Name = "BtnReadSX"
        Me.BtnReadSX.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadSX.TabIndex = 59
        Me.BtnReadSX.Text = "读取"
        Me.BtnReadSX.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(214, 13)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(29, 12)
        Me.Label39.TabIndex = 58
        Me.Label39.Text = "下限"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(123, 13)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(29, 12)
        Me.Label40.TabIndex = 57
        Me.Label40.Text = "上限"
        '
        'TxtWarnx52
        '
        Me.TxtWarnx52.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx52.Location = New System.Drawing.Point(185, 87)
        Me.TxtWarnx52.Name = "TxtWarnx52"
        Me.TxtWarnx52.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarnx52.TabIndex = 56
        '
        'TxtWarnx51
        '
        Me.TxtWarnx51.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx51.Location = New System.Drawing.Point(185, 62)
        Me.TxtWarnx51.Name = "TxtWarnx51"
        Me.TxtWarnx51.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarnx51.TabIndex = 55
        '
        'TxtWarnx50
        '
        Me.TxtWarnx50.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx50.Location = New System.Drawing.Point(185, 35)
        Me.TxtWarnx50.Name = "TxtWarnx50"
        Me.TxtWarnx50.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarnx50.TabIndex = 54
        '
        'TxtWarns52
        '
        Me.TxtWarns52.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns52.Location = New System.Drawing.Point(93, 87)
        Me.TxtWarns52.Name = "TxtWarns52"
        Me.TxtWarns52.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarns52.TabIndex = 53
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 91)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(77, 12)
        Me.Label41.TabIndex = 52
        Me.Label41.Text = "C相电压(V)："
        '
        'TxtWarns51
        '
        Me.TxtWarns51.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns51.Location = New System.Drawing.Point(93, 62)
        Me.TxtWarns51.Name = "TxtWarns51"
        Me.TxtWarns51.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarns51.TabIndex = 51
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 66)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(77, 12)
        Me.Label42.TabIndex = 50
        Me.Label42.Text = "B相电压(V)："
        '
        'TxtWarns50
        '
        Me.TxtWarns50.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarns50.Location = New System.Drawing.Point(93, 35)
        Me.TxtWarns50.Name = "TxtWarns50"
        Me.TxtWarns50.Size = New System.Drawing.Size(86, 21)
        Me.TxtWarns50.TabIndex = 49
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 39)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(77, 12)
        Me.Label43.TabIndex = 48
        Me.Label43.Text = "A相电压(V)："
        '
        'GJDQ
        '
        Me.GJDQ.Controls.Add(Me.BtnSetJDQ)
        Me.GJDQ.Controls.Add(Me.BtnReadJDQ)
        Me.GJDQ.Controls.Add(Me.TxtMC)
        Me.GJDQ.Controls.Add(Me.LblMC)
        Me.GJDQ.Controls.Add(Me.ChkYX)
        Me.GJDQ.Controls.Add(Me.ChkDP)
        Me.GJDQ.Controls.Add(Me.GroupBox2)
        Me.GJDQ.Controls.Add(Me.TxtFWYS)
        Me.GJDQ.Controls.Add(Me.LblFWYS)
        Me.GJDQ.Controls.Add(Me.TxtCFYS)
        Me.GJDQ.Controls.Add(Me.Label37)
        Me.GJDQ.Controls.Add(Me.CmbJDQ)
        Me.GJDQ.Controls.Add(Me.Label36)
        Me.GJDQ.Location = New System.Drawing.Point(3, 154)
        Me.GJDQ.Name = "GJDQ"
        Me.GJDQ.Size = New System.Drawing.Size(793, 112)
        Me.GJDQ.TabIndex = 0
        Me.GJDQ.TabStop = False
        Me.GJDQ.Text = "继电器输出控制及延时值"
        '
        'BtnSetJDQ
        '
        Me.BtnSetJDQ.Location = New System.Drawing.Point(725, 69)
        Me.BtnSetJDQ.Name = "BtnSetJDQ"
        Me.BtnSetJDQ.Size = New System.Drawing.Size(62, 23)
        Me.BtnSetJDQ.TabIndex = 62
        Me.BtnSetJDQ.Text = "设置"
        Me.BtnSetJDQ.UseVisualStyleBackColor = True
        '
        'BtnReadJDQ
        '
        Me.BtnReadJDQ.Location = New System.Drawing.Point(725, 28)
        Me.BtnReadJDQ.Name = "BtnReadJDQ"
        Me.BtnReadJDQ.Size = New System.Drawing.Size(62, 23)
        Me.BtnReadJDQ.TabIndex = 61
        Me.BtnReadJDQ.Text = "读取"
        Me.BtnReadJDQ.UseVisualStyleBackColor = True
        '
        'TxtMC
        '
        Me.TxtMC.Enabled = False
        Me.TxtMC.Location = New System.Drawing.Point(649, 57)
        Me.TxtMC.Name = "TxtMC"
        Me.TxtMC.Size = New System.Drawing.Size(43, 21)
        Me.TxtMC.TabIndex = 10
        '
        'LblMC
        '
        Me.LblMC.AutoSize = True
        Me.LblMC.Enabled = False
        Me.LblMC.Location = New System.Drawing.Point(526, 60)
        Me.LblMC.Name = "LblMC"
        Me.LblMC.Size = New System.Drawing.Size(131, 12)
        Me.LblMC.TabIndex = 9
        Me.LblMC.Text = "脉冲宽度(0.2～25)秒："
        '
        'ChkYX
        '
        Me.ChkYX.AutoSize = True
        Me.ChkYX.Location = New System.Drawing.Point(216, 79)
        Me.ChkYX.Name = "ChkYX"
        Me.ChkYX.Size = New System.Drawing.Size(348, 16)
        Me.ChkYX.TabIndex = 8
        Me.ChkYX.Text = "越限控制禁止，选中为越限控制禁止，不选中为越限控制使能"
        Me.ChkYX.UseVisualStyleBackColor = True
        '
        'ChkDP
        '
        Me.ChkDP.AutoSize = True
        Me.ChkDP.Location = New System.Drawing.Point(216, 57)
        Me.ChkDP.Name = "ChkDP"
        Me.ChkDP.Size = New System.Drawing.Size(276, 16)
        Me.ChkDP.TabIndex = 7
        Me.ChkDP.Text = "脉冲方式，选中为脉冲方式，不选中为电平方式"
        Me.ChkDP.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ChkData6)
        Me.GroupBox2.Controls.Add(Me.ChkData5)
        Me.GroupBox2.Controls.Add(Me.ChkData4)
        Me.GroupBox2.Controls.Add(Me.ChkData3)
        Me.GroupBox2.Controls.Add(Me.ChkData2)
        Me.GroupBox2.Controls.Add(Me.ChkData1)
        Me.GroupBox2.Controls.Add(Me.ChkData0)
        Me.GroupBox2.Location = New System.Drawing.Point(216, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(423, 43)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "是否允许相关电量触发开关量动作(选中为允许，不选中为禁止)"
        '
        'ChkData6
        '
        Me.ChkData6.AutoSize = True
        Me.ChkData6.Location = New System.Drawing.Point(379, 20)
        Me.ChkData6.Name = "ChkData6"
        Me.ChkData6.Size = New System.Drawing.Size(36, 16)
        Me.ChkData6.TabIndex = 6
        Me.ChkData6.Text = "Ic"
        Me.ChkData6.UseVisualStyleBackColor = True
        '
        'ChkData5
        '
        Me.ChkData5.AutoSize = True
        Me.ChkData5.Location = New System.Drawing.Point(316, 20)
        Me.ChkData5.Name = "ChkData5"
        Me.ChkData5.Size = New System.Drawing.Size(36, 16)
        Me.ChkData5.TabIndex = 5
        Me.ChkData5.Text = "Ib"
        Me.ChkData5.UseVisualStyleBackColor = True
        '
        'ChkData4
        '
        Me.ChkData4.AutoSize = True
        Me.ChkData4.Location = New System.Drawing.Point(253, 20)
        Me.ChkData4.Name = "ChkData4"
        Me.ChkData4.Size = New System.Drawing.Size(36, 16)
        Me.ChkData4.TabIndex = 4
        Me.ChkData4.Text = "Ia"
        Me.ChkData4.UseVisualStyleBackColor = True
        '
        'ChkData3
        '
        Me.ChkData3.AutoSize = True
        Me.ChkData3.Location = New System.Drawing.Point(190, 20)
        Me.ChkData3.Name = "ChkData3"
        Me.ChkData3.Size = New System.Drawing.Size(36, 16)
        Me.ChkData3.TabIndex = 3
        Me.ChkData3.Text = "Uc"
        Me.ChkData3.UseVisualStyleBackColor = True
        '
        'ChkData2
        '
        Me.ChkData2.AutoSize = True
        Me.ChkData2.Location = New System.Drawing.Point(127, 20)
        Me.ChkData2.Name = "ChkData2"
        Me.ChkData2.Size = New System.Drawing.Size(36, 16)
        Me.ChkData2.TabIndex = 2
        Me.ChkData2.Text = "Ub"
        Me.ChkData2.UseVisualStyleBackColor = True
        '
        'ChkData1
        '
        Me.ChkData1.AutoSize = True
        Me.ChkData1.Location = New System.Drawing.Point(64, 20)
        Me.ChkData1.Name = "ChkData1"
        Me.ChkData1.Size = New System.Drawing.Size(36, 16)
        Me.ChkData1.TabIndex = 1
        Me.ChkData1.Text = "Ua"
        Me.ChkData1.UseVisualStyleBackColor = True
        '
        'ChkData0
        '
        Me.ChkData0.AutoSize = True
        Me.ChkData0.Location = New System.Drawing.Point(7, 20)
        Me.ChkData0.Name = "ChkData0"
        Me.ChkData0.Size = New System.Drawing.Size(30, 16)
        Me.ChkData0.TabIndex = 0
        Me.ChkData0.Text = "P"
        Me.ChkData0.UseVisualStyleBackColor = True
        '
        'TxtFWYS
        '
        Me.TxtFWYS.Location = New System.Drawing.Point(137, 74)
        Me.TxtFWYS.Name = "TxtFWYS"
        Me.TxtFWYS.Size = New System.Drawing.Size(63, 21)
        Me.TxtFWYS.TabIndex = 5
        '
        'LblFWYS
        '
        Me.LblFWYS.AutoSize = True
        Me.LblFWYS.Location = New System.Drawing.Point(14, 77)
        Me.LblFWYS.Name = "LblFWYS"
        Me.LblFWYS.Size = New System.Drawing.Size(125, 12)
        Me.LblFWYS.TabIndex = 4
        Me.LblFWYS.Text = "复位延时(0～255)秒："
        '
        'TxtCFYS
        '
        Me.TxtCFYS.Location = New System.Drawing.Point(137, 48)
        Me.TxtCFYS.Name = "TxtCFYS"
        Me.TxtCFYS.Size = New System.Drawing.Size(63, 21)
        Me.TxtCFYS.TabIndex = 3
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(14, 51)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(125, 12)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "触发延时(0～255)秒："
        '
        'CmbJDQ
        '
        Me.CmbJDQ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJDQ.FormattingEnabled = True
        Me.CmbJDQ.Location = New System.Drawing.Point(8, 28)
        Me.CmbJDQ.Name = "CmbJDQ"
        Me.CmbJDQ.Size = New System.Drawing.Size(121, 20)
        Me.CmbJDQ.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 13)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(77, 12)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "继电器选择："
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
        Me.TL2.Text = "欢迎使用示例仪表厂 电测控产品  "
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
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 598)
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
        Me.TvwGPRS.Location = New System.Drawing.Point(13, 182)
        Me.TvwGPRS.Name = "TvwGPRS"
        Me.TvwGPRS.Size = New System.Drawing.Size(130, 359)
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
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(694, 23)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel1.TabIndex = 117
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "查看报文"
        '
        'FrmEX833
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 620)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmEX833"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EX8-33系列"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GSingle.ResumeLayout(False)
        Me.GSingle.PerformLayout()
        Me.PModType.ResumeLayout(False)
        Me.PModType.PerformLayout()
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
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PDN.ResumeLayout(False)
        Me.PDN.PerformLayout()
        Me.GclearDN.ResumeLayout(False)
        Me.GclearDN.PerformLayout()
        Me.Gpara.ResumeLayout(False)
        Me.Gpara.PerformLayout()
        Me.GI.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.G4610.ResumeLayout(False)
        Me.GMC4610.ResumeLayout(False)
        Me.GMC4610.PerformLayout()
        Me.GIwarn4610.ResumeLayout(False)
        Me.GIwarn4610.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GBJ.ResumeLayout(False)
        Me.GBJ.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GIwarn.ResumeLayout(False)
        Me.GIwarn.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.GKG.ResumeLayout(False)
        Me.GKGOut.ResumeLayout(False)
        Me.GKGOut.PerformLayout()
        CType(Me.POutOn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POutOn0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POutOff1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POutOff0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GKGIN.ResumeLayout(False)
        Me.GKGIN.PerformLayout()
        CType(Me.PINOff3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PINOff2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PINOff1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PINOn0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PINOn3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PINOn2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PINOn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PINOff0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GJDQ.ResumeLayout(False)
        Me.GJDQ.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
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
