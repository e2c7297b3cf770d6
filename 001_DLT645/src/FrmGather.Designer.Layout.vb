Partial Class FrmGather
    Inherits System.Windows.Forms.Form

    'NOTE: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGather))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbAddr = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnInput = New System.Windows.Forms.Button()
        Me.BtnOutPut = New System.Windows.Forms.Button()
        Me.BtnReadData = New System.Windows.Forms.Button()
        Me.BtnOdata = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LblInf = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ChkGB = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GrpDataIn = New System.Windows.Forms.GroupBox()
        Me.GrpType5 = New System.Windows.Forms.GroupBox()
        Me.TxtDataIn2 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker5 = New System.Windows.Forms.DateTimePicker()
        Me.GrpType4 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.GrpType3 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.LabDataInfo2 = New System.Windows.Forms.Label()
        Me.LabDataInfo = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GrpType2 = New System.Windows.Forms.GroupBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.BtnSetQX1 = New System.Windows.Forms.Button()
        Me.CmdSet = New System.Windows.Forms.Button()
        Me.GrpType1 = New System.Windows.Forms.GroupBox()
        Me.TxtDataIn1 = New System.Windows.Forms.TextBox()
        Me.BtnSetData = New System.Windows.Forms.Button()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.BtnDelAll = New System.Windows.Forms.Button()
        Me.GrpType6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.RadBit3_1_YG = New System.Windows.Forms.RadioButton()
        Me.RadBit3_0_YG = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.RadBit2_1_YG = New System.Windows.Forms.RadioButton()
        Me.RadBit2_0_YG = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RadBit1_1_YG = New System.Windows.Forms.RadioButton()
        Me.RadBit1_0_YG = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RadBit0_1_YG = New System.Windows.Forms.RadioButton()
        Me.RadBit0_0_YG = New System.Windows.Forms.RadioButton()
        Me.GrpDataIn0 = New System.Windows.Forms.GroupBox()
        Me.GrpType11 = New System.Windows.Forms.GroupBox()
        Me.Chk7_DJ = New System.Windows.Forms.CheckBox()
        Me.Chk6_DJ = New System.Windows.Forms.CheckBox()
        Me.Chk5_DJ = New System.Windows.Forms.CheckBox()
        Me.Chk4_DJ = New System.Windows.Forms.CheckBox()
        Me.Chk3_DJ = New System.Windows.Forms.CheckBox()
        Me.Chk2_DJ = New System.Windows.Forms.CheckBox()
        Me.Chk1_DJ = New System.Windows.Forms.CheckBox()
        Me.Chk0_DJ = New System.Windows.Forms.CheckBox()
        Me.GrpType10 = New System.Windows.Forms.GroupBox()
        Me.Chk7_FH = New System.Windows.Forms.CheckBox()
        Me.Chk6_FH = New System.Windows.Forms.CheckBox()
        Me.Chk5_FH = New System.Windows.Forms.CheckBox()
        Me.Chk4_FH = New System.Windows.Forms.CheckBox()
        Me.Chk3_FH = New System.Windows.Forms.CheckBox()
        Me.Chk2_FH = New System.Windows.Forms.CheckBox()
        Me.Chk1_FH = New System.Windows.Forms.CheckBox()
        Me.Chk0_FH = New System.Windows.Forms.CheckBox()
        Me.BtnQXSet0 = New System.Windows.Forms.Button()
        Me.BtnSet0 = New System.Windows.Forms.Button()
        Me.GrpType9 = New System.Windows.Forms.GroupBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.Chk6_ZR = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.Chk5_ZR = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.Chk4_ZR = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.Chk3_ZR = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.Chk2_ZR = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.Chk1_ZR = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.Chk0_ZR = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GrpType7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.RadBit7_1_WG = New System.Windows.Forms.RadioButton()
        Me.RadBit7_0_WG = New System.Windows.Forms.RadioButton()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.RadBit6_1_WG = New System.Windows.Forms.RadioButton()
        Me.RadBit6_0_WG = New System.Windows.Forms.RadioButton()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.RadBit5_1_WG = New System.Windows.Forms.RadioButton()
        Me.RadBit5_0_WG = New System.Windows.Forms.RadioButton()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.RadBit4_1_WG = New System.Windows.Forms.RadioButton()
        Me.RadBit4_0_WG = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.RadBit3_1_WG = New System.Windows.Forms.RadioButton()
        Me.RadBit3_0_WG = New System.Windows.Forms.RadioButton()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.RadBit2_1_WG = New System.Windows.Forms.RadioButton()
        Me.RadBit2_0_WG = New System.Windows.Forms.RadioButton()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RadBit1_1_WG = New System.Windows.Forms.RadioButton()
        Me.RadBit1_0_WG = New System.Windows.Forms.RadioButton()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.RadBit0_1_WG = New System.Windows.Forms.RadioButton()
        Me.RadBit0_0_WG = New System.Windows.Forms.RadioButton()
        Me.GrpType8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.RadBit6_BTL = New System.Windows.Forms.RadioButton()
        Me.RadBit5_BTL = New System.Windows.Forms.RadioButton()
        Me.RadBit4_BTL = New System.Windows.Forms.RadioButton()
        Me.RadBit3_BTL = New System.Windows.Forms.RadioButton()
        Me.RadBit2_BTL = New System.Windows.Forms.RadioButton()
        Me.RadBit1_BTL = New System.Windows.Forms.RadioButton()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.CmdStopData = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GrpDataIn.SuspendLayout()
        Me.GrpType5.SuspendLayout()
        Me.GrpType4.SuspendLayout()
        Me.GrpType3.SuspendLayout()
        Me.GrpType2.SuspendLayout()
        Me.GrpType1.SuspendLayout()
        Me.GrpType6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GrpDataIn0.SuspendLayout()
        Me.GrpType11.SuspendLayout()
        Me.GrpType10.SuspendLayout()
        Me.GrpType9.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GrpType7.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GrpType8.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(145, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "请选择需要检测的表地址："
        '
        'CmbAddr
        '
        Me.CmbAddr.BackColor = System.Drawing.Color.White
        Me.CmbAddr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAddr.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmbAddr.FormattingEnabled = True
        Me.CmbAddr.Location = New System.Drawing.Point(302, 6)
        Me.CmbAddr.Name = "CmbAddr"
        Me.CmbAddr.Size = New System.Drawing.Size(224, 20)
        Me.CmbAddr.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TreeView1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(266, 556)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "参数列表"
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.White
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(3, 25)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(260, 528)
        Me.TreeView1.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "home.ico")
        Me.ImageList1.Images.SetKeyName(1, "hammer.ico")
        Me.ImageList1.Images.SetKeyName(2, "googleads.g.doubleclick.net_favicon.ico")
        Me.ImageList1.Images.SetKeyName(3, "WebQQ.ico")
        Me.ImageList1.Images.SetKeyName(4, "Star.ico")
        Me.ImageList1.Images.SetKeyName(5, "T-ICOB.ICO")
        Me.ImageList1.Images.SetKeyName(6, "25.ico")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Location = New System.Drawing.Point(355, 31)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(653, 556)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "参数采集"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.LightGreen
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(3, 25)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightGreen
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.SkyBlue
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(647, 528)
        Me.DataGridView1.TabIndex = 12
        '
        'BtnAdd
        '
        Me.BtnAdd.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnAdd.Location = New System.Drawing.Point(272, 71)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(82, 31)
        Me.BtnAdd.TabIndex = 5
        Me.BtnAdd.Text = "增加>>"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnDel.Location = New System.Drawing.Point(272, 168)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(82, 31)
        Me.BtnDel.TabIndex = 6
        Me.BtnDel.Text = "<<删除"
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'BtnInput
        '
        Me.BtnInput.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnInput.Location = New System.Drawing.Point(272, 228)
        Me.BtnInput.Name = "BtnInput"
        Me.BtnInput.Size = New System.Drawing.Size(82, 31)
        Me.BtnInput.TabIndex = 7
        Me.BtnInput.Text = "导入抄表方案"
        Me.BtnInput.UseVisualStyleBackColor = True
        Me.BtnInput.Visible = False
        '
        'BtnOutPut
        '
        Me.BtnOutPut.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnOutPut.Location = New System.Drawing.Point(272, 305)
        Me.BtnOutPut.Name = "BtnOutPut"
        Me.BtnOutPut.Size = New System.Drawing.Size(82, 31)
        Me.BtnOutPut.TabIndex = 8
        Me.BtnOutPut.Text = "导出抄表方案"
        Me.BtnOutPut.UseVisualStyleBackColor = True
        Me.BtnOutPut.Visible = False
        '
        'BtnReadData
        '
        Me.BtnReadData.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnReadData.Location = New System.Drawing.Point(110, 634)
        Me.BtnReadData.Name = "BtnReadData"
        Me.BtnReadData.Size = New System.Drawing.Size(94, 37)
        Me.BtnReadData.TabIndex = 9
        Me.BtnReadData.Text = "抄读数据"
        Me.BtnReadData.UseVisualStyleBackColor = True
        '
        'BtnOdata
        '
        Me.BtnOdata.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnOdata.Location = New System.Drawing.Point(715, 634)
        Me.BtnOdata.Name = "BtnOdata"
        Me.BtnOdata.Size = New System.Drawing.Size(94, 37)
        Me.BtnOdata.TabIndex = 10
        Me.BtnOdata.Text = "导出数据"
        Me.BtnOdata.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(565, 634)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(94, 37)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "清除数据"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button2.Location = New System.Drawing.Point(870, 634)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(57, 37)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LblInf
        '
        Me.LblInf.Location = New System.Drawing.Point(293, 393)
        Me.LblInf.Name = "LblInf"
        Me.LblInf.Size = New System.Drawing.Size(91, 28)
        Me.LblInf.TabIndex = 14
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.TextBox3)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.GroupBox3.Location = New System.Drawing.Point(297, 447)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(71, 57)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "参数颜色说明"
        Me.GroupBox3.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.Label4.Location = New System.Drawing.Point(23, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 21)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "准备读的参数"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.SkyBlue
        Me.TextBox3.Enabled = False
        Me.TextBox3.Location = New System.Drawing.Point(4, 111)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(13, 29)
        Me.TextBox3.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.Label3.Location = New System.Drawing.Point(23, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 21)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "二级参数"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(4, 69)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(13, 29)
        Me.TextBox2.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.Label2.Location = New System.Drawing.Point(23, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 21)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "一级参数"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Wheat
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(4, 29)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(13, 29)
        Me.TextBox1.TabIndex = 0
        '
        'ChkGB
        '
        Me.ChkGB.AutoSize = True
        Me.ChkGB.Location = New System.Drawing.Point(632, 9)
        Me.ChkGB.Name = "ChkGB"
        Me.ChkGB.Size = New System.Drawing.Size(93, 25)
        Me.ChkGB.TabIndex = 16
        Me.ChkGB.Text = "广播通讯"
        Me.ChkGB.UseVisualStyleBackColor = True
        Me.ChkGB.Visible = False
        '
        'Timer1
        '
        '
        'GrpDataIn
        '
        Me.GrpDataIn.Controls.Add(Me.GrpType5)
        Me.GrpDataIn.Controls.Add(Me.GrpType4)
        Me.GrpDataIn.Controls.Add(Me.GrpType3)
        Me.GrpDataIn.Controls.Add(Me.LabDataInfo2)
        Me.GrpDataIn.Controls.Add(Me.LabDataInfo)
        Me.GrpDataIn.Controls.Add(Me.Label5)
        Me.GrpDataIn.Controls.Add(Me.GrpType2)
        Me.GrpDataIn.Controls.Add(Me.BtnSetQX1)
        Me.GrpDataIn.Controls.Add(Me.CmdSet)
        Me.GrpDataIn.Controls.Add(Me.GrpType1)
        Me.GrpDataIn.Location = New System.Drawing.Point(275, 128)
        Me.GrpDataIn.Name = "GrpDataIn"
        Me.GrpDataIn.Size = New System.Drawing.Size(366, 241)
        Me.GrpDataIn.TabIndex = 1
        Me.GrpDataIn.TabStop = False
        Me.GrpDataIn.Text = "请输入参数值"
        Me.GrpDataIn.Visible = False
        '
        'GrpType5
        '
        Me.GrpType5.Controls.Add(Me.TxtDataIn2)
        Me.GrpType5.Controls.Add(Me.DateTimePicker5)
        Me.GrpType5.Location = New System.Drawing.Point(144, 101)
        Me.GrpType5.Name = "GrpType5"
        Me.GrpType5.Size = New System.Drawing.Size(341, 73)
        Me.GrpType5.TabIndex = 8
        Me.GrpType5.TabStop = False
        Me.GrpType5.Text = "5日期表号"
        Me.GrpType5.Visible = False
        '
        'TxtDataIn2
        '
        Me.TxtDataIn2.Location = New System.Drawing.Point(183, 31)
        Me.TxtDataIn2.Name = "TxtDataIn2"
        Me.TxtDataIn2.Size = New System.Drawing.Size(115, 29)
        Me.TxtDataIn2.TabIndex = 6
        '
        'DateTimePicker5
        '
        Me.DateTimePicker5.Location = New System.Drawing.Point(30, 31)
        Me.DateTimePicker5.Name = "DateTimePicker5"
        Me.DateTimePicker5.Size = New System.Drawing.Size(147, 29)
        Me.DateTimePicker5.TabIndex = 5
        '
        'GrpType4
        '
        Me.GrpType4.Controls.Add(Me.DateTimePicker4)
        Me.GrpType4.Controls.Add(Me.DateTimePicker3)
        Me.GrpType4.Location = New System.Drawing.Point(49, 40)
        Me.GrpType4.Name = "GrpType4"
        Me.GrpType4.Size = New System.Drawing.Size(341, 73)
        Me.GrpType4.TabIndex = 7
        Me.GrpType4.TabStop = False
        Me.GrpType4.Text = "4日期时间"
        Me.GrpType4.Visible = False
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.CustomFormat = "HH:mm:ss"
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker4.Location = New System.Drawing.Point(182, 29)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.ShowUpDown = True
        Me.DateTimePicker4.Size = New System.Drawing.Size(101, 29)
        Me.DateTimePicker4.TabIndex = 5
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Location = New System.Drawing.Point(20, 30)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(147, 29)
        Me.DateTimePicker3.TabIndex = 4
        '
        'GrpType3
        '
        Me.GrpType3.Controls.Add(Me.DateTimePicker2)
        Me.GrpType3.Location = New System.Drawing.Point(178, 48)
        Me.GrpType3.Name = "GrpType3"
        Me.GrpType3.Size = New System.Drawing.Size(341, 73)
        Me.GrpType3.TabIndex = 5
        Me.GrpType3.TabStop = False
        Me.GrpType3.Text = "3时分秒"
        Me.GrpType3.Visible = False
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "HH:mm:ss"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(100, 28)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.ShowUpDown = True
        Me.DateTimePicker2.Size = New System.Drawing.Size(118, 29)
        Me.DateTimePicker2.TabIndex = 4
        '
        'LabDataInfo2
        '
        Me.LabDataInfo2.AutoSize = True
        Me.LabDataInfo2.Location = New System.Drawing.Point(104, 147)
        Me.LabDataInfo2.Name = "LabDataInfo2"
        Me.LabDataInfo2.Size = New System.Drawing.Size(42, 21)
        Me.LabDataInfo2.TabIndex = 6
        Me.LabDataInfo2.Text = "单位"
        '
        'LabDataInfo
        '
        Me.LabDataInfo.AutoSize = True
        Me.LabDataInfo.Location = New System.Drawing.Point(104, 116)
        Me.LabDataInfo.Name = "LabDataInfo"
        Me.LabDataInfo.Size = New System.Drawing.Size(42, 21)
        Me.LabDataInfo.TabIndex = 5
        Me.LabDataInfo.Text = "格式"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(45, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 21)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "说明："
        '
        'GrpType2
        '
        Me.GrpType2.Controls.Add(Me.DateTimePicker1)
        Me.GrpType2.Location = New System.Drawing.Point(193, 32)
        Me.GrpType2.Name = "GrpType2"
        Me.GrpType2.Size = New System.Drawing.Size(341, 73)
        Me.GrpType2.TabIndex = 3
        Me.GrpType2.TabStop = False
        Me.GrpType2.Text = "2日期"
        Me.GrpType2.Visible = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(73, 28)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(171, 29)
        Me.DateTimePicker1.TabIndex = 4
        '
        'BtnSetQX1
        '
        Me.BtnSetQX1.Location = New System.Drawing.Point(210, 187)
        Me.BtnSetQX1.Name = "BtnSetQX1"
        Me.BtnSetQX1.Size = New System.Drawing.Size(83, 36)
        Me.BtnSetQX1.TabIndex = 2
        Me.BtnSetQX1.Text = "取消"
        Me.BtnSetQX1.UseVisualStyleBackColor = True
        '
        'CmdSet
        '
        Me.CmdSet.Location = New System.Drawing.Point(87, 187)
        Me.CmdSet.Name = "CmdSet"
        Me.CmdSet.Size = New System.Drawing.Size(83, 36)
        Me.CmdSet.TabIndex = 1
        Me.CmdSet.Text = "确认"
        Me.CmdSet.UseVisualStyleBackColor = True
        '
        'GrpType1
        '
        Me.GrpType1.Controls.Add(Me.TxtDataIn1)
        Me.GrpType1.Location = New System.Drawing.Point(202, 16)
        Me.GrpType1.Name = "GrpType1"
        Me.GrpType1.Size = New System.Drawing.Size(341, 83)
        Me.GrpType1.TabIndex = 0
        Me.GrpType1.TabStop = False
        Me.GrpType1.Text = "1"
        Me.GrpType1.Visible = False
        '
        'TxtDataIn1
        '
        Me.TxtDataIn1.Location = New System.Drawing.Point(42, 36)
        Me.TxtDataIn1.Name = "TxtDataIn1"
        Me.TxtDataIn1.Size = New System.Drawing.Size(269, 29)
        Me.TxtDataIn1.TabIndex = 0
        '
        'BtnSetData
        '
        Me.BtnSetData.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnSetData.Location = New System.Drawing.Point(414, 634)
        Me.BtnSetData.Name = "BtnSetData"
        Me.BtnSetData.Size = New System.Drawing.Size(94, 37)
        Me.BtnSetData.TabIndex = 17
        Me.BtnSetData.Text = "设置数据"
        Me.BtnSetData.UseVisualStyleBackColor = True
        '
        'Timer2
        '
        '
        'BtnDelAll
        '
        Me.BtnDelAll.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnDelAll.Location = New System.Drawing.Point(272, 259)
        Me.BtnDelAll.Name = "BtnDelAll"
        Me.BtnDelAll.Size = New System.Drawing.Size(82, 31)
        Me.BtnDelAll.TabIndex = 33
        Me.BtnDelAll.Text = "<<全部删除"
        Me.BtnDelAll.UseVisualStyleBackColor = True
        '
        'GrpType6
        '
        Me.GrpType6.Controls.Add(Me.GroupBox8)
        Me.GrpType6.Controls.Add(Me.GroupBox7)
        Me.GrpType6.Controls.Add(Me.GroupBox6)
        Me.GrpType6.Controls.Add(Me.GroupBox5)
        Me.GrpType6.Controls.Add(Me.GroupBox4)
        Me.GrpType6.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.GrpType6.Location = New System.Drawing.Point(10, 47)
        Me.GrpType6.Name = "GrpType6"
        Me.GrpType6.Size = New System.Drawing.Size(636, 105)
        Me.GrpType6.TabIndex = 9
        Me.GrpType6.TabStop = False
        Me.GrpType6.Text = "有功组合方式特征字"
        Me.GrpType6.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label6)
        Me.GroupBox8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(29, 32)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(83, 54)
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Bit4-7"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "保留"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.RadBit3_1_YG)
        Me.GroupBox7.Controls.Add(Me.RadBit3_0_YG)
        Me.GroupBox7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(134, 32)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(106, 54)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Bit3(反向有功)"
        '
        'RadBit3_1_YG
        '
        Me.RadBit3_1_YG.AutoSize = True
        Me.RadBit3_1_YG.Location = New System.Drawing.Point(64, 23)
        Me.RadBit3_1_YG.Name = "RadBit3_1_YG"
        Me.RadBit3_1_YG.Size = New System.Drawing.Size(35, 16)
        Me.RadBit3_1_YG.TabIndex = 5
        Me.RadBit3_1_YG.Text = "减"
        Me.RadBit3_1_YG.UseVisualStyleBackColor = True
        '
        'RadBit3_0_YG
        '
        Me.RadBit3_0_YG.AutoSize = True
        Me.RadBit3_0_YG.Checked = True
        Me.RadBit3_0_YG.Location = New System.Drawing.Point(15, 23)
        Me.RadBit3_0_YG.Name = "RadBit3_0_YG"
        Me.RadBit3_0_YG.Size = New System.Drawing.Size(47, 16)
        Me.RadBit3_0_YG.TabIndex = 4
        Me.RadBit3_0_YG.TabStop = True
        Me.RadBit3_0_YG.Text = "不减"
        Me.RadBit3_0_YG.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RadBit2_1_YG)
        Me.GroupBox6.Controls.Add(Me.RadBit2_0_YG)
        Me.GroupBox6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(262, 32)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(106, 54)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Bit2(反向有功)"
        '
        'RadBit2_1_YG
        '
        Me.RadBit2_1_YG.AutoSize = True
        Me.RadBit2_1_YG.Location = New System.Drawing.Point(60, 24)
        Me.RadBit2_1_YG.Name = "RadBit2_1_YG"
        Me.RadBit2_1_YG.Size = New System.Drawing.Size(35, 16)
        Me.RadBit2_1_YG.TabIndex = 3
        Me.RadBit2_1_YG.Text = "加"
        Me.RadBit2_1_YG.UseVisualStyleBackColor = True
        '
        'RadBit2_0_YG
        '
        Me.RadBit2_0_YG.AutoSize = True
        Me.RadBit2_0_YG.Checked = True
        Me.RadBit2_0_YG.Location = New System.Drawing.Point(11, 24)
        Me.RadBit2_0_YG.Name = "RadBit2_0_YG"
        Me.RadBit2_0_YG.Size = New System.Drawing.Size(47, 16)
        Me.RadBit2_0_YG.TabIndex = 2
        Me.RadBit2_0_YG.TabStop = True
        Me.RadBit2_0_YG.Text = "不加"
        Me.RadBit2_0_YG.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RadBit1_1_YG)
        Me.GroupBox5.Controls.Add(Me.RadBit1_0_YG)
        Me.GroupBox5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(390, 32)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(106, 54)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Bit1(正向有功)"
        '
        'RadBit1_1_YG
        '
        Me.RadBit1_1_YG.AutoSize = True
        Me.RadBit1_1_YG.Location = New System.Drawing.Point(64, 24)
        Me.RadBit1_1_YG.Name = "RadBit1_1_YG"
        Me.RadBit1_1_YG.Size = New System.Drawing.Size(35, 16)
        Me.RadBit1_1_YG.TabIndex = 3
        Me.RadBit1_1_YG.Text = "减"
        Me.RadBit1_1_YG.UseVisualStyleBackColor = True
        '
        'RadBit1_0_YG
        '
        Me.RadBit1_0_YG.AutoSize = True
        Me.RadBit1_0_YG.Checked = True
        Me.RadBit1_0_YG.Location = New System.Drawing.Point(15, 24)
        Me.RadBit1_0_YG.Name = "RadBit1_0_YG"
        Me.RadBit1_0_YG.Size = New System.Drawing.Size(47, 16)
        Me.RadBit1_0_YG.TabIndex = 2
        Me.RadBit1_0_YG.TabStop = True
        Me.RadBit1_0_YG.Text = "不减"
        Me.RadBit1_0_YG.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadBit0_1_YG)
        Me.GroupBox4.Controls.Add(Me.RadBit0_0_YG)
        Me.GroupBox4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(518, 32)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(106, 54)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Bit0(正向有功)"
        '
        'RadBit0_1_YG
        '
        Me.RadBit0_1_YG.AutoSize = True
        Me.RadBit0_1_YG.Location = New System.Drawing.Point(60, 24)
        Me.RadBit0_1_YG.Name = "RadBit0_1_YG"
        Me.RadBit0_1_YG.Size = New System.Drawing.Size(35, 16)
        Me.RadBit0_1_YG.TabIndex = 1
        Me.RadBit0_1_YG.Text = "加"
        Me.RadBit0_1_YG.UseVisualStyleBackColor = True
        '
        'RadBit0_0_YG
        '
        Me.RadBit0_0_YG.AutoSize = True
        Me.RadBit0_0_YG.Checked = True
        Me.RadBit0_0_YG.Location = New System.Drawing.Point(11, 24)
        Me.RadBit0_0_YG.Name = "RadBit0_0_YG"
        Me.RadBit0_0_YG.Size = New System.Drawing.Size(47, 16)
        Me.RadBit0_0_YG.TabIndex = 0
        Me.RadBit0_0_YG.TabStop = True
        Me.RadBit0_0_YG.Text = "不加"
        Me.RadBit0_0_YG.UseVisualStyleBackColor = True
        '
        'GrpDataIn0
        '
        Me.GrpDataIn0.Controls.Add(Me.GrpType11)
        Me.GrpDataIn0.Controls.Add(Me.GrpType10)
        Me.GrpDataIn0.Controls.Add(Me.BtnQXSet0)
        Me.GrpDataIn0.Controls.Add(Me.BtnSet0)
        Me.GrpDataIn0.Controls.Add(Me.GrpType9)
        Me.GrpDataIn0.Controls.Add(Me.GrpType7)
        Me.GrpDataIn0.Controls.Add(Me.GrpType6)
        Me.GrpDataIn0.Controls.Add(Me.GrpType8)
        Me.GrpDataIn0.Location = New System.Drawing.Point(275, 108)
        Me.GrpDataIn0.Name = "GrpDataIn0"
        Me.GrpDataIn0.Size = New System.Drawing.Size(652, 246)
        Me.GrpDataIn0.TabIndex = 13
        Me.GrpDataIn0.TabStop = False
        Me.GrpDataIn0.Text = "请选择数值"
        Me.GrpDataIn0.Visible = False
        '
        'GrpType11
        '
        Me.GrpType11.Controls.Add(Me.Chk7_DJ)
        Me.GrpType11.Controls.Add(Me.Chk6_DJ)
        Me.GrpType11.Controls.Add(Me.Chk5_DJ)
        Me.GrpType11.Controls.Add(Me.Chk4_DJ)
        Me.GrpType11.Controls.Add(Me.Chk3_DJ)
        Me.GrpType11.Controls.Add(Me.Chk2_DJ)
        Me.GrpType11.Controls.Add(Me.Chk1_DJ)
        Me.GrpType11.Controls.Add(Me.Chk0_DJ)
        Me.GrpType11.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.GrpType11.Location = New System.Drawing.Point(55, 21)
        Me.GrpType11.Name = "GrpType11"
        Me.GrpType11.Size = New System.Drawing.Size(636, 146)
        Me.GrpType11.TabIndex = 14
        Me.GrpType11.TabStop = False
        Me.GrpType11.Text = "冻结记录特征字(选中代表记录，为选中代表不记录)"
        Me.GrpType11.Visible = False
        '
        'Chk7_DJ
        '
        Me.Chk7_DJ.AutoSize = True
        Me.Chk7_DJ.Location = New System.Drawing.Point(341, 105)
        Me.Chk7_DJ.Name = "Chk7_DJ"
        Me.Chk7_DJ.Size = New System.Drawing.Size(92, 24)
        Me.Chk7_DJ.TabIndex = 10
        Me.Chk7_DJ.Text = "保留(Bit7)"
        Me.Chk7_DJ.UseVisualStyleBackColor = True
        '
        'Chk6_DJ
        '
        Me.Chk6_DJ.AutoSize = True
        Me.Chk6_DJ.Location = New System.Drawing.Point(341, 78)
        Me.Chk6_DJ.Name = "Chk6_DJ"
        Me.Chk6_DJ.Size = New System.Drawing.Size(246, 24)
        Me.Chk6_DJ.TabIndex = 9
        Me.Chk6_DJ.Text = "反向有功最大需量及发送时间(Bit6)"
        Me.Chk6_DJ.UseVisualStyleBackColor = True
        '
        'Chk5_DJ
        '
        Me.Chk5_DJ.AutoSize = True
        Me.Chk5_DJ.Location = New System.Drawing.Point(341, 51)
        Me.Chk5_DJ.Name = "Chk5_DJ"
        Me.Chk5_DJ.Size = New System.Drawing.Size(246, 24)
        Me.Chk5_DJ.TabIndex = 8
        Me.Chk5_DJ.Text = "正向有功最大需量及发送时间(Bit5)"
        Me.Chk5_DJ.UseVisualStyleBackColor = True
        '
        'Chk4_DJ
        '
        Me.Chk4_DJ.AutoSize = True
        Me.Chk4_DJ.Location = New System.Drawing.Point(341, 24)
        Me.Chk4_DJ.Name = "Chk4_DJ"
        Me.Chk4_DJ.Size = New System.Drawing.Size(162, 24)
        Me.Chk4_DJ.TabIndex = 7
        Me.Chk4_DJ.Text = "四象限无功电能(Bit4)"
        Me.Chk4_DJ.UseVisualStyleBackColor = True
        '
        'Chk3_DJ
        '
        Me.Chk3_DJ.AutoSize = True
        Me.Chk3_DJ.Location = New System.Drawing.Point(112, 107)
        Me.Chk3_DJ.Name = "Chk3_DJ"
        Me.Chk3_DJ.Size = New System.Drawing.Size(156, 24)
        Me.Chk3_DJ.TabIndex = 6
        Me.Chk3_DJ.Text = "组合无功2电能(Bit3)"
        Me.Chk3_DJ.UseVisualStyleBackColor = True
        '
        'Chk2_DJ
        '
        Me.Chk2_DJ.AutoSize = True
        Me.Chk2_DJ.Location = New System.Drawing.Point(112, 80)
        Me.Chk2_DJ.Name = "Chk2_DJ"
        Me.Chk2_DJ.Size = New System.Drawing.Size(156, 24)
        Me.Chk2_DJ.TabIndex = 5
        Me.Chk2_DJ.Text = "组合无功1电能(Bit2)"
        Me.Chk2_DJ.UseVisualStyleBackColor = True
        '
        'Chk1_DJ
        '
        Me.Chk1_DJ.AutoSize = True
        Me.Chk1_DJ.Location = New System.Drawing.Point(112, 53)
        Me.Chk1_DJ.Name = "Chk1_DJ"
        Me.Chk1_DJ.Size = New System.Drawing.Size(148, 24)
        Me.Chk1_DJ.TabIndex = 4
        Me.Chk1_DJ.Text = "反向有功电能(Bit1)"
        Me.Chk1_DJ.UseVisualStyleBackColor = True
        '
        'Chk0_DJ
        '
        Me.Chk0_DJ.AutoSize = True
        Me.Chk0_DJ.Location = New System.Drawing.Point(112, 26)
        Me.Chk0_DJ.Name = "Chk0_DJ"
        Me.Chk0_DJ.Size = New System.Drawing.Size(148, 24)
        Me.Chk0_DJ.TabIndex = 3
        Me.Chk0_DJ.Text = "正向有功电能(Bit0)"
        Me.Chk0_DJ.UseVisualStyleBackColor = True
        '
        'GrpType10
        '
        Me.GrpType10.Controls.Add(Me.Chk7_FH)
        Me.GrpType10.Controls.Add(Me.Chk6_FH)
        Me.GrpType10.Controls.Add(Me.Chk5_FH)
        Me.GrpType10.Controls.Add(Me.Chk4_FH)
        Me.GrpType10.Controls.Add(Me.Chk3_FH)
        Me.GrpType10.Controls.Add(Me.Chk2_FH)
        Me.GrpType10.Controls.Add(Me.Chk1_FH)
        Me.GrpType10.Controls.Add(Me.Chk0_FH)
        Me.GrpType10.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.GrpType10.Location = New System.Drawing.Point(8, 40)
        Me.GrpType10.Name = "GrpType10"
        Me.GrpType10.Size = New System.Drawing.Size(636, 146)
        Me.GrpType10.TabIndex = 13
        Me.GrpType10.TabStop = False
        Me.GrpType10.Text = "负荷记录特征字(选中代表记录，为选中代表不记录)"
        Me.GrpType10.Visible = False
        '
        'Chk7_FH
        '
        Me.Chk7_FH.AutoSize = True
        Me.Chk7_FH.Location = New System.Drawing.Point(378, 105)
        Me.Chk7_FH.Name = "Chk7_FH"
        Me.Chk7_FH.Size = New System.Drawing.Size(92, 24)
        Me.Chk7_FH.TabIndex = 10
        Me.Chk7_FH.Text = "保留(Bit7)"
        Me.Chk7_FH.UseVisualStyleBackColor = True
        '
        'Chk6_FH
        '
        Me.Chk6_FH.AutoSize = True
        Me.Chk6_FH.Location = New System.Drawing.Point(378, 78)
        Me.Chk6_FH.Name = "Chk6_FH"
        Me.Chk6_FH.Size = New System.Drawing.Size(92, 24)
        Me.Chk6_FH.TabIndex = 9
        Me.Chk6_FH.Text = "保留(Bit6)"
        Me.Chk6_FH.UseVisualStyleBackColor = True
        '
        'Chk5_FH
        '
        Me.Chk5_FH.AutoSize = True
        Me.Chk5_FH.Location = New System.Drawing.Point(378, 51)
        Me.Chk5_FH.Name = "Chk5_FH"
        Me.Chk5_FH.Size = New System.Drawing.Size(120, 24)
        Me.Chk5_FH.TabIndex = 8
        Me.Chk5_FH.Text = "当前需量(Bit5)"
        Me.Chk5_FH.UseVisualStyleBackColor = True
        '
        'Chk4_FH
        '
        Me.Chk4_FH.AutoSize = True
        Me.Chk4_FH.Location = New System.Drawing.Point(378, 24)
        Me.Chk4_FH.Name = "Chk4_FH"
        Me.Chk4_FH.Size = New System.Drawing.Size(176, 24)
        Me.Chk4_FH.TabIndex = 7
        Me.Chk4_FH.Text = "四象限无功总电能(Bit4)"
        Me.Chk4_FH.UseVisualStyleBackColor = True
        '
        'Chk3_FH
        '
        Me.Chk3_FH.AutoSize = True
        Me.Chk3_FH.Location = New System.Drawing.Point(112, 107)
        Me.Chk3_FH.Name = "Chk3_FH"
        Me.Chk3_FH.Size = New System.Drawing.Size(162, 24)
        Me.Chk3_FH.TabIndex = 6
        Me.Chk3_FH.Text = "有、无功总电能(Bit3)"
        Me.Chk3_FH.UseVisualStyleBackColor = True
        '
        'Chk2_FH
        '
        Me.Chk2_FH.AutoSize = True
        Me.Chk2_FH.Location = New System.Drawing.Point(112, 80)
        Me.Chk2_FH.Name = "Chk2_FH"
        Me.Chk2_FH.Size = New System.Drawing.Size(120, 24)
        Me.Chk2_FH.TabIndex = 5
        Me.Chk2_FH.Text = "功率因数(Bit2)"
        Me.Chk2_FH.UseVisualStyleBackColor = True
        '
        'Chk1_FH
        '
        Me.Chk1_FH.AutoSize = True
        Me.Chk1_FH.Location = New System.Drawing.Point(112, 53)
        Me.Chk1_FH.Name = "Chk1_FH"
        Me.Chk1_FH.Size = New System.Drawing.Size(148, 24)
        Me.Chk1_FH.TabIndex = 4
        Me.Chk1_FH.Text = "有、无功功率(Bit1)"
        Me.Chk1_FH.UseVisualStyleBackColor = True
        '
        'Chk0_FH
        '
        Me.Chk0_FH.AutoSize = True
        Me.Chk0_FH.Location = New System.Drawing.Point(112, 26)
        Me.Chk0_FH.Name = "Chk0_FH"
        Me.Chk0_FH.Size = New System.Drawing.Size(176, 24)
        Me.Chk0_FH.TabIndex = 3
        Me.Chk0_FH.Text = "电压、电流、频率(Bit0)"
        Me.Chk0_FH.UseVisualStyleBackColor = True
        '
        'BtnQXSet0
        '
        Me.BtnQXSet0.Location = New System.Drawing.Point(339, 192)
        Me.BtnQXSet0.Name = "BtnQXSet0"
        Me.BtnQXSet0.Size = New System.Drawing.Size(83, 36)
        Me.BtnQXSet0.TabIndex = 4
        Me.BtnQXSet0.Text = "取消"
        Me.BtnQXSet0.UseVisualStyleBackColor = True
        '
        'BtnSet0
        '
        Me.BtnSet0.Location = New System.Drawing.Point(216, 192)
        Me.BtnSet0.Name = "BtnSet0"
        Me.BtnSet0.Size = New System.Drawing.Size(83, 36)
        Me.BtnSet0.TabIndex = 3
        Me.BtnSet0.Text = "确认"
        Me.BtnSet0.UseVisualStyleBackColor = True
        '
        'GrpType9
        '
        Me.GrpType9.Controls.Add(Me.GroupBox19)
        Me.GrpType9.Controls.Add(Me.GroupBox20)
        Me.GrpType9.Controls.Add(Me.GroupBox21)
        Me.GrpType9.Controls.Add(Me.GroupBox22)
        Me.GrpType9.Controls.Add(Me.GroupBox23)
        Me.GrpType9.Controls.Add(Me.GroupBox26)
        Me.GrpType9.Controls.Add(Me.GroupBox27)
        Me.GrpType9.Controls.Add(Me.GroupBox28)
        Me.GrpType9.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.GrpType9.Location = New System.Drawing.Point(8, 37)
        Me.GrpType9.Name = "GrpType9"
        Me.GrpType9.Size = New System.Drawing.Size(636, 146)
        Me.GrpType9.TabIndex = 12
        Me.GrpType9.TabStop = False
        Me.GrpType9.Text = "周休日特征字(选中代表工作，为选中代表休息)"
        Me.GrpType9.Visible = False
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label16)
        Me.GroupBox19.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox19.Location = New System.Drawing.Point(28, 29)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox19.TabIndex = 7
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Bit7"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(18, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 12)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "保留"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Chk6_ZR)
        Me.GroupBox20.Controls.Add(Me.Label17)
        Me.GroupBox20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox20.Location = New System.Drawing.Point(103, 29)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox20.TabIndex = 6
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Bit6"
        '
        'Chk6_ZR
        '
        Me.Chk6_ZR.AutoSize = True
        Me.Chk6_ZR.Location = New System.Drawing.Point(23, 59)
        Me.Chk6_ZR.Name = "Chk6_ZR"
        Me.Chk6_ZR.Size = New System.Drawing.Size(15, 14)
        Me.Chk6_ZR.TabIndex = 4
        Me.Chk6_ZR.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 33)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "周六"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Chk5_ZR)
        Me.GroupBox21.Controls.Add(Me.Label18)
        Me.GroupBox21.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox21.Location = New System.Drawing.Point(178, 29)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox21.TabIndex = 5
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Bit5"
        '
        'Chk5_ZR
        '
        Me.Chk5_ZR.AutoSize = True
        Me.Chk5_ZR.Location = New System.Drawing.Point(23, 58)
        Me.Chk5_ZR.Name = "Chk5_ZR"
        Me.Chk5_ZR.Size = New System.Drawing.Size(15, 14)
        Me.Chk5_ZR.TabIndex = 5
        Me.Chk5_ZR.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(17, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 12)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "周五"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Chk4_ZR)
        Me.GroupBox22.Controls.Add(Me.Label19)
        Me.GroupBox22.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox22.Location = New System.Drawing.Point(253, 29)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox22.TabIndex = 4
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Bit4"
        '
        'Chk4_ZR
        '
        Me.Chk4_ZR.AutoSize = True
        Me.Chk4_ZR.Location = New System.Drawing.Point(23, 59)
        Me.Chk4_ZR.Name = "Chk4_ZR"
        Me.Chk4_ZR.Size = New System.Drawing.Size(15, 14)
        Me.Chk4_ZR.TabIndex = 4
        Me.Chk4_ZR.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(16, 33)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "周四"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.Chk3_ZR)
        Me.GroupBox23.Controls.Add(Me.Label20)
        Me.GroupBox23.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox23.Location = New System.Drawing.Point(328, 29)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox23.TabIndex = 3
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Bit3"
        '
        'Chk3_ZR
        '
        Me.Chk3_ZR.AutoSize = True
        Me.Chk3_ZR.Location = New System.Drawing.Point(21, 58)
        Me.Chk3_ZR.Name = "Chk3_ZR"
        Me.Chk3_ZR.Size = New System.Drawing.Size(15, 14)
        Me.Chk3_ZR.TabIndex = 5
        Me.Chk3_ZR.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 33)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 12)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "周三"
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.Chk2_ZR)
        Me.GroupBox26.Controls.Add(Me.Label21)
        Me.GroupBox26.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox26.Location = New System.Drawing.Point(403, 29)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox26.TabIndex = 2
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Bit2"
        '
        'Chk2_ZR
        '
        Me.Chk2_ZR.AutoSize = True
        Me.Chk2_ZR.Location = New System.Drawing.Point(22, 58)
        Me.Chk2_ZR.Name = "Chk2_ZR"
        Me.Chk2_ZR.Size = New System.Drawing.Size(15, 14)
        Me.Chk2_ZR.TabIndex = 4
        Me.Chk2_ZR.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 33)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 12)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "周二"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.Chk1_ZR)
        Me.GroupBox27.Controls.Add(Me.Label23)
        Me.GroupBox27.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox27.Location = New System.Drawing.Point(478, 29)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox27.TabIndex = 1
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Bit1"
        '
        'Chk1_ZR
        '
        Me.Chk1_ZR.AutoSize = True
        Me.Chk1_ZR.Location = New System.Drawing.Point(24, 58)
        Me.Chk1_ZR.Name = "Chk1_ZR"
        Me.Chk1_ZR.Size = New System.Drawing.Size(15, 14)
        Me.Chk1_ZR.TabIndex = 5
        Me.Chk1_ZR.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(17, 33)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 12)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "周一"
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.Chk0_ZR)
        Me.GroupBox28.Controls.Add(Me.Label24)
        Me.GroupBox28.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox28.Location = New System.Drawing.Point(553, 29)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox28.TabIndex = 0
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Bit0"
        '
        'Chk0_ZR
        '
        Me.Chk0_ZR.AutoSize = True
        Me.Chk0_ZR.Location = New System.Drawing.Point(23, 59)
        Me.Chk0_ZR.Name = "Chk0_ZR"
        Me.Chk0_ZR.Size = New System.Drawing.Size(15, 14)
        Me.Chk0_ZR.TabIndex = 3
        Me.Chk0_ZR.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(16, 33)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 12)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "周日"
        '
        'GrpType7
        '
        Me.GrpType7.Controls.Add(Me.GroupBox15)
        Me.GrpType7.Controls.Add(Me.GroupBox16)
        Me.GrpType7.Controls.Add(Me.GroupBox11)
        Me.GrpType7.Controls.Add(Me.GroupBox12)
        Me.GrpType7.Controls.Add(Me.GroupBox9)
        Me.GrpType7.Controls.Add(Me.GroupBox10)
        Me.GrpType7.Controls.Add(Me.GroupBox13)
        Me.GrpType7.Controls.Add(Me.GroupBox14)
        Me.GrpType7.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.GrpType7.Location = New System.Drawing.Point(10, 33)
        Me.GrpType7.Name = "GrpType7"
        Me.GrpType7.Size = New System.Drawing.Size(636, 146)
        Me.GrpType7.TabIndex = 10
        Me.GrpType7.TabStop = False
        Me.GrpType7.Text = "无功组合方式特征字"
        Me.GrpType7.Visible = False
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label13)
        Me.GroupBox15.Controls.Add(Me.RadBit7_1_WG)
        Me.GroupBox15.Controls.Add(Me.RadBit7_0_WG)
        Me.GroupBox15.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox15.Location = New System.Drawing.Point(28, 29)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox15.TabIndex = 7
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Bit7"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 12)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "IV象限"
        '
        'RadBit7_1_WG
        '
        Me.RadBit7_1_WG.AutoSize = True
        Me.RadBit7_1_WG.Location = New System.Drawing.Point(11, 74)
        Me.RadBit7_1_WG.Name = "RadBit7_1_WG"
        Me.RadBit7_1_WG.Size = New System.Drawing.Size(35, 16)
        Me.RadBit7_1_WG.TabIndex = 3
        Me.RadBit7_1_WG.Text = "减"
        Me.RadBit7_1_WG.UseVisualStyleBackColor = True
        '
        'RadBit7_0_WG
        '
        Me.RadBit7_0_WG.AutoSize = True
        Me.RadBit7_0_WG.Checked = True
        Me.RadBit7_0_WG.Location = New System.Drawing.Point(11, 45)
        Me.RadBit7_0_WG.Name = "RadBit7_0_WG"
        Me.RadBit7_0_WG.Size = New System.Drawing.Size(47, 16)
        Me.RadBit7_0_WG.TabIndex = 2
        Me.RadBit7_0_WG.TabStop = True
        Me.RadBit7_0_WG.Text = "不减"
        Me.RadBit7_0_WG.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label14)
        Me.GroupBox16.Controls.Add(Me.RadBit6_1_WG)
        Me.GroupBox16.Controls.Add(Me.RadBit6_0_WG)
        Me.GroupBox16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox16.Location = New System.Drawing.Point(103, 29)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox16.TabIndex = 6
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Bit6"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "IV象限"
        '
        'RadBit6_1_WG
        '
        Me.RadBit6_1_WG.AutoSize = True
        Me.RadBit6_1_WG.Location = New System.Drawing.Point(8, 74)
        Me.RadBit6_1_WG.Name = "RadBit6_1_WG"
        Me.RadBit6_1_WG.Size = New System.Drawing.Size(35, 16)
        Me.RadBit6_1_WG.TabIndex = 1
        Me.RadBit6_1_WG.Text = "加"
        Me.RadBit6_1_WG.UseVisualStyleBackColor = True
        '
        'RadBit6_0_WG
        '
        Me.RadBit6_0_WG.AutoSize = True
        Me.RadBit6_0_WG.Checked = True
        Me.RadBit6_0_WG.Location = New System.Drawing.Point(7, 45)
        Me.RadBit6_0_WG.Name = "RadBit6_0_WG"
        Me.RadBit6_0_WG.Size = New System.Drawing.Size(47, 16)
        Me.RadBit6_0_WG.TabIndex = 0
        Me.RadBit6_0_WG.TabStop = True
        Me.RadBit6_0_WG.Text = "不加"
        Me.RadBit6_0_WG.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label11)
        Me.GroupBox11.Controls.Add(Me.RadBit5_1_WG)
        Me.GroupBox11.Controls.Add(Me.RadBit5_0_WG)
        Me.GroupBox11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(178, 29)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox11.TabIndex = 5
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Bit5"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 12)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "III象限"
        '
        'RadBit5_1_WG
        '
        Me.RadBit5_1_WG.AutoSize = True
        Me.RadBit5_1_WG.Location = New System.Drawing.Point(11, 74)
        Me.RadBit5_1_WG.Name = "RadBit5_1_WG"
        Me.RadBit5_1_WG.Size = New System.Drawing.Size(35, 16)
        Me.RadBit5_1_WG.TabIndex = 3
        Me.RadBit5_1_WG.Text = "减"
        Me.RadBit5_1_WG.UseVisualStyleBackColor = True
        '
        'RadBit5_0_WG
        '
        Me.RadBit5_0_WG.AutoSize = True
        Me.RadBit5_0_WG.Checked = True
        Me.RadBit5_0_WG.Location = New System.Drawing.Point(11, 45)
        Me.RadBit5_0_WG.Name = "RadBit5_0_WG"
        Me.RadBit5_0_WG.Size = New System.Drawing.Size(47, 16)
        Me.RadBit5_0_WG.TabIndex = 2
        Me.RadBit5_0_WG.TabStop = True
        Me.RadBit5_0_WG.Text = "不减"
        Me.RadBit5_0_WG.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label12)
        Me.GroupBox12.Controls.Add(Me.RadBit4_1_WG)
        Me.GroupBox12.Controls.Add(Me.RadBit4_0_WG)
        Me.GroupBox12.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(253, 29)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox12.TabIndex = 4
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Bit4"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 12)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "III象限"
        '
        'RadBit4_1_WG
        '
        Me.RadBit4_1_WG.AutoSize = True
        Me.RadBit4_1_WG.Location = New System.Drawing.Point(8, 74)
        Me.RadBit4_1_WG.Name = "RadBit4_1_WG"
        Me.RadBit4_1_WG.Size = New System.Drawing.Size(35, 16)
        Me.RadBit4_1_WG.TabIndex = 1
        Me.RadBit4_1_WG.Text = "加"
        Me.RadBit4_1_WG.UseVisualStyleBackColor = True
        '
        'RadBit4_0_WG
        '
        Me.RadBit4_0_WG.AutoSize = True
        Me.RadBit4_0_WG.Checked = True
        Me.RadBit4_0_WG.Location = New System.Drawing.Point(7, 45)
        Me.RadBit4_0_WG.Name = "RadBit4_0_WG"
        Me.RadBit4_0_WG.Size = New System.Drawing.Size(47, 16)
        Me.RadBit4_0_WG.TabIndex = 0
        Me.RadBit4_0_WG.TabStop = True
        Me.RadBit4_0_WG.Text = "不加"
        Me.RadBit4_0_WG.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.RadBit3_1_WG)
        Me.GroupBox9.Controls.Add(Me.RadBit3_0_WG)
        Me.GroupBox9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(328, 29)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox9.TabIndex = 3
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Bit3"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "II象限"
        '
        'RadBit3_1_WG
        '
        Me.RadBit3_1_WG.AutoSize = True
        Me.RadBit3_1_WG.Location = New System.Drawing.Point(11, 74)
        Me.RadBit3_1_WG.Name = "RadBit3_1_WG"
        Me.RadBit3_1_WG.Size = New System.Drawing.Size(35, 16)
        Me.RadBit3_1_WG.TabIndex = 3
        Me.RadBit3_1_WG.Text = "减"
        Me.RadBit3_1_WG.UseVisualStyleBackColor = True
        '
        'RadBit3_0_WG
        '
        Me.RadBit3_0_WG.AutoSize = True
        Me.RadBit3_0_WG.Checked = True
        Me.RadBit3_0_WG.Location = New System.Drawing.Point(11, 45)
        Me.RadBit3_0_WG.Name = "RadBit3_0_WG"
        Me.RadBit3_0_WG.Size = New System.Drawing.Size(47, 16)
        Me.RadBit3_0_WG.TabIndex = 2
        Me.RadBit3_0_WG.TabStop = True
        Me.RadBit3_0_WG.Text = "不减"
        Me.RadBit3_0_WG.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label10)
        Me.GroupBox10.Controls.Add(Me.RadBit2_1_WG)
        Me.GroupBox10.Controls.Add(Me.RadBit2_0_WG)
        Me.GroupBox10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(403, 29)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Bit2"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "II象限"
        '
        'RadBit2_1_WG
        '
        Me.RadBit2_1_WG.AutoSize = True
        Me.RadBit2_1_WG.Location = New System.Drawing.Point(8, 74)
        Me.RadBit2_1_WG.Name = "RadBit2_1_WG"
        Me.RadBit2_1_WG.Size = New System.Drawing.Size(35, 16)
        Me.RadBit2_1_WG.TabIndex = 1
        Me.RadBit2_1_WG.Text = "加"
        Me.RadBit2_1_WG.UseVisualStyleBackColor = True
        '
        'RadBit2_0_WG
        '
        Me.RadBit2_0_WG.AutoSize = True
        Me.RadBit2_0_WG.Checked = True
        Me.RadBit2_0_WG.Location = New System.Drawing.Point(7, 45)
        Me.RadBit2_0_WG.Name = "RadBit2_0_WG"
        Me.RadBit2_0_WG.Size = New System.Drawing.Size(47, 16)
        Me.RadBit2_0_WG.TabIndex = 0
        Me.RadBit2_0_WG.TabStop = True
        Me.RadBit2_0_WG.Text = "不加"
        Me.RadBit2_0_WG.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label8)
        Me.GroupBox13.Controls.Add(Me.RadBit1_1_WG)
        Me.GroupBox13.Controls.Add(Me.RadBit1_0_WG)
        Me.GroupBox13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(478, 29)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Bit1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "I象限"
        '
        'RadBit1_1_WG
        '
        Me.RadBit1_1_WG.AutoSize = True
        Me.RadBit1_1_WG.Location = New System.Drawing.Point(11, 74)
        Me.RadBit1_1_WG.Name = "RadBit1_1_WG"
        Me.RadBit1_1_WG.Size = New System.Drawing.Size(35, 16)
        Me.RadBit1_1_WG.TabIndex = 3
        Me.RadBit1_1_WG.Text = "减"
        Me.RadBit1_1_WG.UseVisualStyleBackColor = True
        '
        'RadBit1_0_WG
        '
        Me.RadBit1_0_WG.AutoSize = True
        Me.RadBit1_0_WG.Checked = True
        Me.RadBit1_0_WG.Location = New System.Drawing.Point(11, 45)
        Me.RadBit1_0_WG.Name = "RadBit1_0_WG"
        Me.RadBit1_0_WG.Size = New System.Drawing.Size(47, 16)
        Me.RadBit1_0_WG.TabIndex = 2
        Me.RadBit1_0_WG.TabStop = True
        Me.RadBit1_0_WG.Text = "不减"
        Me.RadBit1_0_WG.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label7)
        Me.GroupBox14.Controls.Add(Me.RadBit0_1_WG)
        Me.GroupBox14.Controls.Add(Me.RadBit0_0_WG)
        Me.GroupBox14.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox14.Location = New System.Drawing.Point(553, 29)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Bit0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "I象限"
        '
        'RadBit0_1_WG
        '
        Me.RadBit0_1_WG.AutoSize = True
        Me.RadBit0_1_WG.Location = New System.Drawing.Point(8, 74)
        Me.RadBit0_1_WG.Name = "RadBit0_1_WG"
        Me.RadBit0_1_WG.Size = New System.Drawing.Size(35, 16)
        Me.RadBit0_1_WG.TabIndex = 1
        Me.RadBit0_1_WG.Text = "加"
        Me.RadBit0_1_WG.UseVisualStyleBackColor = True
        '
        'RadBit0_0_WG
        '
        Me.RadBit0_0_WG.AutoSize = True
        Me.RadBit0_0_WG.Checked = True
        Me.RadBit0_0_WG.Location = New System.Drawing.Point(7, 45)
        Me.RadBit0_0_WG.Name = "RadBit0_0_WG"
        Me.RadBit0_0_WG.Size = New System.Drawing.Size(47, 16)
        Me.RadBit0_0_WG.TabIndex = 0
        Me.RadBit0_0_WG.TabStop = True
        Me.RadBit0_0_WG.Text = "不加"
        Me.RadBit0_0_WG.UseVisualStyleBackColor = True
        '
        'GrpType8
        '
        Me.GrpType8.Controls.Add(Me.GroupBox18)
        Me.GrpType8.Controls.Add(Me.GroupBox24)
        Me.GrpType8.Controls.Add(Me.GroupBox25)
        Me.GrpType8.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        Me.GrpType8.Location = New System.Drawing.Point(10, 37)
        Me.GrpType8.Name = "GrpType8"
        Me.GrpType8.Size = New System.Drawing.Size(636, 146)
        Me.GrpType8.TabIndex = 11
        Me.GrpType8.TabStop = False
        Me.GrpType8.Text = "通讯速率特征字"
        Me.GrpType8.Visible = False
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label15)
        Me.GroupBox18.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox18.Location = New System.Drawing.Point(28, 29)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox18.TabIndex = 7
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Bit7"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "保留"
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.RadBit6_BTL)
        Me.GroupBox24.Controls.Add(Me.RadBit5_BTL)
        Me.GroupBox24.Controls.Add(Me.RadBit4_BTL)
        Me.GroupBox24.Controls.Add(Me.RadBit3_BTL)
        Me.GroupBox24.Controls.Add(Me.RadBit2_BTL)
        Me.GroupBox24.Controls.Add(Me.RadBit1_BTL)
        Me.GroupBox24.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox24.Location = New System.Drawing.Point(111, 29)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(430, 101)
        Me.GroupBox24.TabIndex = 1
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Bit1-6"
        '
        'RadBit6_BTL
        '
        Me.RadBit6_BTL.AutoSize = True
        Me.RadBit6_BTL.Location = New System.Drawing.Point(354, 46)
        Me.RadBit6_BTL.Name = "RadBit6_BTL"
        Me.RadBit6_BTL.Size = New System.Drawing.Size(53, 16)
        Me.RadBit6_BTL.TabIndex = 0
        Me.RadBit6_BTL.Text = "19200"
        Me.RadBit6_BTL.UseVisualStyleBackColor = True
        '
        'RadBit5_BTL
        '
        Me.RadBit5_BTL.AutoSize = True
        Me.RadBit5_BTL.Location = New System.Drawing.Point(286, 46)
        Me.RadBit5_BTL.Name = "RadBit5_BTL"
        Me.RadBit5_BTL.Size = New System.Drawing.Size(47, 16)
        Me.RadBit5_BTL.TabIndex = 2
        Me.RadBit5_BTL.Text = "9600"
        Me.RadBit5_BTL.UseVisualStyleBackColor = True
        '
        'RadBit4_BTL
        '
        Me.RadBit4_BTL.AutoSize = True
        Me.RadBit4_BTL.Location = New System.Drawing.Point(218, 46)
        Me.RadBit4_BTL.Name = "RadBit4_BTL"
        Me.RadBit4_BTL.Size = New System.Drawing.Size(47, 16)
        Me.RadBit4_BTL.TabIndex = 0
        Me.RadBit4_BTL.Text = "4800"
        Me.RadBit4_BTL.UseVisualStyleBackColor = True
        '
        'RadBit3_BTL
        '
        Me.RadBit3_BTL.AutoSize = True
        Me.RadBit3_BTL.Checked = True
        Me.RadBit3_BTL.Location = New System.Drawing.Point(150, 46)
        Me.RadBit3_BTL.Name = "RadBit3_BTL"
        Me.RadBit3_BTL.Size = New System.Drawing.Size(47, 16)
        Me.RadBit3_BTL.TabIndex = 2
        Me.RadBit3_BTL.TabStop = True
        Me.RadBit3_BTL.Text = "2400"
        Me.RadBit3_BTL.UseVisualStyleBackColor = True
        '
        'RadBit2_BTL
        '
        Me.RadBit2_BTL.AutoSize = True
        Me.RadBit2_BTL.Location = New System.Drawing.Point(82, 46)
        Me.RadBit2_BTL.Name = "RadBit2_BTL"
        Me.RadBit2_BTL.Size = New System.Drawing.Size(47, 16)
        Me.RadBit2_BTL.TabIndex = 0
        Me.RadBit2_BTL.Text = "1200"
        Me.RadBit2_BTL.UseVisualStyleBackColor = True
        '
        'RadBit1_BTL
        '
        Me.RadBit1_BTL.AutoSize = True
        Me.RadBit1_BTL.Location = New System.Drawing.Point(20, 46)
        Me.RadBit1_BTL.Name = "RadBit1_BTL"
        Me.RadBit1_BTL.Size = New System.Drawing.Size(41, 16)
        Me.RadBit1_BTL.TabIndex = 2
        Me.RadBit1_BTL.Text = "600"
        Me.RadBit1_BTL.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Label22)
        Me.GroupBox25.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox25.Location = New System.Drawing.Point(553, 29)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(63, 101)
        Me.GroupBox25.TabIndex = 0
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Bit0"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(17, 48)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "保留"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.White
        Me.ProgressBar1.Location = New System.Drawing.Point(174, 593)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(798, 23)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 36
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(81, 593)
        Me.Label25.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(78, 21)
        Me.Label25.TabIndex = 35
        Me.Label25.Text = "命令进度:"
        '
        'CmdStopData
        '
        Me.CmdStopData.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.CmdStopData.Location = New System.Drawing.Point(262, 634)
        Me.CmdStopData.Name = "CmdStopData"
        Me.CmdStopData.Size = New System.Drawing.Size(94, 37)
        Me.CmdStopData.TabIndex = 40
        Me.CmdStopData.Text = "停止抄读"
        Me.CmdStopData.UseVisualStyleBackColor = True
        '
        'FrmGather
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 695)
        Me.Controls.Add(Me.CmdStopData)
        Me.Controls.Add(Me.BtnDelAll)
        Me.Controls.Add(Me.GrpDataIn)
        Me.Controls.Add(Me.LblInf)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.GrpDataIn0)
        Me.Controls.Add(Me.BtnSetData)
        Me.Controls.Add(Me.ChkGB)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.BtnOdata)
        Me.Controls.Add(Me.BtnReadData)
        Me.Controls.Add(Me.BtnOutPut)
        Me.Controls.Add(Me.BtnInput)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CmbAddr)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGather"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "数据设置"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GrpDataIn.ResumeLayout(False)
        Me.GrpDataIn.PerformLayout()
        Me.GrpType5.ResumeLayout(False)
        Me.GrpType5.PerformLayout()
        Me.GrpType4.ResumeLayout(False)
        Me.GrpType3.ResumeLayout(False)
        Me.GrpType2.ResumeLayout(False)
        Me.GrpType1.ResumeLayout(False)
        Me.GrpType1.PerformLayout()
        Me.GrpType6.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GrpDataIn0.ResumeLayout(False)
        Me.GrpType11.ResumeLayout(False)
        Me.GrpType11.PerformLayout()
        Me.GrpType10.ResumeLayout(False)
        Me.GrpType10.PerformLayout()
        Me.GrpType9.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GrpType7.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GrpType8.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
