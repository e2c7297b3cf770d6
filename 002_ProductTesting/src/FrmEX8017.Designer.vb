Partial Class FrmEX8017
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Me.LabelBBH = New System.Windows.Forms.Label()
        Me.LblBBH = New System.Windows.Forms.Label()
        Me.PUI = New System.Windows.Forms.Panel()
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
        Me.CmbReadLS = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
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
        Me.BtnRead2 = New System.Windows.Forms.Button()
        Me.BtnRead1 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Lv2 = New System.Windows.Forms.ListView()
        Me.LblSelect = New System.Windows.Forms.Label()
        Me.Cmbls = New System.Windows.Forms.ComboBox()
        Me.Lbl46 = New System.Windows.Forms.Label()
        Me.Lbl13 = New System.Windows.Forms.Label()
        Me.Lv1 = New System.Windows.Forms.ListView()
        Me.BtnRead0 = New System.Windows.Forms.Button()
        Me.LV0 = New System.Windows.Forms.ListView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.CmdSetBB = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TxtDYBB = New System.Windows.Forms.TextBox()
        Me.CmdReadBB = New System.Windows.Forms.Button()
        Me.BtnReadAll = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.R2 = New System.Windows.Forms.RadioButton()
        Me.R1 = New System.Windows.Forms.RadioButton()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtXHTime = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CBDL = New System.Windows.Forms.CheckedListBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.R4 = New System.Windows.Forms.RadioButton()
        Me.R3 = New System.Windows.Forms.RadioButton()
        Me.TxtBGTime = New System.Windows.Forms.TextBox()
        Me.CmdSetTime = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CmdReadTime = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtLCBB7 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtLCBB5 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtLCBB3 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtLCBB1 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TxtLCBB6 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TxtLCBB4 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TxtLCBB2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtLCBB0 = New System.Windows.Forms.TextBox()
        Me.BtnSetDL = New System.Windows.Forms.Button()
        Me.BtnReadDL = New System.Windows.Forms.Button()
        Me.Gbtl208 = New System.Windows.Forms.GroupBox()
        Me.TxtSetAddr = New System.Windows.Forms.TextBox()
        Me.BtnSetBtl208 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BtnReadBTL208 = New System.Windows.Forms.Button()
        Me.CmbSetVerfy = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbSetBTL = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.CmbDNLS = New System.Windows.Forms.ComboBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.CmbDN1 = New System.Windows.Forms.ComboBox()
        Me.BtnClearDN = New System.Windows.Forms.Button()
        Me.BtnSetDN = New System.Windows.Forms.Button()
        Me.BtnReadDN = New System.Windows.Forms.Button()
        Me.TxtSetDL14 = New System.Windows.Forms.TextBox()
        Me.TxtSetDL15 = New System.Windows.Forms.TextBox()
        Me.TxtSetDL16 = New System.Windows.Forms.TextBox()
        Me.TxtSetDL13 = New System.Windows.Forms.TextBox()
        Me.TxtSetDL10 = New System.Windows.Forms.TextBox()
        Me.TxtSetDL11 = New System.Windows.Forms.TextBox()
        Me.TxtSetDL12 = New System.Windows.Forms.TextBox()
        Me.TxtSetDL9 = New System.Windows.Forms.TextBox()
        Me.LblDL14 = New System.Windows.Forms.Label()
        Me.LblDL15 = New System.Windows.Forms.Label()
        Me.LblDL16 = New System.Windows.Forms.Label()
        Me.LblDL13 = New System.Windows.Forms.Label()
        Me.LblDL10 = New System.Windows.Forms.Label()
        Me.LblDL11 = New System.Windows.Forms.Label()
        Me.LblDL12 = New System.Windows.Forms.Label()
        Me.LblDL9 = New System.Windows.Forms.Label()
        Me.TxtSetDL6 = New System.Windows.Forms.TextBox()
        Me.LblDL6 = New System.Windows.Forms.Label()
        Me.TxtSetDL7 = New System.Windows.Forms.TextBox()
        Me.LblDL7 = New System.Windows.Forms.Label()
        Me.TxtSetDL8 = New System.Windows.Forms.TextBox()
        Me.LblDL8 = New System.Windows.Forms.Label()
        Me.LblDL5 = New System.Windows.Forms.Label()
        Me.TxtSetDL5 = New System.Windows.Forms.TextBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.TxtSetDLZZ = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TxtSetDLz = New System.Windows.Forms.TextBox()
        Me.BtnReadDNZ1 = New System.Windows.Forms.Button()
        Me.TxtSetDL2 = New System.Windows.Forms.TextBox()
        Me.LblDL2 = New System.Windows.Forms.Label()
        Me.TxtSetDL3 = New System.Windows.Forms.TextBox()
        Me.LblDL3 = New System.Windows.Forms.Label()
        Me.TxtSetDL4 = New System.Windows.Forms.TextBox()
        Me.LblDL4 = New System.Windows.Forms.Label()
        Me.LblDL1 = New System.Windows.Forms.Label()
        Me.TxtSetDL1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CmbDN = New System.Windows.Forms.ComboBox()
        Me.g1 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtDL6 = New System.Windows.Forms.TextBox()
        Me.TxtDL5 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.BtnReadDNZ = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtDL1 = New System.Windows.Forms.TextBox()
        Me.TxtDL2 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxtDL3 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtDL4 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.BtnSetPWD = New System.Windows.Forms.Button()
        Me.TxtPWD = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.TxtMC0 = New System.Windows.Forms.TextBox()
        Me.TxtYS1 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.CmbJDQ = New System.Windows.Forms.ComboBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.RDK01 = New System.Windows.Forms.RadioButton()
        Me.RXH11 = New System.Windows.Forms.RadioButton()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TxtFW = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.RnoLOCK01 = New System.Windows.Forms.RadioButton()
        Me.RLock11 = New System.Windows.Forms.RadioButton()
        Me.BtnReadJDQ1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Rmc11 = New System.Windows.Forms.RadioButton()
        Me.Rdp01 = New System.Windows.Forms.RadioButton()
        Me.BtnSetJDQ1 = New System.Windows.Forms.Button()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.PicHe2 = New System.Windows.Forms.PictureBox()
        Me.PicFen2 = New System.Windows.Forms.PictureBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.BtnReadKG = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.PicHe = New System.Windows.Forms.PictureBox()
        Me.PicFen = New System.Windows.Forms.PictureBox()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.TxtCS = New System.Windows.Forms.TextBox()
        Me.CB = New System.Windows.Forms.CheckedListBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.CmbKZZ = New System.Windows.Forms.ComboBox()
        Me.TxtTimeJG = New System.Windows.Forms.TextBox()
        Me.BtnReadKZ = New System.Windows.Forms.Button()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.BtnSetKZ = New System.Windows.Forms.Button()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.BtnSetBJ = New System.Windows.Forms.Button()
        Me.BtnReadBJ = New System.Windows.Forms.Button()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.TxtBJ2 = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.TxtBJ1 = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.TxtBJ0 = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.TxtBJ26 = New System.Windows.Forms.TextBox()
        Me.TxtBJ23 = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.TxtBJ25 = New System.Windows.Forms.TextBox()
        Me.TxtBJ22 = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.TxtBJ24 = New System.Windows.Forms.TextBox()
        Me.TxtBJ21 = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.TxtBJ20 = New System.Windows.Forms.TextBox()
        Me.TxtBJ17 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.TxtBJ19 = New System.Windows.Forms.TextBox()
        Me.TxtBJ16 = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.TxtBJ18 = New System.Windows.Forms.TextBox()
        Me.TxtBJ15 = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.TxtBJ14 = New System.Windows.Forms.TextBox()
        Me.TxtBJ11 = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.TxtBJ13 = New System.Windows.Forms.TextBox()
        Me.TxtBJ10 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TxtBJ12 = New System.Windows.Forms.TextBox()
        Me.TxtBJ9 = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.TxtBJ8 = New System.Windows.Forms.TextBox()
        Me.TxtBJ5 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.TxtBJ7 = New System.Windows.Forms.TextBox()
        Me.TxtBJ4 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TxtBJ6 = New System.Windows.Forms.TextBox()
        Me.TxtBJ3 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ChkData13 = New System.Windows.Forms.CheckBox()
        Me.ChkData12 = New System.Windows.Forms.CheckBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.ChkData11 = New System.Windows.Forms.CheckBox()
        Me.ChkData10 = New System.Windows.Forms.CheckBox()
        Me.ChkData9 = New System.Windows.Forms.CheckBox()
        Me.ChkData8 = New System.Windows.Forms.CheckBox()
        Me.ChkData7 = New System.Windows.Forms.CheckBox()
        Me.ChkData6 = New System.Windows.Forms.CheckBox()
        Me.ChkData5 = New System.Windows.Forms.CheckBox()
        Me.ChkData4 = New System.Windows.Forms.CheckBox()
        Me.ChkData3 = New System.Windows.Forms.CheckBox()
        Me.ChkData2 = New System.Windows.Forms.CheckBox()
        Me.ChkData1 = New System.Windows.Forms.CheckBox()
        Me.ChkData0 = New System.Windows.Forms.CheckBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Pf4 = New System.Windows.Forms.PictureBox()
        Me.Pf3 = New System.Windows.Forms.PictureBox()
        Me.Pf2 = New System.Windows.Forms.PictureBox()
        Me.Pf1 = New System.Windows.Forms.PictureBox()
        Me.BtnReadKGSR = New System.Windows.Forms.Button()
        Me.Ph0 = New System.Windows.Forms.PictureBox()
        Me.Ph4 = New System.Windows.Forms.PictureBox()
        Me.Ph3 = New System.Windows.Forms.PictureBox()
        Me.Ph2 = New System.Windows.Forms.PictureBox()
        Me.Ph1 = New System.Windows.Forms.PictureBox()
        Me.Pf0 = New System.Windows.Forms.PictureBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.LBJ = New System.Windows.Forms.ListView()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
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
        Me.TabPage3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Gbtl208.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.g1.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PicHe2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFen2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicHe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        CType(Me.Pf4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pf3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pf2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pf1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ph0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ph4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ph3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ph2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ph1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pf0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage13.SuspendLayout()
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
        Me.TabControl1.Size = New System.Drawing.Size(852, 514)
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
        Me.TabPage1.Size = New System.Drawing.Size(844, 488)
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
        Me.GSingle.Controls.Add(Me.LabelModeName)
        Me.GSingle.Controls.Add(Me.LblModeName)
        Me.GSingle.Controls.Add(Me.LabelBBH)
        Me.GSingle.Controls.Add(Me.LblBBH)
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
        'LabelModeName
        '
        Me.LabelModeName.AutoSize = True
        Me.LabelModeName.Location = New System.Drawing.Point(301, 242)
        Me.LabelModeName.Name = "LabelModeName"
        Me.LabelModeName.Size = New System.Drawing.Size(29, 12)
        Me.LabelModeName.TabIndex = 28
        Me.LabelModeName.Text = "****"
        '
        'LblModeName
        '
        Me.LblModeName.AutoSize = True
        Me.LblModeName.Location = New System.Drawing.Point(242, 242)
        Me.LblModeName.Name = "LblModeName"
        Me.LblModeName.Size = New System.Drawing.Size(65, 12)
        Me.LblModeName.TabIndex = 27
        Me.LblModeName.Text = "设备型号："
        '
        'LabelBBH
        '
        Me.LabelBBH.AutoSize = True
        Me.LabelBBH.Location = New System.Drawing.Point(113, 242)
        Me.LabelBBH.Name = "LabelBBH"
        Me.LabelBBH.Size = New System.Drawing.Size(29, 12)
        Me.LabelBBH.TabIndex = 26
        Me.LabelBBH.Text = "****"
        '
        'LblBBH
        '
        Me.LblBBH.AutoSize = True
        Me.LblBBH.Location = New System.Drawing.Point(62, 242)
        Me.LblBBH.Name = "LblBBH"
        Me.LblBBH.Size = New System.Drawing.Size(53, 12)
        Me.LblBBH.TabIndex = 25
        Me.LblBBH.Text = "版本号："
        '
        'PUI
        '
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
        Me.PUI.Size = New System.Drawing.Size(364, 182)
        Me.PUI.TabIndex = 20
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
        Me.TabPage2.Size = New System.Drawing.Size(844, 488)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "参数采集"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Location = New System.Drawing.Point(6, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(822, 477)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.CmbReadLS)
        Me.TabPage4.Controls.Add(Me.Label32)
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
        Me.TabPage4.Size = New System.Drawing.Size(814, 451)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "基本电参数"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'CmbReadLS
        '
        Me.CmbReadLS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbReadLS.FormattingEnabled = True
        Me.CmbReadLS.Location = New System.Drawing.Point(255, 5)
        Me.CmbReadLS.Name = "CmbReadLS"
        Me.CmbReadLS.Size = New System.Drawing.Size(129, 20)
        Me.CmbReadLS.TabIndex = 166
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(190, 8)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 12)
        Me.Label32.TabIndex = 165
        Me.Label32.Text = "路数选择:"
        '
        'LblDN
        '
        Me.LblDN.AutoSize = True
        Me.LblDN.Location = New System.Drawing.Point(413, 16)
        Me.LblDN.Name = "LblDN"
        Me.LblDN.Size = New System.Drawing.Size(65, 12)
        Me.LblDN.TabIndex = 164
        Me.LblDN.Text = "电能信息："
        '
        'LvDN
        '
        Me.LvDN.BackColor = System.Drawing.Color.White
        Me.LvDN.FullRowSelect = True
        Me.LvDN.GridLines = True
        Me.LvDN.Location = New System.Drawing.Point(415, 31)
        Me.LvDN.Name = "LvDN"
        Me.LvDN.Size = New System.Drawing.Size(391, 266)
        Me.LvDN.TabIndex = 163
        Me.LvDN.UseCompatibleStateImageBehavior = False
        Me.LvDN.View = System.Windows.Forms.View.Details
        '
        'BtnQuery
        '
        Me.BtnQuery.AutoSize = True
        Me.BtnQuery.Location = New System.Drawing.Point(505, 348)
        Me.BtnQuery.Name = "BtnQuery"
        Me.BtnQuery.Size = New System.Drawing.Size(113, 12)
        Me.BtnQuery.TabIndex = 162
        Me.BtnQuery.TabStop = True
        Me.BtnQuery.Text = "历史数据查询和导出"
        '
        'BtnManual
        '
        Me.BtnManual.Location = New System.Drawing.Point(421, 303)
        Me.BtnManual.Name = "BtnManual"
        Me.BtnManual.Size = New System.Drawing.Size(86, 29)
        Me.BtnManual.TabIndex = 161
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
        Me.GSave.Location = New System.Drawing.Point(421, 363)
        Me.GSave.Name = "GSave"
        Me.GSave.Size = New System.Drawing.Size(390, 50)
        Me.GSave.TabIndex = 160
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
        Me.ChkSave.Location = New System.Drawing.Point(421, 347)
        Me.ChkSave.Name = "ChkSave"
        Me.ChkSave.Size = New System.Drawing.Size(72, 16)
        Me.ChkSave.TabIndex = 159
        Me.ChkSave.Text = "启动存储"
        Me.ChkSave.UseVisualStyleBackColor = True
        '
        'BtnStopGather
        '
        Me.BtnStopGather.Location = New System.Drawing.Point(625, 303)
        Me.BtnStopGather.Name = "BtnStopGather"
        Me.BtnStopGather.Size = New System.Drawing.Size(86, 29)
        Me.BtnStopGather.TabIndex = 158
        Me.BtnStopGather.Text = "停止自动采集"
        Me.BtnStopGather.UseVisualStyleBackColor = True
        '
        'BtnStartGather
        '
        Me.BtnStartGather.Location = New System.Drawing.Point(524, 303)
        Me.BtnStartGather.Name = "BtnStartGather"
        Me.BtnStartGather.Size = New System.Drawing.Size(85, 29)
        Me.BtnStartGather.TabIndex = 157
        Me.BtnStartGather.Text = "开始自动采集"
        Me.BtnStartGather.UseVisualStyleBackColor = True
        '
        'LblDCS
        '
        Me.LblDCS.AutoSize = True
        Me.LblDCS.Location = New System.Drawing.Point(4, 18)
        Me.LblDCS.Name = "LblDCS"
        Me.LblDCS.Size = New System.Drawing.Size(77, 12)
        Me.LblDCS.TabIndex = 156
        Me.LblDCS.Text = "电参数信息："
        '
        'LVDCS
        '
        Me.LVDCS.BackColor = System.Drawing.Color.White
        Me.LVDCS.FullRowSelect = True
        Me.LVDCS.GridLines = True
        Me.LVDCS.Location = New System.Drawing.Point(4, 31)
        Me.LVDCS.Name = "LVDCS"
        Me.LVDCS.Size = New System.Drawing.Size(405, 389)
        Me.LVDCS.TabIndex = 155
        Me.LVDCS.UseCompatibleStateImageBehavior = False
        Me.LVDCS.View = System.Windows.Forms.View.Details
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.BtnRead2)
        Me.TabPage6.Controls.Add(Me.BtnRead1)
        Me.TabPage6.Controls.Add(Me.Label11)
        Me.TabPage6.Controls.Add(Me.Lv2)
        Me.TabPage6.Controls.Add(Me.LblSelect)
        Me.TabPage6.Controls.Add(Me.Cmbls)
        Me.TabPage6.Controls.Add(Me.Lbl46)
        Me.TabPage6.Controls.Add(Me.Lbl13)
        Me.TabPage6.Controls.Add(Me.Lv1)
        Me.TabPage6.Controls.Add(Me.BtnRead0)
        Me.TabPage6.Controls.Add(Me.LV0)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(814, 451)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "其他参数"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'BtnRead2
        '
        Me.BtnRead2.Location = New System.Drawing.Point(569, 8)
        Me.BtnRead2.Name = "BtnRead2"
        Me.BtnRead2.Size = New System.Drawing.Size(140, 23)
        Me.BtnRead2.TabIndex = 133
        Me.BtnRead2.Text = "读取油机消耗电能"
        Me.BtnRead2.UseVisualStyleBackColor = True
        '
        'BtnRead1
        '
        Me.BtnRead1.Location = New System.Drawing.Point(406, 8)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
