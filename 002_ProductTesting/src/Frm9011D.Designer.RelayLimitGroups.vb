Partial Class Frm9011D
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'TxtWarnX15
        '
        Me.TxtWarnX15.Location = New System.Drawing.Point(353, 87)
        Me.TxtWarnX15.Name = "TxtWarnX15"
        Me.TxtWarnX15.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX15.TabIndex = 87
        '
        'TxtWarnX14
        '
        Me.TxtWarnX14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX14.Location = New System.Drawing.Point(353, 62)
        Me.TxtWarnX14.Name = "TxtWarnX14"
        Me.TxtWarnX14.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX14.TabIndex = 86
        '
        'TxtWarnS16
        '
        Me.TxtWarnS16.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS16.Location = New System.Drawing.Point(279, 114)
        Me.TxtWarnS16.Name = "TxtWarnS16"
        Me.TxtWarnS16.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS16.TabIndex = 85
        '
        'TxtWarnS15
        '
        Me.TxtWarnS15.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS15.Location = New System.Drawing.Point(279, 89)
        Me.TxtWarnS15.Name = "TxtWarnS15"
        Me.TxtWarnS15.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS15.TabIndex = 84
        '
        'TxtWarnS14
        '
        Me.TxtWarnS14.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS14.Location = New System.Drawing.Point(279, 62)
        Me.TxtWarnS14.Name = "TxtWarnS14"
        Me.TxtWarnS14.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS14.TabIndex = 83
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(214, 120)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(65, 12)
        Me.Label65.TabIndex = 82
        Me.Label65.Text = "有功功率："
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(214, 93)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(59, 12)
        Me.Label64.TabIndex = 81
        Me.Label64.Text = "C相电流："
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(215, 66)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(59, 12)
        Me.Label63.TabIndex = 80
        Me.Label63.Text = "B相电流："
        '
        'TxtWarnX13
        '
        Me.TxtWarnX13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX13.Location = New System.Drawing.Point(353, 35)
        Me.TxtWarnX13.Name = "TxtWarnX13"
        Me.TxtWarnX13.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX13.TabIndex = 79
        '
        'TxtWarnS13
        '
        Me.TxtWarnS13.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS13.Location = New System.Drawing.Point(279, 36)
        Me.TxtWarnS13.Name = "TxtWarnS13"
        Me.TxtWarnS13.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS13.TabIndex = 78
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(214, 39)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(59, 12)
        Me.Label62.TabIndex = 77
        Me.Label62.Text = "A相电流："
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(363, 17)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(29, 12)
        Me.Label61.TabIndex = 76
        Me.Label61.Text = "下限"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(290, 17)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(29, 12)
        Me.Label59.TabIndex = 75
        Me.Label59.Text = "上限"
        '
        'TxtWarnX110
        '
        Me.TxtWarnX110.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX110.Location = New System.Drawing.Point(589, 115)
        Me.TxtWarnX110.Name = "TxtWarnX110"
        Me.TxtWarnX110.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX110.TabIndex = 74
        '
        'TxtWarnS110
        '
        Me.TxtWarnS110.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS110.Location = New System.Drawing.Point(524, 115)
        Me.TxtWarnS110.Name = "TxtWarnS110"
        Me.TxtWarnS110.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS110.TabIndex = 73
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(477, 119)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(41, 12)
        Me.Label29.TabIndex = 72
        Me.Label29.Text = "频率："
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(602, 17)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 12)
        Me.Label30.TabIndex = 71
        Me.Label30.Text = "下限"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(539, 17)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(29, 12)
        Me.Label31.TabIndex = 70
        Me.Label31.Text = "上限"
        '
        'TxtWarnX19
        '
        Me.TxtWarnX19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX19.Location = New System.Drawing.Point(589, 88)
        Me.TxtWarnX19.Name = "TxtWarnX19"
        Me.TxtWarnX19.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX19.TabIndex = 69
        '
        'TxtWarnX18
        '
        Me.TxtWarnX18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX18.Location = New System.Drawing.Point(589, 62)
        Me.TxtWarnX18.Name = "TxtWarnX18"
        Me.TxtWarnX18.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX18.TabIndex = 68
        '
        'TxtWarnX17
        '
        Me.TxtWarnX17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX17.Location = New System.Drawing.Point(589, 35)
        Me.TxtWarnX17.Name = "TxtWarnX17"
        Me.TxtWarnX17.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX17.TabIndex = 67
        '
        'TxtWarnS19
        '
        Me.TxtWarnS19.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS19.Location = New System.Drawing.Point(524, 89)
        Me.TxtWarnS19.Name = "TxtWarnS19"
        Me.TxtWarnS19.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS19.TabIndex = 66
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(453, 93)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(65, 12)
        Me.Label32.TabIndex = 65
        Me.Label32.Text = "功率因数："
        '
        'TxtWarnS18
        '
        Me.TxtWarnS18.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS18.Location = New System.Drawing.Point(524, 63)
        Me.TxtWarnS18.Name = "TxtWarnS18"
        Me.TxtWarnS18.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS18.TabIndex = 64
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(453, 65)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(65, 12)
        Me.Label33.TabIndex = 63
        Me.Label33.Text = "视在功率："
        '
        'TxtWarnS17
        '
        Me.TxtWarnS17.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS17.Location = New System.Drawing.Point(524, 35)
        Me.TxtWarnS17.Name = "TxtWarnS17"
        Me.TxtWarnS17.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS17.TabIndex = 62
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(453, 39)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 61
        Me.Label35.Text = "无功功率："
        '
        'BtnSetSX1
        '
        Me.BtnSetSX1.Location = New System.Drawing.Point(119, 113)
        Me.BtnSetSX1.Name = "BtnSetSX1"
        Me.BtnSetSX1.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetSX1.TabIndex = 60
        Me.BtnSetSX1.Text = "设置"
        Me.BtnSetSX1.UseVisualStyleBackColor = True
        '
        'BtnReadSX1
        '
        Me.BtnReadSX1.Location = New System.Drawing.Point(31, 114)
        Me.BtnReadSX1.Name = "BtnReadSX1"
        Me.BtnReadSX1.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadSX1.TabIndex = 59
        Me.BtnReadSX1.Text = "读取"
        Me.BtnReadSX1.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(160, 17)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(29, 12)
        Me.Label38.TabIndex = 58
        Me.Label38.Text = "下限"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(93, 17)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(29, 12)
        Me.Label53.TabIndex = 57
        Me.Label53.Text = "上限"
        '
        'TxtWarnX12
        '
        Me.TxtWarnX12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX12.Location = New System.Drawing.Point(142, 87)
        Me.TxtWarnX12.Name = "TxtWarnX12"
        Me.TxtWarnX12.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX12.TabIndex = 56
        '
        'TxtWarnX11
        '
        Me.TxtWarnX11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX11.Location = New System.Drawing.Point(142, 62)
        Me.TxtWarnX11.Name = "TxtWarnX11"
        Me.TxtWarnX11.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX11.TabIndex = 55
        '
        'TxtWarnX10
        '
        Me.TxtWarnX10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX10.Location = New System.Drawing.Point(142, 35)
        Me.TxtWarnX10.Name = "TxtWarnX10"
        Me.TxtWarnX10.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX10.TabIndex = 54
        '
        'TxtWarnS12
        '
        Me.TxtWarnS12.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS12.Location = New System.Drawing.Point(79, 87)
        Me.TxtWarnS12.Name = "TxtWarnS12"
        Me.TxtWarnS12.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS12.TabIndex = 53
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(20, 90)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(59, 12)
        Me.Label54.TabIndex = 52
        Me.Label54.Text = "C相电压："
        '
        'TxtWarnS11
        '
        Me.TxtWarnS11.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS11.Location = New System.Drawing.Point(79, 62)
        Me.TxtWarnS11.Name = "TxtWarnS11"
        Me.TxtWarnS11.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS11.TabIndex = 51
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(20, 65)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(59, 12)
        Me.Label55.TabIndex = 50
        Me.Label55.Text = "B相电压："
        '
        'TxtWarnS10
        '
        Me.TxtWarnS10.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS10.Location = New System.Drawing.Point(79, 35)
        Me.TxtWarnS10.Name = "TxtWarnS10"
        Me.TxtWarnS10.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS10.TabIndex = 49
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(20, 39)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(59, 12)
        Me.Label57.TabIndex = 48
        Me.Label57.Text = "A相电压："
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
        Me.GroupBox5.Location = New System.Drawing.Point(3, 209)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(463, 144)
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
        Me.BtnSetSX.Location = New System.Drawing.Point(119, 113)
        Me.BtnSetSX.Name = "BtnSetSX"
        Me.BtnSetSX.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetSX.TabIndex = 60
        Me.BtnSetSX.Text = "设置"
        Me.BtnSetSX.UseVisualStyleBackColor = True
        '
        'BtnReadSX
        '
        Me.BtnReadSX.Location = New System.Drawing.Point(31, 114)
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
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label97)
        Me.GroupBox7.Controls.Add(Me.Label96)
        Me.GroupBox7.Controls.Add(Me.Label95)
        Me.GroupBox7.Controls.Add(Me.Label94)
        Me.GroupBox7.Controls.Add(Me.Label93)
        Me.GroupBox7.Controls.Add(Me.Label92)
        Me.GroupBox7.Controls.Add(Me.Label91)
        Me.GroupBox7.Controls.Add(Me.Label66)
        Me.GroupBox7.Controls.Add(Me.Label90)
        Me.GroupBox7.Controls.Add(Me.Label89)
        Me.GroupBox7.Controls.Add(Me.Label88)
        Me.GroupBox7.Controls.Add(Me.Label87)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX321)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX320)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX319)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX318)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX317)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX316)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX30)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX315)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX310)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX35)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX34)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS321)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS320)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS319)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS30)
        Me.GroupBox7.Controls.Add(Me.Label86)
        Me.GroupBox7.Controls.Add(Me.Label85)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS318)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS317)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS316)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS315)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS310)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS35)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS34)
        Me.GroupBox7.Controls.Add(Me.Label84)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX39)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX38)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX37)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS39)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS38)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS37)
        Me.GroupBox7.Controls.Add(Me.Label67)
        Me.GroupBox7.Controls.Add(Me.Label68)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX36)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS36)
        Me.GroupBox7.Controls.Add(Me.Label69)
        Me.GroupBox7.Controls.Add(Me.Label70)
        Me.GroupBox7.Controls.Add(Me.Label71)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX314)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS314)
        Me.GroupBox7.Controls.Add(Me.Label72)
        Me.GroupBox7.Controls.Add(Me.Label73)
        Me.GroupBox7.Controls.Add(Me.Label74)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX313)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX312)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX311)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS313)
        Me.GroupBox7.Controls.Add(Me.Label75)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS312)
        Me.GroupBox7.Controls.Add(Me.Label77)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS311)
        Me.GroupBox7.Controls.Add(Me.Label78)
        Me.GroupBox7.Controls.Add(Me.BtnSetSX2)
        Me.GroupBox7.Controls.Add(Me.BtnReadSX2)
        Me.GroupBox7.Controls.Add(Me.Label79)
        Me.GroupBox7.Controls.Add(Me.Label80)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX33)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX32)
        Me.GroupBox7.Controls.Add(Me.TxtWarnX31)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS33)
        Me.GroupBox7.Controls.Add(Me.Label81)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS32)
        Me.GroupBox7.Controls.Add(Me.Label82)
        Me.GroupBox7.Controls.Add(Me.TxtWarnS31)
        Me.GroupBox7.Controls.Add(Me.Label83)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 187)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(813, 209)
        Me.GroupBox7.TabIndex = 89
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "继电器报警上下限"
        Me.GroupBox7.Visible = False
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(266, 174)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(89, 12)
        Me.Label97.TabIndex = 90
        Me.Label97.Text = "电压不平衡度："
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(195, 142)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(65, 12)
        Me.Label96.TabIndex = 127
        Me.Label96.Text = "零序电流："
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(379, 37)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(65, 12)
        Me.Label95.TabIndex = 126
        Me.Label95.Text = "有功功率："
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(576, 38)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(107, 12)
        Me.Label94.TabIndex = 125
        Me.Label94.Text = "A相电压谐波分量："
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(576, 63)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(107, 12)
        Me.Label93.TabIndex = 124
        Me.Label93.Text = "B相电压谐波分量："
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(576, 90)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(107, 12)
        Me.Label92.TabIndex = 123
        Me.Label92.Text = "C相电压谐波分量："
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(576, 118)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(107, 12)
        Me.Label91.TabIndex = 122
        Me.Label91.Text = "A相电流谐波分量："
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(576, 147)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(107, 12)
        Me.Label66.TabIndex = 121
        Me.Label66.Text = "B相电流谐波分量："
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(576, 171)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(107, 12)
        Me.Label90.TabIndex = 120
        Me.Label90.Text = "C相电流谐波分量："
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(189, 37)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(65, 12)
        Me.Label89.TabIndex = 119
        Me.Label89.Text = "CA线电压："
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(6, 139)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(65, 12)
        Me.Label88.TabIndex = 117
        Me.Label88.Text = "BC线电压："
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(6, 111)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(65, 12)
        Me.Label87.TabIndex = 116
        Me.Label87.Text = "AB线电压："
        '
        'TxtWarnX321
        '
        Me.TxtWarnX321.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX321.Location = New System.Drawing.Point(748, 167)
        Me.TxtWarnX321.Name = "TxtWarnX321"
        Me.TxtWarnX321.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX321.TabIndex = 115
        '
        'TxtWarnX320
        '
        Me.TxtWarnX320.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX320.Location = New System.Drawing.Point(747, 140)
        Me.TxtWarnX320.Name = "TxtWarnX320"
        Me.TxtWarnX320.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX320.TabIndex = 114
        '
        'TxtWarnX319
        '
        Me.TxtWarnX319.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX319.Location = New System.Drawing.Point(747, 115)
        Me.TxtWarnX319.Name = "TxtWarnX319"
        Me.TxtWarnX319.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX319.TabIndex = 113
        '
        'TxtWarnX318
        '
        Me.TxtWarnX318.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX318.Location = New System.Drawing.Point(747, 87)
        Me.TxtWarnX318.Name = "TxtWarnX318"
        Me.TxtWarnX318.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX318.TabIndex = 112
        '
        'TxtWarnX317
        '
        Me.TxtWarnX317.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX317.Location = New System.Drawing.Point(747, 61)
        Me.TxtWarnX317.Name = "TxtWarnX317"
        Me.TxtWarnX317.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX317.TabIndex = 111
        '
        'TxtWarnX316
        '
        Me.TxtWarnX316.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX316.Location = New System.Drawing.Point(747, 35)
        Me.TxtWarnX316.Name = "TxtWarnX316"
        Me.TxtWarnX316.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX316.TabIndex = 110
        '
        'TxtWarnX30
        '
        Me.TxtWarnX30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX30.Location = New System.Drawing.Point(420, 168)
        Me.TxtWarnX30.Name = "TxtWarnX30"
        Me.TxtWarnX30.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX30.TabIndex = 109
        '
        'TxtWarnX315
        '
        Me.TxtWarnX315.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX315.Location = New System.Drawing.Point(506, 139)
        Me.TxtWarnX315.Name = "TxtWarnX315"
        Me.TxtWarnX315.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX315.TabIndex = 108
        '
        'TxtWarnX310
        '
        Me.TxtWarnX310.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX310.Location = New System.Drawing.Point(313, 139)
        Me.TxtWarnX310.Name = "TxtWarnX310"
        Me.TxtWarnX310.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX310.TabIndex = 106
        '
        'TxtWarnX35
        '
        Me.TxtWarnX35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX35.Location = New System.Drawing.Point(130, 135)
        Me.TxtWarnX35.Name = "TxtWarnX35"
        Me.TxtWarnX35.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX35.TabIndex = 105
        '
        'TxtWarnX34
        '
        Me.TxtWarnX34.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX34.Location = New System.Drawing.Point(130, 108)
        Me.TxtWarnX34.Name = "TxtWarnX34"
        Me.TxtWarnX34.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX34.TabIndex = 104
        '
        'TxtWarnS321
        '
        Me.TxtWarnS321.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS321.Location = New System.Drawing.Point(689, 167)
        Me.TxtWarnS321.Name = "TxtWarnS321"
        Me.TxtWarnS321.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS321.TabIndex = 103
        '
        'TxtWarnS320
        '
        Me.TxtWarnS320.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS320.Location = New System.Drawing.Point(689, 140)
        Me.TxtWarnS320.Name = "TxtWarnS320"
        Me.TxtWarnS320.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS320.TabIndex = 102
        '
        'TxtWarnS319
        '
        Me.TxtWarnS319.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS319.Location = New System.Drawing.Point(689, 115)
        Me.TxtWarnS319.Name = "TxtWarnS319"
        Me.TxtWarnS319.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS319.TabIndex = 101
        '
        'TxtWarnS30
        '
        Me.TxtWarnS30.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS30.Location = New System.Drawing.Point(365, 168)
        Me.TxtWarnS30.Name = "TxtWarnS30"
        Me.TxtWarnS30.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS30.TabIndex = 100
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(756, 17)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(29, 12)
        Me.Label86.TabIndex = 98
        Me.Label86.Text = "下限"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(700, 17)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(29, 12)
        Me.Label85.TabIndex = 97
        Me.Label85.Text = "上限"
        '
        'TxtWarnS318
        '
        Me.TxtWarnS318.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS318.Location = New System.Drawing.Point(689, 87)
        Me.TxtWarnS318.Name = "TxtWarnS318"
        Me.TxtWarnS318.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS318.TabIndex = 96
        '
        'TxtWarnS317
        '
        Me.TxtWarnS317.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS317.Location = New System.Drawing.Point(689, 60)
        Me.TxtWarnS317.Name = "TxtWarnS317"
        Me.TxtWarnS317.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS317.TabIndex = 95
        '
        'TxtWarnS316
        '
        Me.TxtWarnS316.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS316.Location = New System.Drawing.Point(689, 35)
        Me.TxtWarnS316.Name = "TxtWarnS316"
        Me.TxtWarnS316.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS316.TabIndex = 94
        '
        'TxtWarnS315
        '
        Me.TxtWarnS315.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS315.Location = New System.Drawing.Point(447, 140)
        Me.TxtWarnS315.Name = "TxtWarnS315"
        Me.TxtWarnS315.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS315.TabIndex = 93
        '
        'TxtWarnS310
        '
        Me.TxtWarnS310.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS310.Location = New System.Drawing.Point(260, 139)
        Me.TxtWarnS310.Name = "TxtWarnS310"
        Me.TxtWarnS310.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS310.TabIndex = 92
        '
        'TxtWarnS35
        '
        Me.TxtWarnS35.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS35.Location = New System.Drawing.Point(71, 135)
        Me.TxtWarnS35.Name = "TxtWarnS35"
        Me.TxtWarnS35.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS35.TabIndex = 91
        '
        'TxtWarnS34
        '
        Me.TxtWarnS34.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS34.Location = New System.Drawing.Point(71, 108)
        Me.TxtWarnS34.Name = "TxtWarnS34"
        Me.TxtWarnS34.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS34.TabIndex = 90
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(6, 38)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(0, 12)
        Me.Label84.TabIndex = 89
        '
        'TxtWarnX39
        '
        Me.TxtWarnX39.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX39.Location = New System.Drawing.Point(313, 112)
        Me.TxtWarnX39.Name = "TxtWarnX39"
        Me.TxtWarnX39.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX39.TabIndex = 88
        '
        'TxtWarnX38
        '
        Me.TxtWarnX38.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX38.Location = New System.Drawing.Point(314, 88)
        Me.TxtWarnX38.Name = "TxtWarnX38"
        Me.TxtWarnX38.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX38.TabIndex = 87
        '
        'TxtWarnX37
        '
        Me.TxtWarnX37.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX37.Location = New System.Drawing.Point(314, 61)
        Me.TxtWarnX37.Name = "TxtWarnX37"
        Me.TxtWarnX37.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX37.TabIndex = 86
        '
        'TxtWarnS39
        '
        Me.TxtWarnS39.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS39.Location = New System.Drawing.Point(260, 113)
        Me.TxtWarnS39.Name = "TxtWarnS39"
        Me.TxtWarnS39.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS39.TabIndex = 85
        '
        'TxtWarnS38
        '
        Me.TxtWarnS38.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS38.Location = New System.Drawing.Point(259, 88)
        Me.TxtWarnS38.Name = "TxtWarnS38"
        Me.TxtWarnS38.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS38.TabIndex = 84
        '
        'TxtWarnS37
        '
        Me.TxtWarnS37.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS37.Location = New System.Drawing.Point(259, 61)
        Me.TxtWarnS37.Name = "TxtWarnS37"
        Me.TxtWarnS37.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS37.TabIndex = 83
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(195, 116)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(59, 12)
        Me.Label67.TabIndex = 81
        Me.Label67.Text = "C相电流："
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(195, 91)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(59, 12)
        Me.Label68.TabIndex = 80
        Me.Label68.Text = "B相电流："
        '
        'TxtWarnX36
        '
        Me.TxtWarnX36.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX36.Location = New System.Drawing.Point(314, 31)
        Me.TxtWarnX36.Name = "TxtWarnX36"
        Me.TxtWarnX36.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX36.TabIndex = 79
        '
        'TxtWarnS36
        '
        Me.TxtWarnS36.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS36.Location = New System.Drawing.Point(260, 31)
        Me.TxtWarnS36.Name = "TxtWarnS36"
        Me.TxtWarnS36.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS36.TabIndex = 78
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(195, 64)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(59, 12)
        Me.Label69.TabIndex = 77
        Me.Label69.Text = "A相电流："
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(330, 17)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(29, 12)
        Me.Label70.TabIndex = 76
        Me.Label70.Text = "下限"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(273, 16)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(29, 12)
        Me.Label71.TabIndex = 75
        Me.Label71.Text = "上限"
        '
        'TxtWarnX314
        '
        Me.TxtWarnX314.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX314.Location = New System.Drawing.Point(506, 111)
        Me.TxtWarnX314.Name = "TxtWarnX314"
        Me.TxtWarnX314.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX314.TabIndex = 74
        '
        'TxtWarnS314
        '
        Me.TxtWarnS314.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS314.Location = New System.Drawing.Point(447, 111)
        Me.TxtWarnS314.Name = "TxtWarnS314"
        Me.TxtWarnS314.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS314.TabIndex = 73
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(400, 143)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(41, 12)
        Me.Label72.TabIndex = 72
        Me.Label72.Text = "频率："
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(521, 16)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(29, 12)
        Me.Label73.TabIndex = 71
        Me.Label73.Text = "下限"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(461, 16)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(29, 12)
        Me.Label74.TabIndex = 70
        Me.Label74.Text = "上限"
        '
        'TxtWarnX313
        '
        Me.TxtWarnX313.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX313.Location = New System.Drawing.Point(506, 84)
        Me.TxtWarnX313.Name = "TxtWarnX313"
        Me.TxtWarnX313.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX313.TabIndex = 69
        '
        'TxtWarnX312
        '
        Me.TxtWarnX312.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX312.Location = New System.Drawing.Point(506, 57)
        Me.TxtWarnX312.Name = "TxtWarnX312"
        Me.TxtWarnX312.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX312.TabIndex = 68
        '
        'TxtWarnX311
        '
        Me.TxtWarnX311.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX311.Location = New System.Drawing.Point(506, 34)
        Me.TxtWarnX311.Name = "TxtWarnX311"
        Me.TxtWarnX311.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX311.TabIndex = 67
        '
        'TxtWarnS313
        '
        Me.TxtWarnS313.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS313.Location = New System.Drawing.Point(447, 84)
        Me.TxtWarnS313.Name = "TxtWarnS313"
        Me.TxtWarnS313.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS313.TabIndex = 66
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(378, 118)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(65, 12)
        Me.Label75.TabIndex = 65
        Me.Label75.Text = "功率因数："
        '
        'TxtWarnS312
        '
        Me.TxtWarnS312.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS312.Location = New System.Drawing.Point(447, 59)
        Me.TxtWarnS312.Name = "TxtWarnS312"
        Me.TxtWarnS312.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS312.TabIndex = 64
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(379, 90)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(65, 12)
        Me.Label77.TabIndex = 63
        Me.Label77.Text = "视在功率："
        '
        'TxtWarnS311
        '
        Me.TxtWarnS311.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS311.Location = New System.Drawing.Point(447, 34)
        Me.TxtWarnS311.Name = "TxtWarnS311"
        Me.TxtWarnS311.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS311.TabIndex = 62
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(379, 63)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(65, 12)
        Me.Label78.TabIndex = 61
        Me.Label78.Text = "无功功率："
        '
        'BtnSetSX2
        '
        Me.BtnSetSX2.Location = New System.Drawing.Point(125, 174)
        Me.BtnSetSX2.Name = "BtnSetSX2"
    End Sub

End Class
