Partial Class Frm9011D
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()

        '
        'BtnSetSX2
        '
        Me.BtnSetSX2.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetSX2.TabIndex = 60
        Me.BtnSetSX2.Text = "设置"
        Me.BtnSetSX2.UseVisualStyleBackColor = True
        '
        'BtnReadSX2
        '
        Me.BtnReadSX2.Location = New System.Drawing.Point(31, 174)
        Me.BtnReadSX2.Name = "BtnReadSX2"
        Me.BtnReadSX2.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadSX2.TabIndex = 59
        Me.BtnReadSX2.Text = "读取"
        Me.BtnReadSX2.UseVisualStyleBackColor = True
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(142, 17)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(29, 12)
        Me.Label79.TabIndex = 58
        Me.Label79.Text = "下限"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(88, 17)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(29, 12)
        Me.Label80.TabIndex = 57
        Me.Label80.Text = "上限"
        '
        'TxtWarnX33
        '
        Me.TxtWarnX33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX33.Location = New System.Drawing.Point(130, 84)
        Me.TxtWarnX33.Name = "TxtWarnX33"
        Me.TxtWarnX33.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX33.TabIndex = 56
        '
        'TxtWarnX32
        '
        Me.TxtWarnX32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX32.Location = New System.Drawing.Point(130, 59)
        Me.TxtWarnX32.Name = "TxtWarnX32"
        Me.TxtWarnX32.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX32.TabIndex = 55
        '
        'TxtWarnX31
        '
        Me.TxtWarnX31.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX31.Location = New System.Drawing.Point(130, 32)
        Me.TxtWarnX31.Name = "TxtWarnX31"
        Me.TxtWarnX31.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX31.TabIndex = 54
        '
        'TxtWarnS33
        '
        Me.TxtWarnS33.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS33.Location = New System.Drawing.Point(71, 84)
        Me.TxtWarnS33.Name = "TxtWarnS33"
        Me.TxtWarnS33.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS33.TabIndex = 53
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(12, 90)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(59, 12)
        Me.Label81.TabIndex = 52
        Me.Label81.Text = "C相电压："
        '
        'TxtWarnS32
        '
        Me.TxtWarnS32.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS32.Location = New System.Drawing.Point(71, 58)
        Me.TxtWarnS32.Name = "TxtWarnS32"
        Me.TxtWarnS32.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS32.TabIndex = 51
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(14, 64)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(59, 12)
        Me.Label82.TabIndex = 50
        Me.Label82.Text = "B相电压："
        '
        'TxtWarnS31
        '
        Me.TxtWarnS31.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS31.Location = New System.Drawing.Point(71, 32)
        Me.TxtWarnS31.Name = "TxtWarnS31"
        Me.TxtWarnS31.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS31.TabIndex = 49
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(14, 37)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(59, 12)
        Me.Label83.TabIndex = 48
        Me.Label83.Text = "A相电压："
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label132)
        Me.GroupBox8.Controls.Add(Me.Label131)
        Me.GroupBox8.Controls.Add(Me.Label130)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX424)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX423)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX422)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS424)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS423)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS422)
        Me.GroupBox8.Controls.Add(Me.Label98)
        Me.GroupBox8.Controls.Add(Me.Label99)
        Me.GroupBox8.Controls.Add(Me.Label100)
        Me.GroupBox8.Controls.Add(Me.Label101)
        Me.GroupBox8.Controls.Add(Me.Label103)
        Me.GroupBox8.Controls.Add(Me.Label104)
        Me.GroupBox8.Controls.Add(Me.Label105)
        Me.GroupBox8.Controls.Add(Me.Label106)
        Me.GroupBox8.Controls.Add(Me.Label107)
        Me.GroupBox8.Controls.Add(Me.Label108)
        Me.GroupBox8.Controls.Add(Me.Label109)
        Me.GroupBox8.Controls.Add(Me.Label110)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX421)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX420)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX419)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX418)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX417)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX416)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX40)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX415)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX410)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX45)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX44)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS421)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS420)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS419)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS40)
        Me.GroupBox8.Controls.Add(Me.Label111)
        Me.GroupBox8.Controls.Add(Me.Label112)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS418)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS417)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS416)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS415)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS410)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS45)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS44)
        Me.GroupBox8.Controls.Add(Me.Label113)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX49)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX48)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX47)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS49)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS48)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS47)
        Me.GroupBox8.Controls.Add(Me.Label114)
        Me.GroupBox8.Controls.Add(Me.Label115)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX46)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS46)
        Me.GroupBox8.Controls.Add(Me.Label116)
        Me.GroupBox8.Controls.Add(Me.Label117)
        Me.GroupBox8.Controls.Add(Me.Label118)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX414)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS414)
        Me.GroupBox8.Controls.Add(Me.Label119)
        Me.GroupBox8.Controls.Add(Me.Label120)
        Me.GroupBox8.Controls.Add(Me.Label121)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX413)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX412)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX411)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS413)
        Me.GroupBox8.Controls.Add(Me.Label122)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS412)
        Me.GroupBox8.Controls.Add(Me.Label123)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS411)
        Me.GroupBox8.Controls.Add(Me.Label124)
        Me.GroupBox8.Controls.Add(Me.BtnSetSX3)
        Me.GroupBox8.Controls.Add(Me.BtnReadSX3)
        Me.GroupBox8.Controls.Add(Me.Label125)
        Me.GroupBox8.Controls.Add(Me.Label126)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX43)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX42)
        Me.GroupBox8.Controls.Add(Me.TxtWarnX41)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS43)
        Me.GroupBox8.Controls.Add(Me.Label127)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS42)
        Me.GroupBox8.Controls.Add(Me.Label128)
        Me.GroupBox8.Controls.Add(Me.TxtWarnS41)
        Me.GroupBox8.Controls.Add(Me.Label129)
        Me.GroupBox8.Location = New System.Drawing.Point(2, 194)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(819, 230)
        Me.GroupBox8.TabIndex = 128
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "继电器报警上下限"
        Me.GroupBox8.Visible = False
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(394, 171)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(47, 12)
        Me.Label132.TabIndex = 136
        Me.Label132.Text = "ΦUCA："
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(207, 176)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(47, 12)
        Me.Label131.TabIndex = 135
        Me.Label131.Text = "ΦUBC："
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(24, 170)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(47, 12)
        Me.Label130.TabIndex = 134
        Me.Label130.Text = "ΦUAB："
        '
        'TxtWarnX424
        '
        Me.TxtWarnX424.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX424.Location = New System.Drawing.Point(506, 168)
        Me.TxtWarnX424.Name = "TxtWarnX424"
        Me.TxtWarnX424.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX424.TabIndex = 133
        '
        'TxtWarnX423
        '
        Me.TxtWarnX423.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX423.Location = New System.Drawing.Point(314, 168)
        Me.TxtWarnX423.Name = "TxtWarnX423"
        Me.TxtWarnX423.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX423.TabIndex = 132
        '
        'TxtWarnX422
        '
        Me.TxtWarnX422.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX422.Location = New System.Drawing.Point(130, 167)
        Me.TxtWarnX422.Name = "TxtWarnX422"
        Me.TxtWarnX422.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX422.TabIndex = 131
        '
        'TxtWarnS424
        '
        Me.TxtWarnS424.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS424.Location = New System.Drawing.Point(447, 168)
        Me.TxtWarnS424.Name = "TxtWarnS424"
        Me.TxtWarnS424.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS424.TabIndex = 130
        '
        'TxtWarnS423
        '
        Me.TxtWarnS423.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS423.Location = New System.Drawing.Point(259, 168)
        Me.TxtWarnS423.Name = "TxtWarnS423"
        Me.TxtWarnS423.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS423.TabIndex = 129
        '
        'TxtWarnS422
        '
        Me.TxtWarnS422.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS422.Location = New System.Drawing.Point(71, 167)
        Me.TxtWarnS422.Name = "TxtWarnS422"
        Me.TxtWarnS422.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS422.TabIndex = 128
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(594, 199)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(89, 12)
        Me.Label98.TabIndex = 90
        Me.Label98.Text = "电压不平衡度："
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(189, 142)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(65, 12)
        Me.Label99.TabIndex = 127
        Me.Label99.Text = "零序电流："
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(379, 37)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(65, 12)
        Me.Label100.TabIndex = 126
        Me.Label100.Text = "有功功率："
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(576, 38)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(107, 12)
        Me.Label101.TabIndex = 125
        Me.Label101.Text = "A相电压谐波分量："
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(576, 63)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(107, 12)
        Me.Label103.TabIndex = 124
        Me.Label103.Text = "B相电压谐波分量："
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(576, 90)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(107, 12)
        Me.Label104.TabIndex = 123
        Me.Label104.Text = "C相电压谐波分量："
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(576, 118)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(107, 12)
        Me.Label105.TabIndex = 122
        Me.Label105.Text = "A相电流谐波分量："
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(576, 147)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(107, 12)
        Me.Label106.TabIndex = 121
        Me.Label106.Text = "B相电流谐波分量："
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(576, 171)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(107, 12)
        Me.Label107.TabIndex = 120
        Me.Label107.Text = "C相电流谐波分量："
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(189, 37)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(65, 12)
        Me.Label108.TabIndex = 119
        Me.Label108.Text = "CA线电压："
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(6, 139)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(65, 12)
        Me.Label109.TabIndex = 117
        Me.Label109.Text = "BC线电压："
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(6, 111)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(65, 12)
        Me.Label110.TabIndex = 116
        Me.Label110.Text = "AB线电压："
        '
        'TxtWarnX421
        '
        Me.TxtWarnX421.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX421.Location = New System.Drawing.Point(748, 167)
        Me.TxtWarnX421.Name = "TxtWarnX421"
        Me.TxtWarnX421.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX421.TabIndex = 115
        '
        'TxtWarnX420
        '
        Me.TxtWarnX420.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX420.Location = New System.Drawing.Point(747, 140)
        Me.TxtWarnX420.Name = "TxtWarnX420"
        Me.TxtWarnX420.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX420.TabIndex = 114
        '
        'TxtWarnX419
        '
        Me.TxtWarnX419.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX419.Location = New System.Drawing.Point(747, 115)
        Me.TxtWarnX419.Name = "TxtWarnX419"
        Me.TxtWarnX419.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX419.TabIndex = 113
        '
        'TxtWarnX418
        '
        Me.TxtWarnX418.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX418.Location = New System.Drawing.Point(747, 87)
        Me.TxtWarnX418.Name = "TxtWarnX418"
        Me.TxtWarnX418.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX418.TabIndex = 112
        '
        'TxtWarnX417
        '
        Me.TxtWarnX417.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX417.Location = New System.Drawing.Point(747, 61)
        Me.TxtWarnX417.Name = "TxtWarnX417"
        Me.TxtWarnX417.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX417.TabIndex = 111
        '
        'TxtWarnX416
        '
        Me.TxtWarnX416.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX416.Location = New System.Drawing.Point(747, 35)
        Me.TxtWarnX416.Name = "TxtWarnX416"
        Me.TxtWarnX416.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX416.TabIndex = 110
        '
        'TxtWarnX40
        '
        Me.TxtWarnX40.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX40.Location = New System.Drawing.Point(748, 194)
        Me.TxtWarnX40.Name = "TxtWarnX40"
        Me.TxtWarnX40.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX40.TabIndex = 109
        '
        'TxtWarnX415
        '
        Me.TxtWarnX415.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX415.Location = New System.Drawing.Point(506, 139)
        Me.TxtWarnX415.Name = "TxtWarnX415"
        Me.TxtWarnX415.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX415.TabIndex = 108
        '
        'TxtWarnX410
        '
        Me.TxtWarnX410.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX410.Location = New System.Drawing.Point(313, 139)
        Me.TxtWarnX410.Name = "TxtWarnX410"
        Me.TxtWarnX410.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX410.TabIndex = 106
        '
        'TxtWarnX45
        '
        Me.TxtWarnX45.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX45.Location = New System.Drawing.Point(130, 135)
        Me.TxtWarnX45.Name = "TxtWarnX45"
        Me.TxtWarnX45.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX45.TabIndex = 105
        '
        'TxtWarnX44
        '
        Me.TxtWarnX44.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX44.Location = New System.Drawing.Point(130, 108)
        Me.TxtWarnX44.Name = "TxtWarnX44"
        Me.TxtWarnX44.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX44.TabIndex = 104
        '
        'TxtWarnS421
        '
        Me.TxtWarnS421.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS421.Location = New System.Drawing.Point(689, 167)
        Me.TxtWarnS421.Name = "TxtWarnS421"
        Me.TxtWarnS421.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS421.TabIndex = 103
        '
        'TxtWarnS420
        '
        Me.TxtWarnS420.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS420.Location = New System.Drawing.Point(689, 140)
        Me.TxtWarnS420.Name = "TxtWarnS420"
        Me.TxtWarnS420.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS420.TabIndex = 102
        '
        'TxtWarnS419
        '
        Me.TxtWarnS419.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS419.Location = New System.Drawing.Point(689, 115)
        Me.TxtWarnS419.Name = "TxtWarnS419"
        Me.TxtWarnS419.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS419.TabIndex = 101
        '
        'TxtWarnS40
        '
        Me.TxtWarnS40.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS40.Location = New System.Drawing.Point(689, 194)
        Me.TxtWarnS40.Name = "TxtWarnS40"
        Me.TxtWarnS40.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS40.TabIndex = 100
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(756, 17)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(29, 12)
        Me.Label111.TabIndex = 98
        Me.Label111.Text = "下限"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(700, 17)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(29, 12)
        Me.Label112.TabIndex = 97
        Me.Label112.Text = "上限"
        '
        'TxtWarnS418
        '
        Me.TxtWarnS418.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS418.Location = New System.Drawing.Point(689, 87)
        Me.TxtWarnS418.Name = "TxtWarnS418"
        Me.TxtWarnS418.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS418.TabIndex = 96
        '
        'TxtWarnS417
        '
        Me.TxtWarnS417.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS417.Location = New System.Drawing.Point(689, 60)
        Me.TxtWarnS417.Name = "TxtWarnS417"
        Me.TxtWarnS417.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS417.TabIndex = 95
        '
        'TxtWarnS416
        '
        Me.TxtWarnS416.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS416.Location = New System.Drawing.Point(689, 35)
        Me.TxtWarnS416.Name = "TxtWarnS416"
        Me.TxtWarnS416.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS416.TabIndex = 94
        '
        'TxtWarnS415
        '
        Me.TxtWarnS415.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS415.Location = New System.Drawing.Point(447, 140)
        Me.TxtWarnS415.Name = "TxtWarnS415"
        Me.TxtWarnS415.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS415.TabIndex = 93
        '
        'TxtWarnS410
        '
        Me.TxtWarnS410.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS410.Location = New System.Drawing.Point(260, 139)
        Me.TxtWarnS410.Name = "TxtWarnS410"
        Me.TxtWarnS410.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS410.TabIndex = 92
        '
        'TxtWarnS45
        '
        Me.TxtWarnS45.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS45.Location = New System.Drawing.Point(71, 135)
        Me.TxtWarnS45.Name = "TxtWarnS45"
        Me.TxtWarnS45.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS45.TabIndex = 91
        '
        'TxtWarnS44
        '
        Me.TxtWarnS44.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS44.Location = New System.Drawing.Point(71, 108)
        Me.TxtWarnS44.Name = "TxtWarnS44"
        Me.TxtWarnS44.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS44.TabIndex = 90
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(6, 38)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(0, 12)
        Me.Label113.TabIndex = 89
        '
        'TxtWarnX49
        '
        Me.TxtWarnX49.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX49.Location = New System.Drawing.Point(313, 112)
        Me.TxtWarnX49.Name = "TxtWarnX49"
        Me.TxtWarnX49.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX49.TabIndex = 88
        '
        'TxtWarnX48
        '
        Me.TxtWarnX48.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX48.Location = New System.Drawing.Point(314, 88)
        Me.TxtWarnX48.Name = "TxtWarnX48"
        Me.TxtWarnX48.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX48.TabIndex = 87
        '
        'TxtWarnX47
        '
        Me.TxtWarnX47.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX47.Location = New System.Drawing.Point(314, 61)
        Me.TxtWarnX47.Name = "TxtWarnX47"
        Me.TxtWarnX47.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX47.TabIndex = 86
        '
        'TxtWarnS49
        '
        Me.TxtWarnS49.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS49.Location = New System.Drawing.Point(260, 113)
        Me.TxtWarnS49.Name = "TxtWarnS49"
        Me.TxtWarnS49.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS49.TabIndex = 85
        '
        'TxtWarnS48
        '
        Me.TxtWarnS48.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS48.Location = New System.Drawing.Point(259, 88)
        Me.TxtWarnS48.Name = "TxtWarnS48"
        Me.TxtWarnS48.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS48.TabIndex = 84
        '
        'TxtWarnS47
        '
        Me.TxtWarnS47.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS47.Location = New System.Drawing.Point(259, 61)
        Me.TxtWarnS47.Name = "TxtWarnS47"
        Me.TxtWarnS47.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS47.TabIndex = 83
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(195, 116)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(59, 12)
        Me.Label114.TabIndex = 81
        Me.Label114.Text = "C相电流："
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(195, 91)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(59, 12)
        Me.Label115.TabIndex = 80
        Me.Label115.Text = "B相电流："
        '
        'TxtWarnX46
        '
        Me.TxtWarnX46.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX46.Location = New System.Drawing.Point(314, 31)
        Me.TxtWarnX46.Name = "TxtWarnX46"
        Me.TxtWarnX46.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX46.TabIndex = 79
        '
        'TxtWarnS46
        '
        Me.TxtWarnS46.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS46.Location = New System.Drawing.Point(260, 31)
        Me.TxtWarnS46.Name = "TxtWarnS46"
        Me.TxtWarnS46.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS46.TabIndex = 78
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(195, 64)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(59, 12)
        Me.Label116.TabIndex = 77
        Me.Label116.Text = "A相电流："
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(330, 17)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(29, 12)
        Me.Label117.TabIndex = 76
        Me.Label117.Text = "下限"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(273, 16)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(29, 12)
        Me.Label118.TabIndex = 75
        Me.Label118.Text = "上限"
        '
        'TxtWarnX414
        '
        Me.TxtWarnX414.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX414.Location = New System.Drawing.Point(506, 111)
        Me.TxtWarnX414.Name = "TxtWarnX414"
        Me.TxtWarnX414.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX414.TabIndex = 74
        '
        'TxtWarnS414
        '
        Me.TxtWarnS414.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS414.Location = New System.Drawing.Point(447, 111)
        Me.TxtWarnS414.Name = "TxtWarnS414"
        Me.TxtWarnS414.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS414.TabIndex = 73
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(400, 143)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(41, 12)
        Me.Label119.TabIndex = 72
        Me.Label119.Text = "频率："
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(521, 16)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(29, 12)
        Me.Label120.TabIndex = 71
        Me.Label120.Text = "下限"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(461, 16)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(29, 12)
        Me.Label121.TabIndex = 70
        Me.Label121.Text = "上限"
        '
        'TxtWarnX413
        '
        Me.TxtWarnX413.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX413.Location = New System.Drawing.Point(506, 84)
        Me.TxtWarnX413.Name = "TxtWarnX413"
        Me.TxtWarnX413.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX413.TabIndex = 69
        '
        'TxtWarnX412
        '
        Me.TxtWarnX412.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX412.Location = New System.Drawing.Point(506, 57)
        Me.TxtWarnX412.Name = "TxtWarnX412"
        Me.TxtWarnX412.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX412.TabIndex = 68
        '
        'TxtWarnX411
        '
        Me.TxtWarnX411.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX411.Location = New System.Drawing.Point(506, 34)
        Me.TxtWarnX411.Name = "TxtWarnX411"
        Me.TxtWarnX411.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX411.TabIndex = 67
        '
        'TxtWarnS413
        '
        Me.TxtWarnS413.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS413.Location = New System.Drawing.Point(447, 84)
        Me.TxtWarnS413.Name = "TxtWarnS413"
        Me.TxtWarnS413.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS413.TabIndex = 66
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(378, 118)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(65, 12)
        Me.Label122.TabIndex = 65
        Me.Label122.Text = "功率因数："
        '
        'TxtWarnS412
        '
        Me.TxtWarnS412.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS412.Location = New System.Drawing.Point(447, 59)
        Me.TxtWarnS412.Name = "TxtWarnS412"
        Me.TxtWarnS412.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS412.TabIndex = 64
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(379, 90)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(65, 12)
        Me.Label123.TabIndex = 63
        Me.Label123.Text = "视在功率："
        '
        'TxtWarnS411
        '
        Me.TxtWarnS411.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS411.Location = New System.Drawing.Point(447, 34)
        Me.TxtWarnS411.Name = "TxtWarnS411"
        Me.TxtWarnS411.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS411.TabIndex = 62
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(379, 63)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(65, 12)
        Me.Label124.TabIndex = 61
        Me.Label124.Text = "无功功率："
        '
        'BtnSetSX3
        '
        Me.BtnSetSX3.Location = New System.Drawing.Point(118, 201)
        Me.BtnSetSX3.Name = "BtnSetSX3"
        Me.BtnSetSX3.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetSX3.TabIndex = 60
        Me.BtnSetSX3.Text = "设置"
        Me.BtnSetSX3.UseVisualStyleBackColor = True
        '
        'BtnReadSX3
        '
        Me.BtnReadSX3.Location = New System.Drawing.Point(31, 201)
        Me.BtnReadSX3.Name = "BtnReadSX3"
        Me.BtnReadSX3.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadSX3.TabIndex = 59
        Me.BtnReadSX3.Text = "读取"
        Me.BtnReadSX3.UseVisualStyleBackColor = True
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(142, 17)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(29, 12)
        Me.Label125.TabIndex = 58
        Me.Label125.Text = "下限"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(88, 17)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(29, 12)
        Me.Label126.TabIndex = 57
        Me.Label126.Text = "上限"
        '
        'TxtWarnX43
        '
        Me.TxtWarnX43.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX43.Location = New System.Drawing.Point(130, 84)
        Me.TxtWarnX43.Name = "TxtWarnX43"
        Me.TxtWarnX43.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX43.TabIndex = 56
        '
        'TxtWarnX42
        '
        Me.TxtWarnX42.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX42.Location = New System.Drawing.Point(130, 59)
        Me.TxtWarnX42.Name = "TxtWarnX42"
        Me.TxtWarnX42.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX42.TabIndex = 55
        '
        'TxtWarnX41
        '
        Me.TxtWarnX41.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX41.Location = New System.Drawing.Point(130, 32)
        Me.TxtWarnX41.Name = "TxtWarnX41"
        Me.TxtWarnX41.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX41.TabIndex = 54
        '
        'TxtWarnS43
        '
        Me.TxtWarnS43.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS43.Location = New System.Drawing.Point(71, 84)
        Me.TxtWarnS43.Name = "TxtWarnS43"
        Me.TxtWarnS43.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS43.TabIndex = 53
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(12, 90)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(59, 12)
        Me.Label127.TabIndex = 52
        Me.Label127.Text = "C相电压："
        '
        'TxtWarnS42
        '
        Me.TxtWarnS42.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS42.Location = New System.Drawing.Point(71, 58)
        Me.TxtWarnS42.Name = "TxtWarnS42"
        Me.TxtWarnS42.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS42.TabIndex = 51
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(14, 64)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(59, 12)
        Me.Label128.TabIndex = 50
        Me.Label128.Text = "B相电压："
        '
        'TxtWarnS41
        '
        Me.TxtWarnS41.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarnS41.Location = New System.Drawing.Point(71, 32)
        Me.TxtWarnS41.Name = "TxtWarnS41"
        Me.TxtWarnS41.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnS41.TabIndex = 49
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(14, 37)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(59, 12)
        Me.Label129.TabIndex = 48
        Me.Label129.Text = "A相电压："
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GYT)
        Me.TabPage7.Controls.Add(Me.GKG)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(824, 419)
        Me.TabPage7.TabIndex = 2
        Me.TabPage7.Text = "遥信遥控、遥调"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GYT
        '
        Me.GYT.Controls.Add(Me.Label9)
        Me.GYT.Controls.Add(Me.BtnSetYT)
        Me.GYT.Controls.Add(Me.Pdcs)
        Me.GYT.Controls.Add(Me.BtnReadYT)
        Me.GYT.Controls.Add(Me.CmbAOO)
        Me.GYT.Controls.Add(Me.Label8)
        Me.GYT.Controls.Add(Me.PYT)
        Me.GYT.Location = New System.Drawing.Point(3, 105)
        Me.GYT.Name = "GYT"
        Me.GYT.Size = New System.Drawing.Size(818, 158)
        Me.GYT.TabIndex = 3
        Me.GYT.TabStop = False
        Me.GYT.Text = "遥调输出及设置"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 12)
        Me.Label9.TabIndex = 63
        Me.Label9.Text = "相应模式下的设定值："
        '
        'BtnSetYT
        '
        Me.BtnSetYT.Location = New System.Drawing.Point(572, 16)
        Me.BtnSetYT.Name = "BtnSetYT"
        Me.BtnSetYT.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetYT.TabIndex = 62
        Me.BtnSetYT.Text = "设置"
        Me.BtnSetYT.UseVisualStyleBackColor = True
        '
        'Pdcs
        '
        Me.Pdcs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pdcs.Controls.Add(Me.BtnSetMode)
        Me.Pdcs.Controls.Add(Me.BtnReadMODE)
        Me.Pdcs.Controls.Add(Me.LblDCSdw)
        Me.Pdcs.Controls.Add(Me.Label23)
        Me.Pdcs.Controls.Add(Me.LblDCSMAX)
        Me.Pdcs.Controls.Add(Me.LblDWMin)
        Me.Pdcs.Controls.Add(Me.LblDWMAX)
        Me.Pdcs.Controls.Add(Me.TxtAMIN)
        Me.Pdcs.Controls.Add(Me.Label22)
        Me.Pdcs.Controls.Add(Me.TxtAMAX)
        Me.Pdcs.Controls.Add(Me.Label20)
        Me.Pdcs.Location = New System.Drawing.Point(6, 45)
        Me.Pdcs.Name = "Pdcs"
        Me.Pdcs.Size = New System.Drawing.Size(766, 91)
        Me.Pdcs.TabIndex = 65
        Me.Pdcs.Visible = False
        '
        'BtnSetMode
        '
        Me.BtnSetMode.Location = New System.Drawing.Point(378, 60)
        Me.BtnSetMode.Name = "BtnSetMode"
        Me.BtnSetMode.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetMode.TabIndex = 64
        Me.BtnSetMode.Text = "设置"
        Me.BtnSetMode.UseVisualStyleBackColor = True
        '
        'BtnReadMODE
        '
        Me.BtnReadMODE.Location = New System.Drawing.Point(290, 61)
        Me.BtnReadMODE.Name = "BtnReadMODE"
        Me.BtnReadMODE.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadMODE.TabIndex = 63
        Me.BtnReadMODE.Text = "读取"
        Me.BtnReadMODE.UseVisualStyleBackColor = True
        '
        'LblDCSdw
        '
        Me.LblDCSdw.AutoSize = True
        Me.LblDCSdw.Location = New System.Drawing.Point(203, 8)
        Me.LblDCSdw.Name = "LblDCSdw"
        Me.LblDCSdw.Size = New System.Drawing.Size(29, 12)
        Me.LblDCSdw.TabIndex = 15
        Me.LblDCSdw.Text = "单位"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(14, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(137, 12)
        Me.Label23.TabIndex = 14
        Me.Label23.Text = "当前输出模式最大值为："
        '
        'LblDCSMAX
        '
        Me.LblDCSMAX.AutoSize = True
        Me.LblDCSMAX.Location = New System.Drawing.Point(157, 8)
        Me.LblDCSMAX.Name = "LblDCSMAX"
        Me.LblDCSMAX.Size = New System.Drawing.Size(41, 12)
        Me.LblDCSMAX.TabIndex = 13
        Me.LblDCSMAX.Text = "******"
        '
        'LblDWMin
        '
        Me.LblDWMin.AutoSize = True
        Me.LblDWMin.Location = New System.Drawing.Point(642, 32)
        Me.LblDWMin.Name = "LblDWMin"
        Me.LblDWMin.Size = New System.Drawing.Size(29, 12)
        Me.LblDWMin.TabIndex = 12
        Me.LblDWMin.Text = "单位"
        '
        'LblDWMAX
        '
        Me.LblDWMAX.AutoSize = True
        Me.LblDWMAX.Location = New System.Drawing.Point(254, 32)
        Me.LblDWMAX.Name = "LblDWMAX"
        Me.LblDWMAX.Size = New System.Drawing.Size(29, 12)
        Me.LblDWMAX.TabIndex = 11
        Me.LblDWMAX.Text = "单位"
        '
        'TxtAMIN
        '
        Me.TxtAMIN.Location = New System.Drawing.Point(536, 28)
        Me.TxtAMIN.Name = "TxtAMIN"
        Me.TxtAMIN.Size = New System.Drawing.Size(100, 21)
        Me.TxtAMIN.TabIndex = 10
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(405, 32)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(137, 12)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = " 4mA对应参数的实际值："
        '
        'TxtAMAX
        '
        Me.TxtAMAX.Location = New System.Drawing.Point(148, 28)
        Me.TxtAMAX.Name = "TxtAMAX"
        Me.TxtAMAX.Size = New System.Drawing.Size(100, 21)
        Me.TxtAMAX.TabIndex = 8
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(14, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(137, 12)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "20mA对应参数的实际值："
        '
        'BtnReadYT
        '
        Me.BtnReadYT.Location = New System.Drawing.Point(484, 17)
        Me.BtnReadYT.Name = "BtnReadYT"
        Me.BtnReadYT.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadYT.TabIndex = 61
        Me.BtnReadYT.Text = "读取"
        Me.BtnReadYT.UseVisualStyleBackColor = True
        '
        'CmbAOO
        '
        Me.CmbAOO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAOO.FormattingEnabled = True
        Me.CmbAOO.Location = New System.Drawing.Point(156, 20)
        Me.CmbAOO.Name = "CmbAOO"
        Me.CmbAOO.Size = New System.Drawing.Size(322, 20)
        Me.CmbAOO.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(67, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 12)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "输出AOO模式："
        '
        'PYT
        '
        Me.PYT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PYT.Controls.Add(Me.BtnSetYTOut)
        Me.PYT.Controls.Add(Me.BtnReadYTOut)
        Me.PYT.Controls.Add(Me.TxtYTOutInit)
        Me.PYT.Controls.Add(Me.Label12)
        Me.PYT.Controls.Add(Me.TxtYTOut)
        Me.PYT.Controls.Add(Me.Label10)
        Me.PYT.Location = New System.Drawing.Point(8, 58)
        Me.PYT.Name = "PYT"
        Me.PYT.Size = New System.Drawing.Size(766, 34)
        Me.PYT.TabIndex = 64
        Me.PYT.Visible = False
        '
        'BtnSetYTOut
        '
        Me.BtnSetYTOut.Location = New System.Drawing.Point(649, 4)
        Me.BtnSetYTOut.Name = "BtnSetYTOut"
        Me.BtnSetYTOut.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetYTOut.TabIndex = 64
        Me.BtnSetYTOut.Text = "设置"
        Me.BtnSetYTOut.UseVisualStyleBackColor = True
        '
        'BtnReadYTOut
        '
        Me.BtnReadYTOut.Location = New System.Drawing.Point(561, 4)
        Me.BtnReadYTOut.Name = "BtnReadYTOut"
        Me.BtnReadYTOut.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadYTOut.TabIndex = 63
        Me.BtnReadYTOut.Text = "读取"
        Me.BtnReadYTOut.UseVisualStyleBackColor = True
        '
        'TxtYTOutInit
        '
        Me.TxtYTOutInit.Enabled = False
        Me.TxtYTOutInit.Location = New System.Drawing.Point(434, 5)
        Me.TxtYTOutInit.Name = "TxtYTOutInit"
        Me.TxtYTOutInit.Size = New System.Drawing.Size(100, 21)
        Me.TxtYTOutInit.TabIndex = 8
        Me.TxtYTOutInit.Text = "4"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(288, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(155, 12)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "遥调输出初始值(4～20mA)："
        '
        'TxtYTOut
        '
        Me.TxtYTOut.Location = New System.Drawing.Point(147, 5)
        Me.TxtYTOut.Name = "TxtYTOut"
        Me.TxtYTOut.Size = New System.Drawing.Size(100, 21)
        Me.TxtYTOut.TabIndex = 6
        Me.TxtYTOut.Text = "4"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(131, 12)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "遥调输出值(4～20mA)："
        '
        'GKG
        '
        Me.GKG.Controls.Add(Me.Button3)
        Me.GKG.Controls.Add(Me.GKGOut)
        Me.GKG.Controls.Add(Me.GKGIN)
        Me.GKG.Location = New System.Drawing.Point(3, 3)
        Me.GKG.Name = "GKG"
        Me.GKG.Size = New System.Drawing.Size(615, 96)
        Me.GKG.TabIndex = 2
        Me.GKG.TabStop = False
        Me.GKG.Text = "遥信遥控"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(496, 35)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 30)
        Me.Button3.TabIndex = 60
        Me.Button3.Text = "读取"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GKGOut
        '
        Me.GKGOut.Controls.Add(Me.Label34)
        Me.GKGOut.Controls.Add(Me.Label25)
        Me.GKGOut.Controls.Add(Me.Label24)
        Me.GKGOut.Controls.Add(Me.POutOff0)
        Me.GKGOut.Controls.Add(Me.POutOff1)
        Me.GKGOut.Controls.Add(Me.POutOn0)
        Me.GKGOut.Controls.Add(Me.POutOn1)
        Me.GKGOut.Location = New System.Drawing.Point(238, 20)
        Me.GKGOut.Name = "GKGOut"
        Me.GKGOut.Size = New System.Drawing.Size(226, 65)
        Me.GKGOut.TabIndex = 1
        Me.GKGOut.TabStop = False
        Me.GKGOut.Text = "继电器输出状态"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(11, 43)

    End Sub

End Class
