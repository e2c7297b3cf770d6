Partial Class FrmM48A
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmM48A))
        '
        'ChkAllI
        '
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(4, 20)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(261, 343)
        Me.DataGridView1.TabIndex = 128
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage8.Controls.Add(Me.GroupBox14)
        Me.TabPage8.Controls.Add(Me.GKGOut)
        Me.TabPage8.Controls.Add(Me.GroupBox7)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(866, 471)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "开关量输入、功率正负状态等"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.GroupBox16)
        Me.GroupBox14.Controls.Add(Me.GroupBox15)
        Me.GroupBox14.Controls.Add(Me.CmdReadZT)
        Me.GroupBox14.Location = New System.Drawing.Point(260, 261)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(442, 107)
        Me.GroupBox14.TabIndex = 143
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "开关量模块通讯指示"
        Me.GroupBox14.Visible = False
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
        Me.GKGOut.Location = New System.Drawing.Point(9, 261)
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
        Me.GroupBox7.Size = New System.Drawing.Size(826, 243)
        Me.GroupBox7.TabIndex = 141
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "开关量输入状态、出线功率状态、相序"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(32, 216)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(317, 12)
        Me.Label25.TabIndex = 144
        Me.Label25.Text = "开关量模块通讯选中表示通讯失败，不选中表示通讯成功。"
        Me.Label25.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(32, 197)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(209, 12)
        Me.Label22.TabIndex = 143
        Me.Label22.Text = "出线功率选中为负值，不选中为正值；"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 178)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(281, 12)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = "注意：开关量输入状态选中为闭合，不选中为断开；"
        '
        'BtnReadKG
        '
        Me.BtnReadKG.Location = New System.Drawing.Point(333, 177)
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
        Me.CBDL.Size = New System.Drawing.Size(814, 148)
        Me.CBDL.TabIndex = 139
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage9.Controls.Add(Me.GroupBox10)
        Me.TabPage9.Controls.Add(Me.GroupBox9)
        Me.TabPage9.Controls.Add(Me.ListView1)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(866, 471)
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
        Me.TxtCount.MaxLength = 4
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
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage10.Controls.Add(Me.CmdSetAll)
        Me.TabPage10.Controls.Add(Me.Label160)
        Me.TabPage10.Controls.Add(Me.TxtAllZero)
        Me.TabPage10.Controls.Add(Me.Label161)
        Me.TabPage10.Controls.Add(Me.CmdSetPB48)
        Me.TabPage10.Controls.Add(Me.Label136)
        Me.TabPage10.Controls.Add(Me.TxtPB48)
        Me.TabPage10.Controls.Add(Me.Label137)
        Me.TabPage10.Controls.Add(Me.CmdSetPB47)
        Me.TabPage10.Controls.Add(Me.Label138)
        Me.TabPage10.Controls.Add(Me.TxtPB47)
        Me.TabPage10.Controls.Add(Me.Label139)
        Me.TabPage10.Controls.Add(Me.CmdSetPB46)
        Me.TabPage10.Controls.Add(Me.Label140)
        Me.TabPage10.Controls.Add(Me.TxtPB46)
        Me.TabPage10.Controls.Add(Me.Label141)
        Me.TabPage10.Controls.Add(Me.CmdSetPB45)
        Me.TabPage10.Controls.Add(Me.Label142)
        Me.TabPage10.Controls.Add(Me.TxtPB45)
        Me.TabPage10.Controls.Add(Me.Label143)
        Me.TabPage10.Controls.Add(Me.CmdSetPB44)
        Me.TabPage10.Controls.Add(Me.Label144)
        Me.TabPage10.Controls.Add(Me.TxtPB44)
        Me.TabPage10.Controls.Add(Me.Label145)
        Me.TabPage10.Controls.Add(Me.CmdSetPB43)
        Me.TabPage10.Controls.Add(Me.Label146)
        Me.TabPage10.Controls.Add(Me.TxtPB43)
        Me.TabPage10.Controls.Add(Me.Label147)
        Me.TabPage10.Controls.Add(Me.CmdSetPB42)
        Me.TabPage10.Controls.Add(Me.Label148)
        Me.TabPage10.Controls.Add(Me.TxtPB42)
        Me.TabPage10.Controls.Add(Me.Label149)
        Me.TabPage10.Controls.Add(Me.CmdSetPB41)
        Me.TabPage10.Controls.Add(Me.Label150)
        Me.TabPage10.Controls.Add(Me.TxtPB41)
        Me.TabPage10.Controls.Add(Me.Label151)
        Me.TabPage10.Controls.Add(Me.CmdSetPB40)
        Me.TabPage10.Controls.Add(Me.Label152)
        Me.TabPage10.Controls.Add(Me.TxtPB40)
        Me.TabPage10.Controls.Add(Me.Label153)
        Me.TabPage10.Controls.Add(Me.CmdSetPB39)
        Me.TabPage10.Controls.Add(Me.Label154)
        Me.TabPage10.Controls.Add(Me.TxtPB39)
        Me.TabPage10.Controls.Add(Me.Label155)
        Me.TabPage10.Controls.Add(Me.CmdSetPB38)
        Me.TabPage10.Controls.Add(Me.Label156)
        Me.TabPage10.Controls.Add(Me.TxtPB38)
        Me.TabPage10.Controls.Add(Me.Label157)
        Me.TabPage10.Controls.Add(Me.CmdSetPB37)
        Me.TabPage10.Controls.Add(Me.Label158)
        Me.TabPage10.Controls.Add(Me.TxtPB37)
        Me.TabPage10.Controls.Add(Me.Label159)
        Me.TabPage10.Controls.Add(Me.CmdSetPB36)
        Me.TabPage10.Controls.Add(Me.Label112)
        Me.TabPage10.Controls.Add(Me.TxtPB36)
        Me.TabPage10.Controls.Add(Me.Label113)
        Me.TabPage10.Controls.Add(Me.CmdSetPB35)
        Me.TabPage10.Controls.Add(Me.Label114)
        Me.TabPage10.Controls.Add(Me.TxtPB35)
        Me.TabPage10.Controls.Add(Me.Label115)
        Me.TabPage10.Controls.Add(Me.CmdSetPB34)
        Me.TabPage10.Controls.Add(Me.Label116)
        Me.TabPage10.Controls.Add(Me.TxtPB34)
        Me.TabPage10.Controls.Add(Me.Label117)
        Me.TabPage10.Controls.Add(Me.CmdSetPB33)
        Me.TabPage10.Controls.Add(Me.Label118)
        Me.TabPage10.Controls.Add(Me.TxtPB33)
        Me.TabPage10.Controls.Add(Me.Label119)
        Me.TabPage10.Controls.Add(Me.CmdSetPB32)
        Me.TabPage10.Controls.Add(Me.Label120)
        Me.TabPage10.Controls.Add(Me.TxtPB32)
        Me.TabPage10.Controls.Add(Me.Label121)
        Me.TabPage10.Controls.Add(Me.CmdSetPB31)
        Me.TabPage10.Controls.Add(Me.Label122)
        Me.TabPage10.Controls.Add(Me.TxtPB31)
        Me.TabPage10.Controls.Add(Me.Label123)
        Me.TabPage10.Controls.Add(Me.CmdSetPB30)
        Me.TabPage10.Controls.Add(Me.Label124)
        Me.TabPage10.Controls.Add(Me.TxtPB30)
        Me.TabPage10.Controls.Add(Me.Label125)
        Me.TabPage10.Controls.Add(Me.CmdSetPB29)
        Me.TabPage10.Controls.Add(Me.Label126)
        Me.TabPage10.Controls.Add(Me.TxtPB29)
        Me.TabPage10.Controls.Add(Me.Label127)
        Me.TabPage10.Controls.Add(Me.CmdSetPB28)
        Me.TabPage10.Controls.Add(Me.Label128)
        Me.TabPage10.Controls.Add(Me.TxtPB28)
        Me.TabPage10.Controls.Add(Me.Label129)
        Me.TabPage10.Controls.Add(Me.CmdSetPB27)
        Me.TabPage10.Controls.Add(Me.Label130)
        Me.TabPage10.Controls.Add(Me.TxtPB27)
        Me.TabPage10.Controls.Add(Me.Label131)
        Me.TabPage10.Controls.Add(Me.CmdSetPB26)
        Me.TabPage10.Controls.Add(Me.Label132)
        Me.TabPage10.Controls.Add(Me.TxtPB26)
        Me.TabPage10.Controls.Add(Me.Label133)
        Me.TabPage10.Controls.Add(Me.CmdSetPB25)
        Me.TabPage10.Controls.Add(Me.Label134)
        Me.TabPage10.Controls.Add(Me.TxtPB25)
        Me.TabPage10.Controls.Add(Me.Label135)
        Me.TabPage10.Controls.Add(Me.CmdSetPB24)
        Me.TabPage10.Controls.Add(Me.Label88)
        Me.TabPage10.Controls.Add(Me.TxtPB24)
        Me.TabPage10.Controls.Add(Me.Label89)
        Me.TabPage10.Controls.Add(Me.CmdSetPB23)
        Me.TabPage10.Controls.Add(Me.Label90)
        Me.TabPage10.Controls.Add(Me.TxtPB23)
        Me.TabPage10.Controls.Add(Me.Label91)
        Me.TabPage10.Controls.Add(Me.CmdSetPB22)
        Me.TabPage10.Controls.Add(Me.Label92)
        Me.TabPage10.Controls.Add(Me.TxtPB22)
        Me.TabPage10.Controls.Add(Me.Label93)
        Me.TabPage10.Controls.Add(Me.CmdSetPB21)
        Me.TabPage10.Controls.Add(Me.Label94)
        Me.TabPage10.Controls.Add(Me.TxtPB21)
        Me.TabPage10.Controls.Add(Me.Label95)
        Me.TabPage10.Controls.Add(Me.CmdSetPB20)
        Me.TabPage10.Controls.Add(Me.Label96)
        Me.TabPage10.Controls.Add(Me.TxtPB20)
        Me.TabPage10.Controls.Add(Me.Label97)
        Me.TabPage10.Controls.Add(Me.CmdSetPB19)
        Me.TabPage10.Controls.Add(Me.Label98)
        Me.TabPage10.Controls.Add(Me.TxtPB19)
        Me.TabPage10.Controls.Add(Me.Label99)
        Me.TabPage10.Controls.Add(Me.CmdSetPB18)
        Me.TabPage10.Controls.Add(Me.Label100)
        Me.TabPage10.Controls.Add(Me.TxtPB18)
        Me.TabPage10.Controls.Add(Me.Label101)
        Me.TabPage10.Controls.Add(Me.CmdSetPB17)
        Me.TabPage10.Controls.Add(Me.Label102)
        Me.TabPage10.Controls.Add(Me.TxtPB17)
        Me.TabPage10.Controls.Add(Me.Label103)
        Me.TabPage10.Controls.Add(Me.CmdSetPB16)
        Me.TabPage10.Controls.Add(Me.Label104)
        Me.TabPage10.Controls.Add(Me.TxtPB16)
        Me.TabPage10.Controls.Add(Me.Label105)
        Me.TabPage10.Controls.Add(Me.CmdSetPB15)
        Me.TabPage10.Controls.Add(Me.Label106)
        Me.TabPage10.Controls.Add(Me.TxtPB15)
        Me.TabPage10.Controls.Add(Me.Label107)
        Me.TabPage10.Controls.Add(Me.CmdSetPB14)
        Me.TabPage10.Controls.Add(Me.Label108)
        Me.TabPage10.Controls.Add(Me.TxtPB14)
        Me.TabPage10.Controls.Add(Me.Label109)
        Me.TabPage10.Controls.Add(Me.CmdSetPB13)
        Me.TabPage10.Controls.Add(Me.Label110)
        Me.TabPage10.Controls.Add(Me.TxtPB13)
        Me.TabPage10.Controls.Add(Me.Label111)
        Me.TabPage10.Controls.Add(Me.CmdSetPB12)
        Me.TabPage10.Controls.Add(Me.Label86)
        Me.TabPage10.Controls.Add(Me.TxtPB12)
        Me.TabPage10.Controls.Add(Me.Label87)
        Me.TabPage10.Controls.Add(Me.CmdSetPB11)
        Me.TabPage10.Controls.Add(Me.Label84)
        Me.TabPage10.Controls.Add(Me.TxtPB11)
        Me.TabPage10.Controls.Add(Me.Label85)
        Me.TabPage10.Controls.Add(Me.CmdSetPB10)
        Me.TabPage10.Controls.Add(Me.Label82)
        Me.TabPage10.Controls.Add(Me.TxtPB10)
        Me.TabPage10.Controls.Add(Me.Label83)
        Me.TabPage10.Controls.Add(Me.CmdSetPB9)
        Me.TabPage10.Controls.Add(Me.Label80)
        Me.TabPage10.Controls.Add(Me.TxtPB9)
        Me.TabPage10.Controls.Add(Me.Label81)
        Me.TabPage10.Controls.Add(Me.CmdSetPB8)
        Me.TabPage10.Controls.Add(Me.Label78)
        Me.TabPage10.Controls.Add(Me.TxtPB8)
        Me.TabPage10.Controls.Add(Me.Label79)
        Me.TabPage10.Controls.Add(Me.CmdSetPB7)
        Me.TabPage10.Controls.Add(Me.Label75)
        Me.TabPage10.Controls.Add(Me.TxtPB7)
        Me.TabPage10.Controls.Add(Me.Label77)
        Me.TabPage10.Controls.Add(Me.CmdSetPB6)
        Me.TabPage10.Controls.Add(Me.Label73)
        Me.TabPage10.Controls.Add(Me.TxtPB6)
        Me.TabPage10.Controls.Add(Me.Label74)
        Me.TabPage10.Controls.Add(Me.CmdSetPB5)
        Me.TabPage10.Controls.Add(Me.Label71)
        Me.TabPage10.Controls.Add(Me.TxtPB5)
        Me.TabPage10.Controls.Add(Me.Label72)
        Me.TabPage10.Controls.Add(Me.CmdSetPB4)
        Me.TabPage10.Controls.Add(Me.Label69)
        Me.TabPage10.Controls.Add(Me.TxtPB4)
        Me.TabPage10.Controls.Add(Me.Label70)
        Me.TabPage10.Controls.Add(Me.CmdSetPB3)
        Me.TabPage10.Controls.Add(Me.Label67)
        Me.TabPage10.Controls.Add(Me.TxtPB3)
        Me.TabPage10.Controls.Add(Me.Label68)
        Me.TabPage10.Controls.Add(Me.CmdSetPB2)
        Me.TabPage10.Controls.Add(Me.Label65)
        Me.TabPage10.Controls.Add(Me.TxtPB2)
        Me.TabPage10.Controls.Add(Me.Label66)
        Me.TabPage10.Controls.Add(Me.CmdSetPB1)
        Me.TabPage10.Controls.Add(Me.Label63)
        Me.TabPage10.Controls.Add(Me.TxtPB1)
        Me.TabPage10.Controls.Add(Me.Label64)
        Me.TabPage10.Controls.Add(Me.CmdSetZero_PB)
        Me.TabPage10.Controls.Add(Me.Label62)
        Me.TabPage10.Controls.Add(Me.TxtPB0)
        Me.TabPage10.Controls.Add(Me.Label61)
        Me.TabPage10.Controls.Add(Me.CmdReadAllPB)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(866, 471)
        Me.TabPage10.TabIndex = 4
        Me.TabPage10.Text = "电流屏蔽值"
        '
        'CmdSetAll
        '
        Me.CmdSetAll.Location = New System.Drawing.Point(608, 31)
        Me.CmdSetAll.Name = "CmdSetAll"
        Me.CmdSetAll.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetAll.TabIndex = 401
        Me.CmdSetAll.Text = "设 置"
        Me.CmdSetAll.UseVisualStyleBackColor = True
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(591, 34)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(11, 12)
        Me.Label160.TabIndex = 400
        Me.Label160.Text = "%"
        '
        'TxtAllZero
        '
        Me.TxtAllZero.Location = New System.Drawing.Point(533, 31)
        Me.TxtAllZero.Name = "TxtAllZero"
        Me.TxtAllZero.Size = New System.Drawing.Size(52, 21)
        Me.TxtAllZero.TabIndex = 399
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(468, 34)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(59, 12)
        Me.Label161.TabIndex = 398
        Me.Label161.Text = "全部零点:"
        '
        'CmdSetPB48
        '
        Me.CmdSetPB48.Location = New System.Drawing.Point(784, 426)
        Me.CmdSetPB48.Name = "CmdSetPB48"
        Me.CmdSetPB48.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB48.TabIndex = 397
        Me.CmdSetPB48.Text = "设 置"
        Me.CmdSetPB48.UseVisualStyleBackColor = True
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(767, 431)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(11, 12)
        Me.Label136.TabIndex = 396
        Me.Label136.Text = "%"
        '
        'TxtPB48
        '
        Me.TxtPB48.Location = New System.Drawing.Point(709, 428)
        Me.TxtPB48.Name = "TxtPB48"
        Me.TxtPB48.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB48.TabIndex = 395
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(665, 431)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(47, 12)
        Me.Label137.TabIndex = 394
        Me.Label137.Text = "第48路:"
        '
        'CmdSetPB47
        '
        Me.CmdSetPB47.Location = New System.Drawing.Point(784, 395)
        Me.CmdSetPB47.Name = "CmdSetPB47"
        Me.CmdSetPB47.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB47.TabIndex = 393
        Me.CmdSetPB47.Text = "设 置"
        Me.CmdSetPB47.UseVisualStyleBackColor = True
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(767, 400)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(11, 12)
        Me.Label138.TabIndex = 392
        Me.Label138.Text = "%"
        '
        'TxtPB47
        '
        Me.TxtPB47.Location = New System.Drawing.Point(709, 397)
        Me.TxtPB47.Name = "TxtPB47"
        Me.TxtPB47.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB47.TabIndex = 391
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(665, 400)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(47, 12)
        Me.Label139.TabIndex = 390
        Me.Label139.Text = "第47路:"
        '
        'CmdSetPB46
        '
        Me.CmdSetPB46.Location = New System.Drawing.Point(784, 364)
        Me.CmdSetPB46.Name = "CmdSetPB46"
        Me.CmdSetPB46.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB46.TabIndex = 389
        Me.CmdSetPB46.Text = "设 置"
        Me.CmdSetPB46.UseVisualStyleBackColor = True
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(767, 369)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(11, 12)
        Me.Label140.TabIndex = 388
        Me.Label140.Text = "%"
        '
        'TxtPB46
        '
        Me.TxtPB46.Location = New System.Drawing.Point(709, 366)
        Me.TxtPB46.Name = "TxtPB46"
        Me.TxtPB46.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB46.TabIndex = 387
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(665, 369)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(47, 12)
        Me.Label141.TabIndex = 386
        Me.Label141.Text = "第46路:"
        '
        'CmdSetPB45
        '
        Me.CmdSetPB45.Location = New System.Drawing.Point(784, 333)
        Me.CmdSetPB45.Name = "CmdSetPB45"
        Me.CmdSetPB45.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB45.TabIndex = 385
        Me.CmdSetPB45.Text = "设 置"
        Me.CmdSetPB45.UseVisualStyleBackColor = True
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(767, 338)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(11, 12)
        Me.Label142.TabIndex = 384
        Me.Label142.Text = "%"
        '
        'TxtPB45
        '
        Me.TxtPB45.Location = New System.Drawing.Point(709, 335)
        Me.TxtPB45.Name = "TxtPB45"
        Me.TxtPB45.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB45.TabIndex = 383
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(665, 338)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(47, 12)
        Me.Label143.TabIndex = 382
        Me.Label143.Text = "第45路:"
        '
        'CmdSetPB44
        '
        Me.CmdSetPB44.Location = New System.Drawing.Point(784, 302)
        Me.CmdSetPB44.Name = "CmdSetPB44"
        Me.CmdSetPB44.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB44.TabIndex = 381
        Me.CmdSetPB44.Text = "设 置"
        Me.CmdSetPB44.UseVisualStyleBackColor = True
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(767, 307)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(11, 12)
        Me.Label144.TabIndex = 380
        Me.Label144.Text = "%"
        '
        'TxtPB44
        '
        Me.TxtPB44.Location = New System.Drawing.Point(709, 304)
        Me.TxtPB44.Name = "TxtPB44"
        Me.TxtPB44.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB44.TabIndex = 379
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(665, 307)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(47, 12)
        Me.Label145.TabIndex = 378
        Me.Label145.Text = "第44路:"
        '
        'CmdSetPB43
        '
        Me.CmdSetPB43.Location = New System.Drawing.Point(784, 271)
        Me.CmdSetPB43.Name = "CmdSetPB43"
        Me.CmdSetPB43.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB43.TabIndex = 377
        Me.CmdSetPB43.Text = "设 置"
        Me.CmdSetPB43.UseVisualStyleBackColor = True
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(767, 276)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(11, 12)
        Me.Label146.TabIndex = 376
        Me.Label146.Text = "%"
        '
        'TxtPB43
        '
        Me.TxtPB43.Location = New System.Drawing.Point(709, 273)
        Me.TxtPB43.Name = "TxtPB43"
        Me.TxtPB43.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB43.TabIndex = 375
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(665, 276)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(47, 12)
        Me.Label147.TabIndex = 374
        Me.Label147.Text = "第43路:"
        '
        'CmdSetPB42
        '
        Me.CmdSetPB42.Location = New System.Drawing.Point(784, 240)
        Me.CmdSetPB42.Name = "CmdSetPB42"
        Me.CmdSetPB42.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB42.TabIndex = 373
        Me.CmdSetPB42.Text = "设 置"
        Me.CmdSetPB42.UseVisualStyleBackColor = True
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(767, 245)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(11, 12)
        Me.Label148.TabIndex = 372
        Me.Label148.Text = "%"
        '
        'TxtPB42
        '
        Me.TxtPB42.Location = New System.Drawing.Point(709, 242)
        Me.TxtPB42.Name = "TxtPB42"
        Me.TxtPB42.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB42.TabIndex = 371
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(665, 245)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(47, 12)
        Me.Label149.TabIndex = 370
        Me.Label149.Text = "第42路:"
        '
        'CmdSetPB41
        '
        Me.CmdSetPB41.Location = New System.Drawing.Point(784, 209)
        Me.CmdSetPB41.Name = "CmdSetPB41"
        Me.CmdSetPB41.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB41.TabIndex = 369
        Me.CmdSetPB41.Text = "设 置"
        Me.CmdSetPB41.UseVisualStyleBackColor = True
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(767, 214)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(11, 12)
        Me.Label150.TabIndex = 368
        Me.Label150.Text = "%"
        '
        'TxtPB41
        '
        Me.TxtPB41.Location = New System.Drawing.Point(709, 211)
        Me.TxtPB41.Name = "TxtPB41"
        Me.TxtPB41.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB41.TabIndex = 367
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(665, 214)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(47, 12)
        Me.Label151.TabIndex = 366
        Me.Label151.Text = "第41路:"
        '
        'CmdSetPB40
        '
        Me.CmdSetPB40.Location = New System.Drawing.Point(784, 178)
        Me.CmdSetPB40.Name = "CmdSetPB40"
        Me.CmdSetPB40.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB40.TabIndex = 365
        Me.CmdSetPB40.Text = "设 置"
        Me.CmdSetPB40.UseVisualStyleBackColor = True
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(767, 183)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(11, 12)
        Me.Label152.TabIndex = 364
        Me.Label152.Text = "%"
        '
        'TxtPB40
        '
        Me.TxtPB40.Location = New System.Drawing.Point(709, 180)
        Me.TxtPB40.Name = "TxtPB40"
        Me.TxtPB40.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB40.TabIndex = 363
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(665, 183)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(47, 12)
        Me.Label153.TabIndex = 362
        Me.Label153.Text = "第40路:"
        '
        'CmdSetPB39
        '
        Me.CmdSetPB39.Location = New System.Drawing.Point(784, 147)
        Me.CmdSetPB39.Name = "CmdSetPB39"
        Me.CmdSetPB39.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB39.TabIndex = 361
        Me.CmdSetPB39.Text = "设 置"
        Me.CmdSetPB39.UseVisualStyleBackColor = True
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(767, 152)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(11, 12)
        Me.Label154.TabIndex = 360
        Me.Label154.Text = "%"
        '
        'TxtPB39
        '
        Me.TxtPB39.Location = New System.Drawing.Point(709, 149)
        Me.TxtPB39.Name = "TxtPB39"
        Me.TxtPB39.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB39.TabIndex = 359
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(665, 152)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(47, 12)
        Me.Label155.TabIndex = 358
        Me.Label155.Text = "第39路:"
        '
        'CmdSetPB38
        '
        Me.CmdSetPB38.Location = New System.Drawing.Point(784, 116)
        Me.CmdSetPB38.Name = "CmdSetPB38"
        Me.CmdSetPB38.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB38.TabIndex = 357
        Me.CmdSetPB38.Text = "设 置"
        Me.CmdSetPB38.UseVisualStyleBackColor = True
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(767, 121)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(11, 12)
        Me.Label156.TabIndex = 356
        Me.Label156.Text = "%"
        '
        'TxtPB38
        '
        Me.TxtPB38.Location = New System.Drawing.Point(709, 118)
        Me.TxtPB38.Name = "TxtPB38"
        Me.TxtPB38.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB38.TabIndex = 355
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(665, 121)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(47, 12)
        Me.Label157.TabIndex = 354
        Me.Label157.Text = "第38路:"
        '
        'CmdSetPB37
        '
        Me.CmdSetPB37.Location = New System.Drawing.Point(784, 85)
        Me.CmdSetPB37.Name = "CmdSetPB37"
        Me.CmdSetPB37.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB37.TabIndex = 353
        Me.CmdSetPB37.Text = "设 置"
        Me.CmdSetPB37.UseVisualStyleBackColor = True
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(767, 90)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(11, 12)
        Me.Label158.TabIndex = 352
        Me.Label158.Text = "%"
        '
        'TxtPB37
        '
        Me.TxtPB37.Location = New System.Drawing.Point(709, 87)
        Me.TxtPB37.Name = "TxtPB37"
        Me.TxtPB37.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB37.TabIndex = 351
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(665, 90)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(47, 12)
        Me.Label159.TabIndex = 350
        Me.Label159.Text = "第37路:"
        '
        'CmdSetPB36
        '
        Me.CmdSetPB36.Location = New System.Drawing.Point(571, 426)
        Me.CmdSetPB36.Name = "CmdSetPB36"
        Me.CmdSetPB36.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB36.TabIndex = 349
        Me.CmdSetPB36.Text = "设 置"
        Me.CmdSetPB36.UseVisualStyleBackColor = True
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(554, 431)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(11, 12)
        Me.Label112.TabIndex = 348
        Me.Label112.Text = "%"
        '
        'TxtPB36
        '
        Me.TxtPB36.Location = New System.Drawing.Point(496, 428)
        Me.TxtPB36.Name = "TxtPB36"
        Me.TxtPB36.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB36.TabIndex = 347
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(452, 431)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(47, 12)
        Me.Label113.TabIndex = 346
        Me.Label113.Text = "第36路:"
        '
        'CmdSetPB35
        '
        Me.CmdSetPB35.Location = New System.Drawing.Point(571, 395)
        Me.CmdSetPB35.Name = "CmdSetPB35"
        Me.CmdSetPB35.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB35.TabIndex = 345
        Me.CmdSetPB35.Text = "设 置"
        Me.CmdSetPB35.UseVisualStyleBackColor = True
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(554, 400)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(11, 12)
        Me.Label114.TabIndex = 344
        Me.Label114.Text = "%"
        '
        'TxtPB35
        '
        Me.TxtPB35.Location = New System.Drawing.Point(496, 397)
        Me.TxtPB35.Name = "TxtPB35"
        Me.TxtPB35.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB35.TabIndex = 343
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(452, 400)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(47, 12)
        Me.Label115.TabIndex = 342
        Me.Label115.Text = "第35路:"
        '
        'CmdSetPB34
        '
        Me.CmdSetPB34.Location = New System.Drawing.Point(571, 364)
        Me.CmdSetPB34.Name = "CmdSetPB34"
        Me.CmdSetPB34.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB34.TabIndex = 341
        Me.CmdSetPB34.Text = "设 置"
        Me.CmdSetPB34.UseVisualStyleBackColor = True
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(554, 369)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(11, 12)
        Me.Label116.TabIndex = 340
        Me.Label116.Text = "%"
        '
        'TxtPB34
        '
        Me.TxtPB34.Location = New System.Drawing.Point(496, 366)
        Me.TxtPB34.Name = "TxtPB34"
        Me.TxtPB34.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB34.TabIndex = 339
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(452, 369)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(47, 12)
        Me.Label117.TabIndex = 338
        Me.Label117.Text = "第34路:"
        '
        'CmdSetPB33
        '
        Me.CmdSetPB33.Location = New System.Drawing.Point(571, 333)
        Me.CmdSetPB33.Name = "CmdSetPB33"
        Me.CmdSetPB33.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB33.TabIndex = 337
        Me.CmdSetPB33.Text = "设 置"
        Me.CmdSetPB33.UseVisualStyleBackColor = True
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(554, 338)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(11, 12)
        Me.Label118.TabIndex = 336
        Me.Label118.Text = "%"
        '
        'TxtPB33
        '
        Me.TxtPB33.Location = New System.Drawing.Point(496, 335)
        Me.TxtPB33.Name = "TxtPB33"
        Me.TxtPB33.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB33.TabIndex = 335
        '
        'Label119
        '
        Me.Label119.AutoSize = True
    End Sub

End Class
