Partial Class Frm84
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm84))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.LblModName = New System.Windows.Forms.Label
        Me.GSingle = New System.Windows.Forms.GroupBox
        Me.LabelBBH = New System.Windows.Forms.Label
        Me.LblBBH = New System.Windows.Forms.Label
        Me.PModType = New System.Windows.Forms.Panel
        Me.LblModType = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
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
        Me.LVAddr = New System.Windows.Forms.ListView
        Me.Label18 = New System.Windows.Forms.Label
        Me.LblSearchAddr = New System.Windows.Forms.Label
        Me.BtnStopSearch = New System.Windows.Forms.Button
        Me.BtnStartSearch = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.TxtStopAddr = New System.Windows.Forms.TextBox
        Me.TxtStartAddr = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabControl3 = New System.Windows.Forms.TabControl
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.CmbMC = New System.Windows.Forms.ComboBox
        Me.CmdSetMC = New System.Windows.Forms.Button
        Me.CmdReadMC = New System.Windows.Forms.Button
        Me.Label30 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.CmdSetUbb_Set = New System.Windows.Forms.Button
        Me.CmdReadUbb_Set = New System.Windows.Forms.Button
        Me.TxtIbb_Set = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.TxtUbb_Set = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.CmdSetU0_Set = New System.Windows.Forms.Button
        Me.CmdReadU0_Set = New System.Windows.Forms.Button
        Me.TxtI0_Set = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.TxtU0_Set = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Gtime208 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.BtnSetTime208 = New System.Windows.Forms.Button
        Me.BtnReadTime208 = New System.Windows.Forms.Button
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.TxtSecond = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.TxtMinute = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.TxtHour = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.TxtDay = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.TxtMonth = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.TxtYear = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.BtnSetPWD = New System.Windows.Forms.Button
        Me.TxtPWD = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label29 = New System.Windows.Forms.Label
        Me.TxtSetDND7 = New System.Windows.Forms.TextBox
        Me.TxtSetDND6 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TxtSetDND5 = New System.Windows.Forms.TextBox
        Me.TxtSetDND4 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.BtnSetDN = New System.Windows.Forms.Button
        Me.BtnReadDND = New System.Windows.Forms.Button
        Me.TxtSetDND0 = New System.Windows.Forms.TextBox
        Me.TxtSetDND3 = New System.Windows.Forms.TextBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.TxtSetDND2 = New System.Windows.Forms.TextBox
        Me.LblDN0 = New System.Windows.Forms.Label
        Me.TxtSetDND1 = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.LblDN1 = New System.Windows.Forms.Label
        Me.LblDN3 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.LblDN2 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.BtnSetCBB = New System.Windows.Forms.Button
        Me.BtnReadCBB = New System.Windows.Forms.Button
        Me.ChkZX0 = New System.Windows.Forms.CheckBox
        Me.ChkZX1 = New System.Windows.Forms.CheckBox
        Me.ChkZX2 = New System.Windows.Forms.CheckBox
        Me.ChkZX3 = New System.Windows.Forms.CheckBox
        Me.Gpara = New System.Windows.Forms.GroupBox
        Me.BtnSetPara = New System.Windows.Forms.Button
        Me.BtnReadPara = New System.Windows.Forms.Button
        Me.CmbSetVerfy3 = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.CmbSetBTL3 = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.CmbSetVerfy2 = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.CmbSetBTL2 = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.CmbSetVerfy1 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.CmbSetBTL1 = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.TxtSetIbb = New System.Windows.Forms.TextBox
        Me.LblSetIBB = New System.Windows.Forms.Label
        Me.TxtSetUbb = New System.Windows.Forms.TextBox
        Me.LblSetUbb = New System.Windows.Forms.Label
        Me.CmbSetVerfy0 = New System.Windows.Forms.ComboBox
        Me.LblSetVerfy = New System.Windows.Forms.Label
        Me.CmbSetBTL0 = New System.Windows.Forms.ComboBox
        Me.LblSetBTL = New System.Windows.Forms.Label
        Me.TxtSetAddr = New System.Windows.Forms.TextBox
        Me.LblSetAddr = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.TxtOutBB = New System.Windows.Forms.TextBox
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.ChkAllBB = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.TxtOutU = New System.Windows.Forms.TextBox
        Me.ChkAllU = New System.Windows.Forms.CheckBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.DataGridView3 = New System.Windows.Forms.DataGridView
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TxtOutI = New System.Windows.Forms.TextBox
        Me.ChkAllI = New System.Windows.Forms.CheckBox
        Me.BtnSetI = New System.Windows.Forms.Button
        Me.BtnReadI = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.txtZZero = New System.Windows.Forms.TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.txtZero = New System.Windows.Forms.TextBox
        Me.ChkAllZero = New System.Windows.Forms.CheckBox
        Me.BntWriteZero = New System.Windows.Forms.Button
        Me.BntReadZero = New System.Windows.Forms.Button
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadTX_2 = New System.Windows.Forms.RadioButton
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadTX_1 = New System.Windows.Forms.RadioButton
        Me.CmdReadZT = New System.Windows.Forms.Button
        Me.GKGOut = New System.Windows.Forms.GroupBox
        Me.BtnJDQ = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.POutOn0 = New System.Windows.Forms.PictureBox
        Me.POutOff0 = New System.Windows.Forms.PictureBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnReadKG = New System.Windows.Forms.Button
        Me.CBDL = New System.Windows.Forms.CheckedListBox
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.CmbHour = New System.Windows.Forms.ComboBox
        Me.CmbDay = New System.Windows.Forms.ComboBox
        Me.CmbMonth = New System.Windows.Forms.ComboBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.CmbYear = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.BtnReadCold2 = New System.Windows.Forms.Button
        Me.Label44 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.BtnReadCold1 = New System.Windows.Forms.Button
        Me.TxtCount = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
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
        Me.CmbParaType = New System.Windows.Forms.ComboBox
        Me.BtnReadDCSSJ = New System.Windows.Forms.Button
        Me.LblSJDCS = New System.Windows.Forms.Label
        Me.LV = New System.Windows.Forms.ListView
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.CmdReadXL_Out = New System.Windows.Forms.Button
        Me.CmdReadXL_In = New System.Windows.Forms.Button
        Me.LVXL = New System.Windows.Forms.ListView
        Me.CheckXunHuan = New System.Windows.Forms.CheckBox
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
        Me.CmbDtAddr = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TxtPause = New System.Windows.Forms.TextBox
        Me.TimerSave = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TimReadData = New System.Windows.Forms.Timer(Me.components)
        Me.TL1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TL2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TL3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimSearchData = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GSingle.SuspendLayout()
        Me.PModType.SuspendLayout()
        Me.PUI.SuspendLayout()
        Me.PAddr.SuspendLayout()
        Me.GMax.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Gtime208.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Gpara.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage11.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GKGOut.SuspendLayout()
        CType(Me.POutOn0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POutOff0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GSave.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(164, 52)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(890, 533)
        Me.TabControl1.TabIndex = 109
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.RadioButton2)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.RadioButton1)
        Me.TabPage1.Controls.Add(Me.LblModName)
        Me.TabPage1.Controls.Add(Me.GSingle)
        Me.TabPage1.Controls.Add(Me.GMax)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(882, 508)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "设备搜索"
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
        Me.GSingle.Controls.Add(Me.LabelBBH)
        Me.GSingle.Controls.Add(Me.LblBBH)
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
        'LabelBBH
        '
        Me.LabelBBH.AutoSize = True
        Me.LabelBBH.Location = New System.Drawing.Point(141, 115)
        Me.LabelBBH.Name = "LabelBBH"
        Me.LabelBBH.Size = New System.Drawing.Size(29, 12)
        Me.LabelBBH.TabIndex = 27
        Me.LabelBBH.Text = "****"
        '
        'LblBBH
        '
        Me.LblBBH.AutoSize = True
        Me.LblBBH.Location = New System.Drawing.Point(90, 115)
        Me.LblBBH.Name = "LblBBH"
        Me.LblBBH.Size = New System.Drawing.Size(53, 12)
        Me.LblBBH.TabIndex = 26
        Me.LblBBH.Text = "版本号："
        '
        'PModType
        '
        Me.PModType.Controls.Add(Me.LblModType)
        Me.PModType.Controls.Add(Me.Label35)
        Me.PModType.Location = New System.Drawing.Point(57, 133)
        Me.PModType.Name = "PModType"
        Me.PModType.Size = New System.Drawing.Size(200, 20)
        Me.PModType.TabIndex = 22
        Me.PModType.Visible = False
        '
        'LblModType
        '
        Me.LblModType.AutoSize = True
        Me.LblModType.Location = New System.Drawing.Point(83, 2)
        Me.LblModType.Name = "LblModType"
        Me.LblModType.Size = New System.Drawing.Size(41, 12)
        Me.LblModType.TabIndex = 1
        Me.LblModType.Text = "******"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(33, 2)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(53, 12)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "型  号："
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
        Me.PUI.Location = New System.Drawing.Point(28, 47)
        Me.PUI.Name = "PUI"
        Me.PUI.Size = New System.Drawing.Size(353, 57)
        Me.PUI.TabIndex = 20
        '
        'TxtIbb
        '
        Me.TxtIbb.Location = New System.Drawing.Point(285, 30)
        Me.TxtIbb.Name = "TxtIbb"
        Me.TxtIbb.Size = New System.Drawing.Size(63, 21)
        Me.TxtIbb.TabIndex = 30
        Me.TxtIbb.Text = "1"
        '
        'LblIbb
        '
        Me.LblIbb.AutoSize = True
        Me.LblIbb.Location = New System.Drawing.Point(203, 34)
        Me.LblIbb.Name = "LblIbb"
        Me.LblIbb.Size = New System.Drawing.Size(89, 12)
        Me.LblIbb.TabIndex = 29
        Me.LblIbb.Text = "进线电流变比："
        '
        'TxtI0
        '
        Me.TxtI0.Location = New System.Drawing.Point(109, 30)
        Me.TxtI0.Name = "TxtI0"
        Me.TxtI0.Size = New System.Drawing.Size(78, 21)
        Me.TxtI0.TabIndex = 28
        Me.TxtI0.Text = "5"
        '
        'Lbli0
        '
        Me.Lbli0.AutoSize = True
        Me.Lbli0.Location = New System.Drawing.Point(8, 34)
        Me.Lbli0.Name = "Lbli0"
        Me.Lbli0.Size = New System.Drawing.Size(107, 12)
        Me.Lbli0.TabIndex = 27
        Me.Lbli0.Text = "进线电流量程(A)："
        '
        'TxtUbb
        '
        Me.TxtUbb.Location = New System.Drawing.Point(285, 3)
        Me.TxtUbb.Name = "TxtUbb"
        Me.TxtUbb.Size = New System.Drawing.Size(63, 21)
        Me.TxtUbb.TabIndex = 26
        Me.TxtUbb.Text = "1"
        '
        'LblUbb
        '
        Me.LblUbb.AutoSize = True
        Me.LblUbb.Location = New System.Drawing.Point(227, 7)
        Me.LblUbb.Name = "LblUbb"
        Me.LblUbb.Size = New System.Drawing.Size(65, 12)
        Me.LblUbb.TabIndex = 25
        Me.LblUbb.Text = "电压变比："
        '
        'TxtU0
        '
        Me.TxtU0.Location = New System.Drawing.Point(109, 3)
        Me.TxtU0.Name = "TxtU0"
        Me.TxtU0.Size = New System.Drawing.Size(78, 21)
        Me.TxtU0.TabIndex = 24
        Me.TxtU0.Text = "250"
        '
        'Lblu0
        '
        Me.Lblu0.AutoSize = True
        Me.Lblu0.Location = New System.Drawing.Point(32, 7)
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
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.TabControl3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(882, 508)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "参数配置"
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Controls.Add(Me.TabPage11)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Location = New System.Drawing.Point(4, 5)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(874, 497)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.GroupBox13)
        Me.TabPage5.Controls.Add(Me.GroupBox12)
        Me.TabPage5.Controls.Add(Me.GroupBox11)
        Me.TabPage5.Controls.Add(Me.Gtime208)
        Me.TabPage5.Controls.Add(Me.Button5)
        Me.TabPage5.Controls.Add(Me.GroupBox8)
        Me.TabPage5.Controls.Add(Me.GroupBox2)
        Me.TabPage5.Controls.Add(Me.Gpara)
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(866, 472)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "基本参数设置"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.CmbMC)
        Me.GroupBox13.Controls.Add(Me.CmdSetMC)
        Me.GroupBox13.Controls.Add(Me.CmdReadMC)
        Me.GroupBox13.Controls.Add(Me.Label30)
        Me.GroupBox13.Location = New System.Drawing.Point(353, 328)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(436, 58)
        Me.GroupBox13.TabIndex = 145
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "脉冲类型设置"
        '
        'CmbMC
        '
        Me.CmbMC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMC.FormattingEnabled = True
        Me.CmbMC.Location = New System.Drawing.Point(109, 25)
        Me.CmbMC.Name = "CmbMC"
        Me.CmbMC.Size = New System.Drawing.Size(150, 20)
        Me.CmbMC.TabIndex = 23
        '
        'CmdSetMC
        '
        Me.CmdSetMC.Location = New System.Drawing.Point(336, 22)
        Me.CmdSetMC.Name = "CmdSetMC"
        Me.CmdSetMC.Size = New System.Drawing.Size(60, 23)
        Me.CmdSetMC.TabIndex = 31
        Me.CmdSetMC.Text = "设置"
        Me.CmdSetMC.UseVisualStyleBackColor = True
        '
        'CmdReadMC
        '
        Me.CmdReadMC.Location = New System.Drawing.Point(265, 22)
        Me.CmdReadMC.Name = "CmdReadMC"
        Me.CmdReadMC.Size = New System.Drawing.Size(60, 23)
        Me.CmdReadMC.TabIndex = 30
        Me.CmdReadMC.Text = "读取"
        Me.CmdReadMC.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(16, 29)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(89, 12)
        Me.Label30.TabIndex = 22
        Me.Label30.Text = "脉冲输出类型："
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.CmdSetUbb_Set)
        Me.GroupBox12.Controls.Add(Me.CmdReadUbb_Set)
        Me.GroupBox12.Controls.Add(Me.TxtIbb_Set)
        Me.GroupBox12.Controls.Add(Me.Label54)
        Me.GroupBox12.Controls.Add(Me.TxtUbb_Set)
        Me.GroupBox12.Controls.Add(Me.Label55)
        Me.GroupBox12.Location = New System.Drawing.Point(353, 239)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(436, 79)
        Me.GroupBox12.TabIndex = 144
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "变比设置"
        '
        'CmdSetUbb_Set
        '
        Me.CmdSetUbb_Set.Location = New System.Drawing.Point(331, 20)
        Me.CmdSetUbb_Set.Name = "CmdSetUbb_Set"
        Me.CmdSetUbb_Set.Size = New System.Drawing.Size(60, 23)
        Me.CmdSetUbb_Set.TabIndex = 33
        Me.CmdSetUbb_Set.Text = "设置"
        Me.CmdSetUbb_Set.UseVisualStyleBackColor = True
        '
        'CmdReadUbb_Set
        '
        Me.CmdReadUbb_Set.Location = New System.Drawing.Point(261, 20)
        Me.CmdReadUbb_Set.Name = "CmdReadUbb_Set"
        Me.CmdReadUbb_Set.Size = New System.Drawing.Size(60, 23)
        Me.CmdReadUbb_Set.TabIndex = 32
        Me.CmdReadUbb_Set.Text = "读取"
        Me.CmdReadUbb_Set.UseVisualStyleBackColor = True
        '
        'TxtIbb_Set
        '
        Me.TxtIbb_Set.Location = New System.Drawing.Point(181, 21)
        Me.TxtIbb_Set.Name = "TxtIbb_Set"
        Me.TxtIbb_Set.Size = New System.Drawing.Size(47, 21)
        Me.TxtIbb_Set.TabIndex = 9
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(126, 25)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(53, 12)
        Me.Label54.TabIndex = 8
        Me.Label54.Text = "电流变比"
        '
        'TxtUbb_Set
        '
        Me.TxtUbb_Set.Location = New System.Drawing.Point(66, 21)
        Me.TxtUbb_Set.Name = "TxtUbb_Set"
        Me.TxtUbb_Set.Size = New System.Drawing.Size(47, 21)
        Me.TxtUbb_Set.TabIndex = 7
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(11, 25)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(53, 12)
        Me.Label55.TabIndex = 6
        Me.Label55.Text = "电压变比"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.CmdSetU0_Set)
        Me.GroupBox11.Controls.Add(Me.CmdReadU0_Set)
        Me.GroupBox11.Controls.Add(Me.TxtI0_Set)
        Me.GroupBox11.Controls.Add(Me.Label53)
        Me.GroupBox11.Controls.Add(Me.TxtU0_Set)
        Me.GroupBox11.Controls.Add(Me.Label49)
        Me.GroupBox11.Location = New System.Drawing.Point(353, 170)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(436, 58)
        Me.GroupBox11.TabIndex = 143
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "量程设置"
        '
        'CmdSetU0_Set
        '
        Me.CmdSetU0_Set.Location = New System.Drawing.Point(331, 22)
        Me.CmdSetU0_Set.Name = "CmdSetU0_Set"
        Me.CmdSetU0_Set.Size = New System.Drawing.Size(60, 23)
        Me.CmdSetU0_Set.TabIndex = 31
        Me.CmdSetU0_Set.Text = "设置"
        Me.CmdSetU0_Set.UseVisualStyleBackColor = True
        '
        'CmdReadU0_Set
        '
        Me.CmdReadU0_Set.Location = New System.Drawing.Point(260, 22)
        Me.CmdReadU0_Set.Name = "CmdReadU0_Set"
        Me.CmdReadU0_Set.Size = New System.Drawing.Size(60, 23)
        Me.CmdReadU0_Set.TabIndex = 30
        Me.CmdReadU0_Set.Text = "读取"
        Me.CmdReadU0_Set.UseVisualStyleBackColor = True
        '
        'TxtI0_Set
        '
        Me.TxtI0_Set.Location = New System.Drawing.Point(181, 23)
        Me.TxtI0_Set.Name = "TxtI0_Set"
        Me.TxtI0_Set.Size = New System.Drawing.Size(47, 21)
        Me.TxtI0_Set.TabIndex = 5
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(127, 27)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(53, 12)
        Me.Label53.TabIndex = 4
        Me.Label53.Text = "电流量程"
        '
        'TxtU0_Set
        '
        Me.TxtU0_Set.Location = New System.Drawing.Point(64, 23)
        Me.TxtU0_Set.Name = "TxtU0_Set"
        Me.TxtU0_Set.Size = New System.Drawing.Size(47, 21)
        Me.TxtU0_Set.TabIndex = 3
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(10, 27)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(53, 12)
        Me.Label49.TabIndex = 2
        Me.Label49.Text = "电压量程"
        '
        'Gtime208
        '
        Me.Gtime208.Controls.Add(Me.Label5)
        Me.Gtime208.Controls.Add(Me.BtnSetTime208)
        Me.Gtime208.Controls.Add(Me.BtnReadTime208)
        Me.Gtime208.Controls.Add(Me.RadioButton4)
        Me.Gtime208.Controls.Add(Me.RadioButton3)
        Me.Gtime208.Controls.Add(Me.TxtSecond)
        Me.Gtime208.Controls.Add(Me.Label31)
        Me.Gtime208.Controls.Add(Me.TxtMinute)
        Me.Gtime208.Controls.Add(Me.Label32)
        Me.Gtime208.Controls.Add(Me.TxtHour)
        Me.Gtime208.Controls.Add(Me.Label33)
        Me.Gtime208.Controls.Add(Me.TxtDay)
        Me.Gtime208.Controls.Add(Me.Label40)
        Me.Gtime208.Controls.Add(Me.TxtMonth)
        Me.Gtime208.Controls.Add(Me.Label41)
        Me.Gtime208.Controls.Add(Me.TxtYear)
        Me.Gtime208.Controls.Add(Me.Label42)
        Me.Gtime208.Location = New System.Drawing.Point(353, 81)
        Me.Gtime208.Name = "Gtime208"
        Me.Gtime208.Size = New System.Drawing.Size(436, 83)
        Me.Gtime208.TabIndex = 142
        Me.Gtime208.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "20"
        '
        'BtnSetTime208
        '
        Me.BtnSetTime208.Location = New System.Drawing.Point(263, 48)
        Me.BtnSetTime208.Name = "BtnSetTime208"
        Me.BtnSetTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetTime208.TabIndex = 29
        Me.BtnSetTime208.Text = "设置"
        Me.BtnSetTime208.UseVisualStyleBackColor = True
        '
        'BtnReadTime208
        '
        Me.BtnReadTime208.Location = New System.Drawing.Point(197, 48)
        Me.BtnReadTime208.Name = "BtnReadTime208"
        Me.BtnReadTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadTime208.TabIndex = 28
        Me.BtnReadTime208.Text = "读取"
        Me.BtnReadTime208.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(112, 51)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(83, 16)
        Me.RadioButton4.TabIndex = 27
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "自定义时间"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(18, 51)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton3.TabIndex = 26
        Me.RadioButton3.Text = "系统时间"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'TxtSecond
        '
        Me.TxtSecond.Location = New System.Drawing.Point(293, 16)
        Me.TxtSecond.Name = "TxtSecond"
        Me.TxtSecond.Size = New System.Drawing.Size(28, 21)
        Me.TxtSecond.TabIndex = 24
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(323, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(17, 12)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "秒"
        '
        'TxtMinute
        '
        Me.TxtMinute.Location = New System.Drawing.Point(242, 16)
        Me.TxtMinute.Name = "TxtMinute"
        Me.TxtMinute.Size = New System.Drawing.Size(28, 21)
        Me.TxtMinute.TabIndex = 22
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(271, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(17, 12)
        Me.Label32.TabIndex = 23
        Me.Label32.Text = "分"
        '
        'TxtHour
        '
        Me.TxtHour.Location = New System.Drawing.Point(189, 16)
        Me.TxtHour.Name = "TxtHour"
        Me.TxtHour.Size = New System.Drawing.Size(28, 21)
        Me.TxtHour.TabIndex = 20
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(217, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(17, 12)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "时"
        '
        'TxtDay
        '
        Me.TxtDay.Location = New System.Drawing.Point(134, 16)
        Me.TxtDay.Name = "TxtDay"
        Me.TxtDay.Size = New System.Drawing.Size(28, 21)
        Me.TxtDay.TabIndex = 16
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(164, 20)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(17, 12)
        Me.Label40.TabIndex = 17
        Me.Label40.Text = "日"
        '
        'TxtMonth
        '
        Me.TxtMonth.Location = New System.Drawing.Point(82, 16)
        Me.TxtMonth.Name = "TxtMonth"
        Me.TxtMonth.Size = New System.Drawing.Size(28, 21)
        Me.TxtMonth.TabIndex = 14
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(111, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(17, 12)
        Me.Label41.TabIndex = 15
        Me.Label41.Text = "月"
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(34, 16)
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(28, 21)
        Me.TxtYear.TabIndex = 12
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(59, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(17, 12)
        Me.Label42.TabIndex = 13
        Me.Label42.Text = "年"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(40, 409)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(159, 26)
        Me.Button5.TabIndex = 9
        Me.Button5.Text = "电能全部清零"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.BtnSetPWD)
        Me.GroupBox8.Controls.Add(Me.TxtPWD)
        Me.GroupBox8.Controls.Add(Me.Panel1)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Location = New System.Drawing.Point(353, 395)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(473, 129)
        Me.GroupBox8.TabIndex = 141
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "电能读取和设置"
        Me.GroupBox8.Visible = False
        '
        'BtnSetPWD
        '
        Me.BtnSetPWD.Location = New System.Drawing.Point(293, 20)
        Me.BtnSetPWD.Name = "BtnSetPWD"
        Me.BtnSetPWD.Size = New System.Drawing.Size(76, 23)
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.TxtSetDND7)
        Me.Panel1.Controls.Add(Me.TxtSetDND6)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.TxtSetDND5)
        Me.Panel1.Controls.Add(Me.TxtSetDND4)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.BtnSetDN)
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
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(6, 71)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(461, 46)
        Me.Panel1.TabIndex = 8
        Me.Panel1.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(390, 89)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(35, 12)
        Me.Label29.TabIndex = 88
        Me.Label29.Text = "kvarh"
        '
        'TxtSetDND7
        '
        Me.TxtSetDND7.Location = New System.Drawing.Point(319, 86)
        Me.TxtSetDND7.Name = "TxtSetDND7"
        Me.TxtSetDND7.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND7.TabIndex = 86
        '
        'TxtSetDND6
        '
        Me.TxtSetDND6.Location = New System.Drawing.Point(319, 63)
        Me.TxtSetDND6.Name = "TxtSetDND6"
        Me.TxtSetDND6.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND6.TabIndex = 85
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(169, 92)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(23, 12)
        Me.Label27.TabIndex = 84
        Me.Label27.Text = "kWh"
        '
        'TxtSetDND5
        '
        Me.TxtSetDND5.Location = New System.Drawing.Point(319, 35)
        Me.TxtSetDND5.Name = "TxtSetDND5"
        Me.TxtSetDND5.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND5.TabIndex = 81
        '
        'TxtSetDND4
        '
        Me.TxtSetDND4.Location = New System.Drawing.Point(99, 89)
        Me.TxtSetDND4.Name = "TxtSetDND4"
        Me.TxtSetDND4.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND4.TabIndex = 78
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(239, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 12)
        Me.Label8.TabIndex = 77
        Me.Label8.Text = "A相无功电能："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(169, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 12)
        Me.Label7.TabIndex = 79
        Me.Label7.Text = "kWh"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(390, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 12)
        Me.Label12.TabIndex = 82
        Me.Label12.Text = "kvarh"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(239, 67)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 12)
        Me.Label20.TabIndex = 80
        Me.Label20.Text = "B相无功电能："
        '
        'BtnSetDN
        '
        Me.BtnSetDN.Location = New System.Drawing.Point(259, 119)
        Me.BtnSetDN.Name = "BtnSetDN"
        Me.BtnSetDN.Size = New System.Drawing.Size(60, 24)
        Me.BtnSetDN.TabIndex = 76
        Me.BtnSetDN.Text = "清零"
        Me.BtnSetDN.UseVisualStyleBackColor = True
        Me.BtnSetDN.Visible = False
        '
        'BtnReadDND
        '
        Me.BtnReadDND.Location = New System.Drawing.Point(151, 119)
        Me.BtnReadDND.Name = "BtnReadDND"
        Me.BtnReadDND.Size = New System.Drawing.Size(60, 24)
        Me.BtnReadDND.TabIndex = 59
        Me.BtnReadDND.Text = "读取"
        Me.BtnReadDND.UseVisualStyleBackColor = True
        '
        'TxtSetDND0
        '
        Me.TxtSetDND0.Location = New System.Drawing.Point(99, 8)
        Me.TxtSetDND0.Name = "TxtSetDND0"
        Me.TxtSetDND0.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND0.TabIndex = 47
        '
        'TxtSetDND3
        '
        Me.TxtSetDND3.Location = New System.Drawing.Point(99, 62)
        Me.TxtSetDND3.Name = "TxtSetDND3"
        Me.TxtSetDND3.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND3.TabIndex = 74
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(169, 12)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(23, 12)
        Me.Label76.TabIndex = 48
        Me.Label76.Text = "kWh"
        '
        'TxtSetDND2
        '
        Me.TxtSetDND2.Location = New System.Drawing.Point(99, 35)
        Me.TxtSetDND2.Name = "TxtSetDND2"
        Me.TxtSetDND2.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND2.TabIndex = 71
        '
        'LblDN0
        '
        Me.LblDN0.AutoSize = True
        Me.LblDN0.Location = New System.Drawing.Point(1, 12)
        Me.LblDN0.Name = "LblDN0"
        Me.LblDN0.Size = New System.Drawing.Size(101, 12)
        Me.LblDN0.TabIndex = 46
        Me.LblDN0.Text = "进线总有功电能："
        '
        'TxtSetDND1
        '
        Me.TxtSetDND1.Location = New System.Drawing.Point(319, 7)
        Me.TxtSetDND1.Name = "TxtSetDND1"
        Me.TxtSetDND1.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND1.TabIndex = 68
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(390, 12)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(35, 12)
        Me.Label56.TabIndex = 75
        Me.Label56.Text = "kvarh"
        '
        'LblDN1
        '
        Me.LblDN1.AutoSize = True
        Me.LblDN1.Location = New System.Drawing.Point(19, 39)
        Me.LblDN1.Name = "LblDN1"
        Me.LblDN1.Size = New System.Drawing.Size(83, 12)
        Me.LblDN1.TabIndex = 67
        Me.LblDN1.Text = "A相有功电能："
        '
        'LblDN3
        '
        Me.LblDN3.AutoSize = True
        Me.LblDN3.Location = New System.Drawing.Point(221, 12)
        Me.LblDN3.Name = "LblDN3"
        Me.LblDN3.Size = New System.Drawing.Size(101, 12)
        Me.LblDN3.TabIndex = 73
        Me.LblDN3.Text = "进线总无功电能："
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(169, 39)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(23, 12)
        Me.Label60.TabIndex = 69
        Me.Label60.Text = "kWh"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(390, 39)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(35, 12)
        Me.Label58.TabIndex = 72
        Me.Label58.Text = "kvarh"
        '
        'LblDN2
        '
        Me.LblDN2.AutoSize = True
        Me.LblDN2.Location = New System.Drawing.Point(19, 66)
        Me.LblDN2.Name = "LblDN2"
        Me.LblDN2.Size = New System.Drawing.Size(83, 12)
        Me.LblDN2.TabIndex = 70
        Me.LblDN2.Text = "B相有功电能："
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(19, 93)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(83, 12)
        Me.Label26.TabIndex = 83
        Me.Label26.Text = "C相有功电能："
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(238, 92)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(83, 12)
        Me.Label28.TabIndex = 87
        Me.Label28.Text = "B相无功电能："
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(161, 12)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "请输入设置电能时所需密码："
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BtnSetCBB)
        Me.GroupBox2.Controls.Add(Me.BtnReadCBB)
        Me.GroupBox2.Controls.Add(Me.ChkZX0)
        Me.GroupBox2.Controls.Add(Me.ChkZX1)
        Me.GroupBox2.Controls.Add(Me.ChkZX2)
        Me.GroupBox2.Controls.Add(Me.ChkZX3)
        Me.GroupBox2.Location = New System.Drawing.Point(353, 11)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(436, 65)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "其他参数"
        '
        'BtnSetCBB
        '
        Me.BtnSetCBB.Location = New System.Drawing.Point(351, 37)
        Me.BtnSetCBB.Name = "BtnSetCBB"
        Me.BtnSetCBB.Size = New System.Drawing.Size(66, 22)
        Me.BtnSetCBB.TabIndex = 29
        Me.BtnSetCBB.Text = "设置"
        Me.BtnSetCBB.UseVisualStyleBackColor = True
        '
        'BtnReadCBB
        '
        Me.BtnReadCBB.Location = New System.Drawing.Point(351, 11)
        Me.BtnReadCBB.Name = "BtnReadCBB"
        Me.BtnReadCBB.Size = New System.Drawing.Size(66, 20)
        Me.BtnReadCBB.TabIndex = 28
        Me.BtnReadCBB.Text = "读取"
        Me.BtnReadCBB.UseVisualStyleBackColor = True
        '
        'ChkZX0
        '
        Me.ChkZX0.AutoSize = True
        Me.ChkZX0.Location = New System.Drawing.Point(15, 20)
        Me.ChkZX0.Name = "ChkZX0"
        Me.ChkZX0.Size = New System.Drawing.Size(144, 16)
        Me.ChkZX0.TabIndex = 26
        Me.ChkZX0.Text = "进线电参数乘电流变比"
        Me.ChkZX0.UseVisualStyleBackColor = True
        '
        'ChkZX1
        '
        Me.ChkZX1.AutoSize = True
        Me.ChkZX1.Location = New System.Drawing.Point(182, 20)
        Me.ChkZX1.Name = "ChkZX1"
        Me.ChkZX1.Size = New System.Drawing.Size(132, 16)
        Me.ChkZX1.TabIndex = 27
        Me.ChkZX1.Text = "进线电能乘电流变比"
        Me.ChkZX1.UseVisualStyleBackColor = True
        '
        'ChkZX2
        '
        Me.ChkZX2.AutoSize = True
        Me.ChkZX2.Location = New System.Drawing.Point(15, 39)
        Me.ChkZX2.Name = "ChkZX2"
        Me.ChkZX2.Size = New System.Drawing.Size(144, 16)
        Me.ChkZX2.TabIndex = 22
        Me.ChkZX2.Text = "出线电参数乘电流变比"
        Me.ChkZX2.UseVisualStyleBackColor = True
        '
        'ChkZX3
        '
        Me.ChkZX3.AutoSize = True
        Me.ChkZX3.Location = New System.Drawing.Point(182, 39)
        Me.ChkZX3.Name = "ChkZX3"
        Me.ChkZX3.Size = New System.Drawing.Size(132, 16)
        Me.ChkZX3.TabIndex = 23
        Me.ChkZX3.Text = "出线电能乘电流变比"
        Me.ChkZX3.UseVisualStyleBackColor = True
        '
        'Gpara
        '
        Me.Gpara.Controls.Add(Me.BtnSetPara)
        Me.Gpara.Controls.Add(Me.BtnReadPara)
        Me.Gpara.Controls.Add(Me.CmbSetVerfy3)
        Me.Gpara.Controls.Add(Me.Label38)
        Me.Gpara.Controls.Add(Me.CmbSetBTL3)
        Me.Gpara.Controls.Add(Me.Label39)
        Me.Gpara.Controls.Add(Me.CmbSetVerfy2)
        Me.Gpara.Controls.Add(Me.Label36)
        Me.Gpara.Controls.Add(Me.CmbSetBTL2)
        Me.Gpara.Controls.Add(Me.Label37)
        Me.Gpara.Controls.Add(Me.CmbSetVerfy1)
        Me.Gpara.Controls.Add(Me.Label11)
        Me.Gpara.Controls.Add(Me.CmbSetBTL1)
        Me.Gpara.Controls.Add(Me.Label23)
        Me.Gpara.Controls.Add(Me.TxtSetIbb)
        Me.Gpara.Controls.Add(Me.LblSetIBB)
        Me.Gpara.Controls.Add(Me.TxtSetUbb)
        Me.Gpara.Controls.Add(Me.LblSetUbb)
        Me.Gpara.Controls.Add(Me.CmbSetVerfy0)
        Me.Gpara.Controls.Add(Me.LblSetVerfy)
        Me.Gpara.Controls.Add(Me.CmbSetBTL0)
        Me.Gpara.Controls.Add(Me.LblSetBTL)
        Me.Gpara.Controls.Add(Me.TxtSetAddr)
        Me.Gpara.Controls.Add(Me.LblSetAddr)
        Me.Gpara.Location = New System.Drawing.Point(21, 9)
        Me.Gpara.Name = "Gpara"
        Me.Gpara.Size = New System.Drawing.Size(313, 377)
        Me.Gpara.TabIndex = 0
        Me.Gpara.TabStop = False
        Me.Gpara.Text = "基本参数配置"
        '
        'BtnSetPara
        '
        Me.BtnSetPara.Location = New System.Drawing.Point(179, 308)
        Me.BtnSetPara.Name = "BtnSetPara"
        Me.BtnSetPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetPara.TabIndex = 3
        Me.BtnSetPara.Text = "设置"
        Me.BtnSetPara.UseVisualStyleBackColor = True
        '
        'BtnReadPara
        '
        Me.BtnReadPara.Location = New System.Drawing.Point(61, 308)
        Me.BtnReadPara.Name = "BtnReadPara"
        Me.BtnReadPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadPara.TabIndex = 2
        Me.BtnReadPara.Text = "读取"
        Me.BtnReadPara.UseVisualStyleBackColor = True
        '
        'CmbSetVerfy3
        '
        Me.CmbSetVerfy3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy3.FormattingEnabled = True
        Me.CmbSetVerfy3.Location = New System.Drawing.Point(142, 226)
        Me.CmbSetVerfy3.Name = "CmbSetVerfy3"
        Me.CmbSetVerfy3.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetVerfy3.TabIndex = 21
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(29, 230)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(107, 12)
        Me.Label38.TabIndex = 20
        Me.Label38.Text = "下行通讯口4校验："
        '
        'CmbSetBTL3
        '
        Me.CmbSetBTL3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL3.FormattingEnabled = True
        Me.CmbSetBTL3.Location = New System.Drawing.Point(142, 199)
        Me.CmbSetBTL3.Name = "CmbSetBTL3"
        Me.CmbSetBTL3.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetBTL3.TabIndex = 19
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(17, 203)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(119, 12)
        Me.Label39.TabIndex = 18
        Me.Label39.Text = "下行通讯口4波特率："
        '
        'CmbSetVerfy2
        '
        Me.CmbSetVerfy2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy2.FormattingEnabled = True
        Me.CmbSetVerfy2.Location = New System.Drawing.Point(142, 172)
        Me.CmbSetVerfy2.Name = "CmbSetVerfy2"
        Me.CmbSetVerfy2.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetVerfy2.TabIndex = 17
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(29, 176)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(107, 12)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "下行通讯口3校验："
        '
        'CmbSetBTL2
        '
        Me.CmbSetBTL2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL2.FormattingEnabled = True
        Me.CmbSetBTL2.Location = New System.Drawing.Point(142, 146)
        Me.CmbSetBTL2.Name = "CmbSetBTL2"
        Me.CmbSetBTL2.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetBTL2.TabIndex = 15
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(17, 150)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(119, 12)
        Me.Label37.TabIndex = 14
        Me.Label37.Text = "下行通讯口3波特率："
        '
        'CmbSetVerfy1
        '
        Me.CmbSetVerfy1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy1.FormattingEnabled = True
        Me.CmbSetVerfy1.Location = New System.Drawing.Point(142, 121)
        Me.CmbSetVerfy1.Name = "CmbSetVerfy1"
        Me.CmbSetVerfy1.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetVerfy1.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(29, 125)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(107, 12)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "上行通讯口2校验："
        '
        'CmbSetBTL1
        '
        Me.CmbSetBTL1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL1.FormattingEnabled = True
        Me.CmbSetBTL1.Location = New System.Drawing.Point(142, 97)
        Me.CmbSetBTL1.Name = "CmbSetBTL1"
        Me.CmbSetBTL1.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetBTL1.TabIndex = 11
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(17, 101)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(119, 12)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "上行通讯口2波特率："
        '
        'TxtSetIbb
        '
        Me.TxtSetIbb.Location = New System.Drawing.Point(142, 278)
        Me.TxtSetIbb.Name = "TxtSetIbb"
        Me.TxtSetIbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb.TabIndex = 9
        Me.TxtSetIbb.Visible = False
        '
        'LblSetIBB
        '
        Me.LblSetIBB.AutoSize = True
        Me.LblSetIBB.Location = New System.Drawing.Point(23, 281)
        Me.LblSetIBB.Name = "LblSetIBB"
        Me.LblSetIBB.Size = New System.Drawing.Size(113, 12)
        Me.LblSetIBB.TabIndex = 8
        Me.LblSetIBB.Text = "电流变比(1～120)："
        Me.LblSetIBB.Visible = False
        '
        'TxtSetUbb
        '
        Me.TxtSetUbb.Location = New System.Drawing.Point(142, 251)
        Me.TxtSetUbb.Name = "TxtSetUbb"
        Me.TxtSetUbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetUbb.TabIndex = 7
        Me.TxtSetUbb.Visible = False
        '
        'LblSetUbb
        '
        Me.LblSetUbb.AutoSize = True
        Me.LblSetUbb.Location = New System.Drawing.Point(23, 254)
        Me.LblSetUbb.Name = "LblSetUbb"
        Me.LblSetUbb.Size = New System.Drawing.Size(113, 12)
        Me.LblSetUbb.TabIndex = 6
        Me.LblSetUbb.Text = "电压变比(1～100)："
        Me.LblSetUbb.Visible = False
        '
        'CmbSetVerfy0
        '
        Me.CmbSetVerfy0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy0.FormattingEnabled = True
        Me.CmbSetVerfy0.Location = New System.Drawing.Point(142, 71)
        Me.CmbSetVerfy0.Name = "CmbSetVerfy0"
        Me.CmbSetVerfy0.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetVerfy0.TabIndex = 5
        '
        'LblSetVerfy
        '
        Me.LblSetVerfy.AutoSize = True
        Me.LblSetVerfy.Location = New System.Drawing.Point(29, 75)
        Me.LblSetVerfy.Name = "LblSetVerfy"
        Me.LblSetVerfy.Size = New System.Drawing.Size(107, 12)
        Me.LblSetVerfy.TabIndex = 4
        Me.LblSetVerfy.Text = "上行通讯口1校验："
        '
        'CmbSetBTL0
        '
        Me.CmbSetBTL0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL0.FormattingEnabled = True
        Me.CmbSetBTL0.Location = New System.Drawing.Point(142, 47)
        Me.CmbSetBTL0.Name = "CmbSetBTL0"
        Me.CmbSetBTL0.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetBTL0.TabIndex = 3
        '
        'LblSetBTL
        '
        Me.LblSetBTL.AutoSize = True
        Me.LblSetBTL.Location = New System.Drawing.Point(17, 51)
        Me.LblSetBTL.Name = "LblSetBTL"
        Me.LblSetBTL.Size = New System.Drawing.Size(119, 12)
        Me.LblSetBTL.TabIndex = 2
        Me.LblSetBTL.Text = "上行通讯口1波特率："
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(142, 23)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 1
        '
        'LblSetAddr
        '
        Me.LblSetAddr.AutoSize = True
        Me.LblSetAddr.Location = New System.Drawing.Point(23, 29)
        Me.LblSetAddr.Name = "LblSetAddr"
        Me.LblSetAddr.Size = New System.Drawing.Size(113, 12)
        Me.LblSetAddr.TabIndex = 0
        Me.LblSetAddr.Text = "设备地址(1～247)："
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage7.Controls.Add(Me.GroupBox6)
        Me.TabPage7.Controls.Add(Me.Label10)
        Me.TabPage7.Controls.Add(Me.GroupBox5)
        Me.TabPage7.Controls.Add(Me.Label9)
        Me.TabPage7.Controls.Add(Me.GroupBox1)
        Me.TabPage7.Location = New System.Drawing.Point(4, 21)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(866, 472)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "出线参数设置"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TxtOutBB)
        Me.GroupBox6.Controls.Add(Me.DataGridView2)
        Me.GroupBox6.Controls.Add(Me.ChkAllBB)
        Me.GroupBox6.Controls.Add(Me.Button2)
        Me.GroupBox6.Controls.Add(Me.Button1)
        Me.GroupBox6.Location = New System.Drawing.Point(278, 49)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(271, 401)
        Me.GroupBox6.TabIndex = 135
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "出线电流变比："
        '
        'TxtOutBB
        '
        Me.TxtOutBB.Enabled = False
        Me.TxtOutBB.Location = New System.Drawing.Point(93, 370)
        Me.TxtOutBB.Name = "TxtOutBB"
        Me.TxtOutBB.Size = New System.Drawing.Size(57, 21)
        Me.TxtOutBB.TabIndex = 135
        Me.TxtOutBB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle25.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(6, 20)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowTemplate.Height = 23
        Me.DataGridView2.Size = New System.Drawing.Size(261, 343)
        Me.DataGridView2.TabIndex = 131
        '
        'ChkAllBB
        '
        Me.ChkAllBB.AutoSize = True
        Me.ChkAllBB.Location = New System.Drawing.Point(7, 372)
        Me.ChkAllBB.Name = "ChkAllBB"
        Me.ChkAllBB.Size = New System.Drawing.Size(90, 16)
        Me.ChkAllBB.TabIndex = 134
        Me.ChkAllBB.Text = "全部同值为:"
        Me.ChkAllBB.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(152, 369)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(54, 23)
        Me.Button2.TabIndex = 132
        Me.Button2.Text = "读取"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(211, 369)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(54, 23)
        Me.Button1.TabIndex = 133
        Me.Button1.Text = "设置"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(42, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(713, 12)
        Me.Label10.TabIndex = 134
        Me.Label10.Text = "勾选""全部同值为""后，请填写该复选框后的文本框，表示所有的电流量程或者电流变比或者电流对应的电压数据均设置为同一个数值。"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TxtOutU)
        Me.GroupBox5.Controls.Add(Me.ChkAllU)
        Me.GroupBox5.Controls.Add(Me.Button3)
        Me.GroupBox5.Controls.Add(Me.Button4)
        Me.GroupBox5.Controls.Add(Me.DataGridView3)
        Me.GroupBox5.Location = New System.Drawing.Point(553, 49)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(271, 401)
        Me.GroupBox5.TabIndex = 134
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "电压：1为A相电压,2为B相电压，3为C相电压"
        '
        'TxtOutU
        '
        Me.TxtOutU.Enabled = False
        Me.TxtOutU.Location = New System.Drawing.Point(83, 370)
        Me.TxtOutU.Name = "TxtOutU"
        Me.TxtOutU.Size = New System.Drawing.Size(57, 21)
        Me.TxtOutU.TabIndex = 136
        Me.TxtOutU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChkAllU
        '
        Me.ChkAllU.AutoSize = True
        Me.ChkAllU.Location = New System.Drawing.Point(1, 372)
        Me.ChkAllU.Name = "ChkAllU"
        Me.ChkAllU.Size = New System.Drawing.Size(90, 16)
        Me.ChkAllU.TabIndex = 135
        Me.ChkAllU.Text = "全部同值为:"
        Me.ChkAllU.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(207, 369)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(54, 23)
        Me.Button3.TabIndex = 134
        Me.Button3.Text = "设置"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(146, 369)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(54, 23)
        Me.Button4.TabIndex = 133
        Me.Button4.Text = "读取"
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridView3.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView3.Location = New System.Drawing.Point(4, 20)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.RowTemplate.Height = 23
        Me.DataGridView3.Size = New System.Drawing.Size(261, 343)
        Me.DataGridView3.TabIndex = 132
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(5, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(485, 12)
        Me.Label9.TabIndex = 133
        Me.Label9.Text = "注意：设置参数可直接编辑路数对应的单元格，每次对某一单元格编辑完成后请按回车键；"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtOutI)
        Me.GroupBox1.Controls.Add(Me.ChkAllI)
        Me.GroupBox1.Controls.Add(Me.BtnSetI)
        Me.GroupBox1.Controls.Add(Me.BtnReadI)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(271, 401)
        Me.GroupBox1.TabIndex = 132
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "出线电流量程(A)："
        '
        'TxtOutI
        '
        Me.TxtOutI.Enabled = False
        Me.TxtOutI.Location = New System.Drawing.Point(91, 370)
        Me.TxtOutI.Name = "TxtOutI"
        Me.TxtOutI.Size = New System.Drawing.Size(57, 21)
        Me.TxtOutI.TabIndex = 132
        Me.TxtOutI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChkAllI
        '
        Me.ChkAllI.AutoSize = True
        Me.ChkAllI.Location = New System.Drawing.Point(4, 372)
        Me.ChkAllI.Name = "ChkAllI"
        Me.ChkAllI.Size = New System.Drawing.Size(90, 16)
        Me.ChkAllI.TabIndex = 131
        Me.ChkAllI.Text = "全部同值为:"
        Me.ChkAllI.UseVisualStyleBackColor = True
        '
        'BtnSetI
        '
        Me.BtnSetI.Location = New System.Drawing.Point(210, 369)
        Me.BtnSetI.Name = "BtnSetI"
        Me.BtnSetI.Size = New System.Drawing.Size(54, 23)
        Me.BtnSetI.TabIndex = 130
        Me.BtnSetI.Text = "设置"
        '
        'BtnReadI
        '
        Me.BtnReadI.Location = New System.Drawing.Point(152, 369)
        Me.BtnReadI.Name = "BtnReadI"
        Me.BtnReadI.Size = New System.Drawing.Size(54, 23)
        Me.BtnReadI.TabIndex = 129
        Me.BtnReadI.Text = "读取"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle26.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(4, 20)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(261, 343)
        Me.DataGridView1.TabIndex = 128
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage11.Controls.Add(Me.Label57)
        Me.TabPage11.Controls.Add(Me.Label59)
        Me.TabPage11.Controls.Add(Me.GroupBox17)
        Me.TabPage11.Location = New System.Drawing.Point(4, 21)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(866, 472)
        Me.TabPage11.TabIndex = 4
        Me.TabPage11.Text = "电流零点屏蔽值"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.ForeColor = System.Drawing.Color.Red
        Me.Label57.Location = New System.Drawing.Point(42, 27)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(569, 12)
        Me.Label57.TabIndex = 137
        Me.Label57.Text = "勾选""全部同值为""后，请填写该复选框后的文本框，表示所有的电流零点屏蔽值数据均设置为同一个数值。"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.ForeColor = System.Drawing.Color.Red
        Me.Label59.Location = New System.Drawing.Point(5, 8)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(485, 12)
        Me.Label59.TabIndex = 136
        Me.Label59.Text = "注意：设置参数可直接编辑路数对应的单元格，每次对某一单元格编辑完成后请按回车键；"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.txtZZero)
        Me.GroupBox17.Controls.Add(Me.Label61)
        Me.GroupBox17.Controls.Add(Me.txtZero)
        Me.GroupBox17.Controls.Add(Me.ChkAllZero)
        Me.GroupBox17.Controls.Add(Me.BntWriteZero)
        Me.GroupBox17.Controls.Add(Me.BntReadZero)
        Me.GroupBox17.Controls.Add(Me.DataGridView4)
        Me.GroupBox17.Location = New System.Drawing.Point(3, 49)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(271, 401)
        Me.GroupBox17.TabIndex = 135
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "电流零点屏蔽值(A)："
        '
        'txtZZero
        '
        Me.txtZZero.Location = New System.Drawing.Point(119, 18)
        Me.txtZZero.Name = "txtZZero"
        Me.txtZZero.Size = New System.Drawing.Size(57, 21)
        Me.txtZZero.TabIndex = 138
        Me.txtZZero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.ForeColor = System.Drawing.Color.Red
        Me.Label61.Location = New System.Drawing.Point(6, 22)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(113, 12)
        Me.Label61.TabIndex = 137
        Me.Label61.Text = "电流零点屏蔽值(A):"
        '
        'txtZero
        '
        Me.txtZero.Enabled = False
        Me.txtZero.Location = New System.Drawing.Point(91, 370)
        Me.txtZero.Name = "txtZero"
        Me.txtZero.Size = New System.Drawing.Size(57, 21)
        Me.txtZero.TabIndex = 132
        Me.txtZero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChkAllZero
        '
        Me.ChkAllZero.AutoSize = True
        Me.ChkAllZero.Location = New System.Drawing.Point(4, 372)
        Me.ChkAllZero.Name = "ChkAllZero"
        Me.ChkAllZero.Size = New System.Drawing.Size(90, 16)
        Me.ChkAllZero.TabIndex = 131
        Me.ChkAllZero.Text = "全部同值为:"
        Me.ChkAllZero.UseVisualStyleBackColor = True
        '
        'BntWriteZero
        '
        Me.BntWriteZero.Location = New System.Drawing.Point(210, 369)
        Me.BntWriteZero.Name = "BntWriteZero"
        Me.BntWriteZero.Size = New System.Drawing.Size(54, 23)
        Me.BntWriteZero.TabIndex = 130
        Me.BntWriteZero.Text = "设置"
        '
        'BntReadZero
        '
        Me.BntReadZero.Location = New System.Drawing.Point(152, 369)
        Me.BntReadZero.Name = "BntReadZero"
        Me.BntReadZero.Size = New System.Drawing.Size(54, 23)
        Me.BntReadZero.TabIndex = 129
        Me.BntReadZero.Text = "读取"
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle19.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView4.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridView4.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView4.Location = New System.Drawing.Point(4, 42)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowTemplate.Height = 23
        Me.DataGridView4.Size = New System.Drawing.Size(261, 321)
        Me.DataGridView4.TabIndex = 128
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage8.Controls.Add(Me.GroupBox14)
        Me.TabPage8.Controls.Add(Me.GKGOut)
        Me.TabPage8.Controls.Add(Me.GroupBox7)
        Me.TabPage8.Location = New System.Drawing.Point(4, 21)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(866, 472)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "开关量输入、功率正负状态等"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.GroupBox16)
        Me.GroupBox14.Controls.Add(Me.GroupBox15)
        Me.GroupBox14.Controls.Add(Me.CmdReadZT)
        Me.GroupBox14.Location = New System.Drawing.Point(260, 349)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(442, 107)
        Me.GroupBox14.TabIndex = 143
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "开关量模块通讯指示"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.RadioButton7)
        Me.GroupBox16.Controls.Add(Me.RadTX_2)
        Me.GroupBox16.Location = New System.Drawing.Point(171, 34)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(130, 45)
        Me.GroupBox16.TabIndex = 71
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "第二路"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(70, 17)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton7.TabIndex = 1
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "失败"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadTX_2
        '
        Me.RadTX_2.AutoSize = True
        Me.RadTX_2.Location = New System.Drawing.Point(14, 17)
        Me.RadTX_2.Name = "RadTX_2"
        Me.RadTX_2.Size = New System.Drawing.Size(47, 16)
        Me.RadTX_2.TabIndex = 0
        Me.RadTX_2.TabStop = True
        Me.RadTX_2.Text = "成功"
        Me.RadTX_2.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.RadioButton6)
        Me.GroupBox15.Controls.Add(Me.RadTX_1)
        Me.GroupBox15.Location = New System.Drawing.Point(21, 34)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(130, 45)
        Me.GroupBox15.TabIndex = 70
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "第一路"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(70, 17)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton6.TabIndex = 1
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "失败"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadTX_1
        '
        Me.RadTX_1.AutoSize = True
        Me.RadTX_1.Location = New System.Drawing.Point(14, 17)
        Me.RadTX_1.Name = "RadTX_1"
        Me.RadTX_1.Size = New System.Drawing.Size(47, 16)
        Me.RadTX_1.TabIndex = 0
        Me.RadTX_1.TabStop = True
        Me.RadTX_1.Text = "成功"
        Me.RadTX_1.UseVisualStyleBackColor = True
        '
        'CmdReadZT
        '
        Me.CmdReadZT.Location = New System.Drawing.Point(323, 45)
        Me.CmdReadZT.Name = "CmdReadZT"
        Me.CmdReadZT.Size = New System.Drawing.Size(75, 23)
        Me.CmdReadZT.TabIndex = 68
        Me.CmdReadZT.Text = "读取"
        Me.CmdReadZT.UseVisualStyleBackColor = True
        '
        'GKGOut
        '
        Me.GKGOut.Controls.Add(Me.BtnJDQ)
        Me.GKGOut.Controls.Add(Me.Label34)
        Me.GKGOut.Controls.Add(Me.Label24)
        Me.GKGOut.Controls.Add(Me.POutOn0)
        Me.GKGOut.Controls.Add(Me.POutOff0)
        Me.GKGOut.Location = New System.Drawing.Point(9, 346)
        Me.GKGOut.Name = "GKGOut"
        Me.GKGOut.Size = New System.Drawing.Size(226, 107)
        Me.GKGOut.TabIndex = 142
        Me.GKGOut.TabStop = False
        Me.GKGOut.Text = "继电器输出状态"
        '
        'BtnJDQ
        '
        Me.BtnJDQ.Location = New System.Drawing.Point(120, 37)
        Me.BtnJDQ.Name = "BtnJDQ"
        Me.BtnJDQ.Size = New System.Drawing.Size(75, 23)
        Me.BtnJDQ.TabIndex = 68
        Me.BtnJDQ.Text = "读取"
        Me.BtnJDQ.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(11, 63)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(209, 12)
        Me.Label34.TabIndex = 67
        Me.Label34.Text = "注意：点击开关量图片可改变开关状态"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(15, 48)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 12)
        Me.Label24.TabIndex = 58
        Me.Label24.Text = "DO0:"
        '
        'POutOn0
        '
        Me.POutOn0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.POutOn0.Image = CType(resources.GetObject("POutOn0.Image"), System.Drawing.Image)
        Me.POutOn0.Location = New System.Drawing.Point(50, 37)
        Me.POutOn0.Name = "POutOn0"
        Me.POutOn0.Size = New System.Drawing.Size(55, 23)
        Me.POutOn0.TabIndex = 65
        Me.POutOn0.TabStop = False
        Me.POutOn0.Visible = False
        '
        'POutOff0
        '
        Me.POutOff0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.POutOff0.Image = CType(resources.GetObject("POutOff0.Image"), System.Drawing.Image)
        Me.POutOff0.Location = New System.Drawing.Point(50, 37)
        Me.POutOff0.Name = "POutOff0"
        Me.POutOff0.Size = New System.Drawing.Size(55, 23)
        Me.POutOff0.TabIndex = 59
        Me.POutOff0.TabStop = False
        Me.POutOff0.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label25)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.BtnReadKG)
        Me.GroupBox7.Controls.Add(Me.CBDL)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(826, 337)
        Me.GroupBox7.TabIndex = 141
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "开关量输入状态、出线功率状态、相序"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(32, 305)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(257, 12)
        Me.Label25.TabIndex = 144
        Me.Label25.Text = "相序选中表示相序错误，不选中表示相序正确。"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(32, 286)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(209, 12)
        Me.Label22.TabIndex = 143
        Me.Label22.Text = "出线功率选中为负值，不选中为正值；"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 267)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(281, 12)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = "注意：开关量输入状态选中为闭合，不选中为断开；"
        '
        'BtnReadKG
        '
        Me.BtnReadKG.Location = New System.Drawing.Point(333, 266)
        Me.BtnReadKG.Name = "BtnReadKG"
        Me.BtnReadKG.Size = New System.Drawing.Size(99, 38)
        Me.BtnReadKG.TabIndex = 140
        Me.BtnReadKG.Text = "读取"
        Me.BtnReadKG.UseVisualStyleBackColor = True
        '
        'CBDL
        '
        Me.CBDL.CheckOnClick = True
        Me.CBDL.FormattingEnabled = True
        Me.CBDL.Location = New System.Drawing.Point(6, 16)
        Me.CBDL.MultiColumn = True
        Me.CBDL.Name = "CBDL"
        Me.CBDL.Size = New System.Drawing.Size(814, 244)
        Me.CBDL.TabIndex = 139
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage9.Controls.Add(Me.GroupBox10)
        Me.TabPage9.Controls.Add(Me.GroupBox9)
        Me.TabPage9.Controls.Add(Me.ListView1)
        Me.TabPage9.Location = New System.Drawing.Point(4, 21)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(866, 472)
        Me.TabPage9.TabIndex = 3
        Me.TabPage9.Text = "冻结数据"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label48)
        Me.GroupBox10.Controls.Add(Me.CmbHour)
        Me.GroupBox10.Controls.Add(Me.CmbDay)
        Me.GroupBox10.Controls.Add(Me.CmbMonth)
        Me.GroupBox10.Controls.Add(Me.Label47)
        Me.GroupBox10.Controls.Add(Me.Label46)
        Me.GroupBox10.Controls.Add(Me.CmbYear)
        Me.GroupBox10.Controls.Add(Me.Label45)
        Me.GroupBox10.Controls.Add(Me.BtnReadCold2)
        Me.GroupBox10.Controls.Add(Me.Label44)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 121)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(283, 112)
        Me.GroupBox10.TabIndex = 15
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "第二种"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(263, 54)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(17, 12)
        Me.Label48.TabIndex = 11
        Me.Label48.Text = "时"
        '
        'CmbHour
        '
        Me.CmbHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHour.FormattingEnabled = True
        Me.CmbHour.Location = New System.Drawing.Point(215, 51)
        Me.CmbHour.Name = "CmbHour"
        Me.CmbHour.Size = New System.Drawing.Size(50, 20)
        Me.CmbHour.TabIndex = 10
        '
        'CmbDay
        '
        Me.CmbDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDay.FormattingEnabled = True
        Me.CmbDay.Location = New System.Drawing.Point(146, 51)
        Me.CmbDay.Name = "CmbDay"
        Me.CmbDay.Size = New System.Drawing.Size(50, 20)
        Me.CmbDay.TabIndex = 9
        '
        'CmbMonth
        '
        Me.CmbMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMonth.FormattingEnabled = True
        Me.CmbMonth.Location = New System.Drawing.Point(73, 51)
        Me.CmbMonth.Name = "CmbMonth"
        Me.CmbMonth.Size = New System.Drawing.Size(50, 20)
        Me.CmbMonth.TabIndex = 8
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(194, 54)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(17, 12)
        Me.Label47.TabIndex = 7
        Me.Label47.Text = "日"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(123, 54)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(17, 12)
        Me.Label46.TabIndex = 5
        Me.Label46.Text = "月"
        '
        'CmbYear
        '
        Me.CmbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbYear.FormattingEnabled = True
        Me.CmbYear.Location = New System.Drawing.Point(6, 51)
        Me.CmbYear.Name = "CmbYear"
        Me.CmbYear.Size = New System.Drawing.Size(50, 20)
        Me.CmbYear.TabIndex = 4
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(53, 54)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(17, 12)
        Me.Label45.TabIndex = 3
        Me.Label45.Text = "年"
        '
        'BtnReadCold2
        '
        Me.BtnReadCold2.Location = New System.Drawing.Point(98, 77)
        Me.BtnReadCold2.Name = "BtnReadCold2"
        Me.BtnReadCold2.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadCold2.TabIndex = 2
        Me.BtnReadCold2.Text = "读取"
        Me.BtnReadCold2.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 26)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(101, 12)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "读取数据时间点："
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.BtnReadCold1)
        Me.GroupBox9.Controls.Add(Me.TxtCount)
        Me.GroupBox9.Controls.Add(Me.Label43)
        Me.GroupBox9.Location = New System.Drawing.Point(3, 16)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(283, 88)
        Me.GroupBox9.TabIndex = 14
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "第一种"
        '
        'BtnReadCold1
        '
        Me.BtnReadCold1.Location = New System.Drawing.Point(107, 47)
        Me.BtnReadCold1.Name = "BtnReadCold1"
        Me.BtnReadCold1.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadCold1.TabIndex = 2
        Me.BtnReadCold1.Text = "读取"
        Me.BtnReadCold1.UseVisualStyleBackColor = True
        '
        'TxtCount
        '
        Me.TxtCount.Location = New System.Drawing.Point(149, 20)
        Me.TxtCount.Name = "TxtCount"
        Me.TxtCount.Size = New System.Drawing.Size(100, 21)
        Me.TxtCount.TabIndex = 1
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 26)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(137, 12)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "读取数据条数(1-8784)："
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(292, 3)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(524, 450)
        Me.ListView1.TabIndex = 13
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(882, 508)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "参数采集"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage10)
        Me.TabControl2.Location = New System.Drawing.Point(6, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(822, 450)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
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
        Me.TabPage4.Size = New System.Drawing.Size(814, 425)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "基本电参数"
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
        Me.LvDN.Size = New System.Drawing.Size(391, 269)
        Me.LvDN.TabIndex = 116
        Me.LvDN.UseCompatibleStateImageBehavior = False
        Me.LvDN.View = System.Windows.Forms.View.Details
        '
        'BtnQuery
        '
        Me.BtnQuery.AutoSize = True
        Me.BtnQuery.Location = New System.Drawing.Point(502, 348)
        Me.BtnQuery.Name = "BtnQuery"
        Me.BtnQuery.Size = New System.Drawing.Size(113, 12)
        Me.BtnQuery.TabIndex = 115
        Me.BtnQuery.TabStop = True
        Me.BtnQuery.Text = "历史数据查询和导出"
        '
        'BtnManual
        '
        Me.BtnManual.Location = New System.Drawing.Point(421, 304)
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
        Me.GSave.Location = New System.Drawing.Point(418, 363)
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
        Me.ChkSave.Location = New System.Drawing.Point(418, 347)
        Me.ChkSave.Name = "ChkSave"
        Me.ChkSave.Size = New System.Drawing.Size(72, 16)
        Me.ChkSave.TabIndex = 111
        Me.ChkSave.Text = "启动存储"
        Me.ChkSave.UseVisualStyleBackColor = True
        '
        'BtnStopGather
        '
        Me.BtnStopGather.Location = New System.Drawing.Point(701, 304)
        Me.BtnStopGather.Name = "BtnStopGather"
        Me.BtnStopGather.Size = New System.Drawing.Size(98, 29)
        Me.BtnStopGather.TabIndex = 110
        Me.BtnStopGather.Text = "停止自动采集"
        Me.BtnStopGather.UseVisualStyleBackColor = True
        '
        'BtnStartGather
        '
        Me.BtnStartGather.Location = New System.Drawing.Point(597, 304)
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
        Me.LVDCS.Size = New System.Drawing.Size(405, 390)
        Me.LVDCS.TabIndex = 12
        Me.LVDCS.UseCompatibleStateImageBehavior = False
        Me.LVDCS.View = System.Windows.Forms.View.Details
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage6.Controls.Add(Me.CmbParaType)
        Me.TabPage6.Controls.Add(Me.BtnReadDCSSJ)
        Me.TabPage6.Controls.Add(Me.LblSJDCS)
        Me.TabPage6.Controls.Add(Me.LV)
        Me.TabPage6.Location = New System.Drawing.Point(4, 21)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(814, 425)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "出线参数"
        '
        'CmbParaType
        '
        Me.CmbParaType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbParaType.FormattingEnabled = True
        Me.CmbParaType.Location = New System.Drawing.Point(14, 38)
        Me.CmbParaType.Name = "CmbParaType"
        Me.CmbParaType.Size = New System.Drawing.Size(160, 20)
        Me.CmbParaType.TabIndex = 122
        '
        'BtnReadDCSSJ
        '
        Me.BtnReadDCSSJ.Location = New System.Drawing.Point(27, 76)
        Me.BtnReadDCSSJ.Name = "BtnReadDCSSJ"
        Me.BtnReadDCSSJ.Size = New System.Drawing.Size(124, 34)
        Me.BtnReadDCSSJ.TabIndex = 121
        Me.BtnReadDCSSJ.Text = "读取"
        Me.BtnReadDCSSJ.UseVisualStyleBackColor = True
        '
        'LblSJDCS
        '
        Me.LblSJDCS.AutoSize = True
        Me.LblSJDCS.Location = New System.Drawing.Point(12, 19)
        Me.LblSJDCS.Name = "LblSJDCS"
        Me.LblSJDCS.Size = New System.Drawing.Size(89, 12)
        Me.LblSJDCS.TabIndex = 118
        Me.LblSJDCS.Text = "出线参数类型："
        '
        'LV
        '
        Me.LV.BackColor = System.Drawing.Color.White
        Me.LV.FullRowSelect = True
        Me.LV.GridLines = True
        Me.LV.Location = New System.Drawing.Point(194, 5)
        Me.LV.Name = "LV"
        Me.LV.Size = New System.Drawing.Size(573, 408)
        Me.LV.TabIndex = 13
        Me.LV.UseCompatibleStateImageBehavior = False
        Me.LV.View = System.Windows.Forms.View.Details
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage10.Controls.Add(Me.CmdReadXL_Out)
        Me.TabPage10.Controls.Add(Me.CmdReadXL_In)
        Me.TabPage10.Controls.Add(Me.LVXL)
        Me.TabPage10.Location = New System.Drawing.Point(4, 21)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(814, 425)
        Me.TabPage10.TabIndex = 3
        Me.TabPage10.Text = "需量参数"
        '
        'CmdReadXL_Out
        '
        Me.CmdReadXL_Out.Location = New System.Drawing.Point(37, 136)
        Me.CmdReadXL_Out.Name = "CmdReadXL_Out"
        Me.CmdReadXL_Out.Size = New System.Drawing.Size(137, 34)
        Me.CmdReadXL_Out.TabIndex = 124
        Me.CmdReadXL_Out.Text = "读出线电流功率需量"
        Me.CmdReadXL_Out.UseVisualStyleBackColor = True
        '
        'CmdReadXL_In
        '
        Me.CmdReadXL_In.Location = New System.Drawing.Point(37, 70)
        Me.CmdReadXL_In.Name = "CmdReadXL_In"
        Me.CmdReadXL_In.Size = New System.Drawing.Size(137, 34)
        Me.CmdReadXL_In.TabIndex = 123
        Me.CmdReadXL_In.Text = "读进线电流功率需量"
        Me.CmdReadXL_In.UseVisualStyleBackColor = True
        '
        'LVXL
        '
        Me.LVXL.BackColor = System.Drawing.Color.White
        Me.LVXL.FullRowSelect = True
        Me.LVXL.GridLines = True
        Me.LVXL.Location = New System.Drawing.Point(204, 8)
        Me.LVXL.Name = "LVXL"
        Me.LVXL.Size = New System.Drawing.Size(573, 408)
        Me.LVXL.TabIndex = 122
        Me.LVXL.UseCompatibleStateImageBehavior = False
        Me.LVXL.View = System.Windows.Forms.View.Details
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
        Me.TxtPause.Text = "0.5"
        Me.TxtPause.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TimerSave
        '
        Me.TimerSave.Interval = 60000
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 12)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "通讯延时等待时间："
        '
        'TimReadData
        '
        Me.TimReadData.Interval = 4000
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
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'TimSearchData
        '
        Me.TimSearchData.Interval = 2000
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TL1, Me.TL2, Me.TL3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 601)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1076, 22)
        Me.StatusStrip1.TabIndex = 112
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(693, 21)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel1.TabIndex = 114
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "查看报文"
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
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Frm84
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1076, 623)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm84"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "交流主机MODBUS协议(84路电表)"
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
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.Gtime208.ResumeLayout(False)
        Me.Gtime208.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Gpara.ResumeLayout(False)
        Me.Gpara.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GKGOut.ResumeLayout(False)
        Me.GKGOut.PerformLayout()
        CType(Me.POutOn0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POutOff0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GSave.ResumeLayout(False)
        Me.GSave.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
