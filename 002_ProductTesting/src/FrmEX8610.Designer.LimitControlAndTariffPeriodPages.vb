Partial Class FrmEX8610
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        '
        'radRelevancy0
        '
        Me.radRelevancy0.Text = "闭锁"
        Me.radRelevancy0.UseVisualStyleBackColor = True
        '
        'radRelevancy1
        '
        Me.radRelevancy1.AutoSize = True
        Me.radRelevancy1.Location = New System.Drawing.Point(52, 19)
        Me.radRelevancy1.Name = "radRelevancy1"
        Me.radRelevancy1.Size = New System.Drawing.Size(71, 16)
        Me.radRelevancy1.TabIndex = 0
        Me.radRelevancy1.TabStop = True
        Me.radRelevancy1.Text = "越限报警"
        Me.radRelevancy1.UseVisualStyleBackColor = True
        '
        'fraRelay1
        '
        Me.fraRelay1.Controls.Add(Me.radState0)
        Me.fraRelay1.Controls.Add(Me.radState1)
        Me.fraRelay1.Location = New System.Drawing.Point(278, 16)
        Me.fraRelay1.Name = "fraRelay1"
        Me.fraRelay1.Size = New System.Drawing.Size(155, 46)
        Me.fraRelay1.TabIndex = 89
        Me.fraRelay1.TabStop = False
        Me.fraRelay1.Text = "输出状态控制"
        '
        'radState0
        '
        Me.radState0.AutoSize = True
        Me.radState0.Location = New System.Drawing.Point(4, 19)
        Me.radState0.Name = "radState0"
        Me.radState0.Size = New System.Drawing.Size(71, 16)
        Me.radState0.TabIndex = 1
        Me.radState0.TabStop = True
        Me.radState0.Text = "越限吸合"
        Me.radState0.UseVisualStyleBackColor = True
        '
        'radState1
        '
        Me.radState1.AutoSize = True
        Me.radState1.Location = New System.Drawing.Point(77, 19)
        Me.radState1.Name = "radState1"
        Me.radState1.Size = New System.Drawing.Size(71, 16)
        Me.radState1.TabIndex = 0
        Me.radState1.TabStop = True
        Me.radState1.Text = "正常吸合"
        Me.radState1.UseVisualStyleBackColor = True
        '
        'fraRelay0
        '
        Me.fraRelay0.Controls.Add(Me.radRelay1)
        Me.fraRelay0.Controls.Add(Me.radRelay0)
        Me.fraRelay0.Location = New System.Drawing.Point(123, 16)
        Me.fraRelay0.Name = "fraRelay0"
        Me.fraRelay0.Size = New System.Drawing.Size(151, 46)
        Me.fraRelay0.TabIndex = 88
        Me.fraRelay0.TabStop = False
        Me.fraRelay0.Text = "输出方式控制"
        '
        'radRelay1
        '
        Me.radRelay1.AutoSize = True
        Me.radRelay1.Location = New System.Drawing.Point(75, 19)
        Me.radRelay1.Name = "radRelay1"
        Me.radRelay1.Size = New System.Drawing.Size(71, 16)
        Me.radRelay1.TabIndex = 1
        Me.radRelay1.TabStop = True
        Me.radRelay1.Text = "脉冲方式"
        Me.radRelay1.UseVisualStyleBackColor = True
        '
        'radRelay0
        '
        Me.radRelay0.AutoSize = True
        Me.radRelay0.Location = New System.Drawing.Point(6, 19)
        Me.radRelay0.Name = "radRelay0"
        Me.radRelay0.Size = New System.Drawing.Size(71, 16)
        Me.radRelay0.TabIndex = 0
        Me.radRelay0.TabStop = True
        Me.radRelay0.Text = "电平方式"
        Me.radRelay0.UseVisualStyleBackColor = True
        '
        'fraRelay12
        '
        Me.fraRelay12.Controls.Add(Me.TxtWarnx11)
        Me.fraRelay12.Controls.Add(Me.TxtWarn11)
        Me.fraRelay12.Controls.Add(Me.Label37)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx10)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx16)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx15)
        Me.fraRelay12.Controls.Add(Me.TxtWarn10)
        Me.fraRelay12.Controls.Add(Me.Label27)
        Me.fraRelay12.Controls.Add(Me.TxtWarn16)
        Me.fraRelay12.Controls.Add(Me.Label28)
        Me.fraRelay12.Controls.Add(Me.TxtWarn15)
        Me.fraRelay12.Controls.Add(Me.Label29)
        Me.fraRelay12.Controls.Add(Me.Label30)
        Me.fraRelay12.Controls.Add(Me.Label31)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx14)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx13)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx12)
        Me.fraRelay12.Controls.Add(Me.TxtWarn14)
        Me.fraRelay12.Controls.Add(Me.Label32)
        Me.fraRelay12.Controls.Add(Me.TxtWarn13)
        Me.fraRelay12.Controls.Add(Me.Label33)
        Me.fraRelay12.Controls.Add(Me.TxtWarn12)
        Me.fraRelay12.Controls.Add(Me.Label36)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx5)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx4)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx3)
        Me.fraRelay12.Controls.Add(Me.TxtWarn5)
        Me.fraRelay12.Controls.Add(Me.Label12)
        Me.fraRelay12.Controls.Add(Me.TxtWarn4)
        Me.fraRelay12.Controls.Add(Me.Label20)
        Me.fraRelay12.Controls.Add(Me.TxtWarn3)
        Me.fraRelay12.Controls.Add(Me.Label26)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx9)
        Me.fraRelay12.Controls.Add(Me.TxtWarn9)
        Me.fraRelay12.Controls.Add(Me.Label49)
        Me.fraRelay12.Controls.Add(Me.Label44)
        Me.fraRelay12.Controls.Add(Me.Label45)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx8)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx7)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx6)
        Me.fraRelay12.Controls.Add(Me.TxtWarn8)
        Me.fraRelay12.Controls.Add(Me.Label46)
        Me.fraRelay12.Controls.Add(Me.TxtWarn7)
        Me.fraRelay12.Controls.Add(Me.Label47)
        Me.fraRelay12.Controls.Add(Me.TxtWarn6)
        Me.fraRelay12.Controls.Add(Me.Label48)
        Me.fraRelay12.Controls.Add(Me.BtnSetSX)
        Me.fraRelay12.Controls.Add(Me.BtnReadSX)
        Me.fraRelay12.Controls.Add(Me.Label39)
        Me.fraRelay12.Controls.Add(Me.Label40)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx2)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx1)
        Me.fraRelay12.Controls.Add(Me.TxtWarnx0)
        Me.fraRelay12.Controls.Add(Me.TxtWarn2)
        Me.fraRelay12.Controls.Add(Me.Label41)
        Me.fraRelay12.Controls.Add(Me.TxtWarn1)
        Me.fraRelay12.Controls.Add(Me.Label42)
        Me.fraRelay12.Controls.Add(Me.TxtWarn0)
        Me.fraRelay12.Controls.Add(Me.Label43)
        Me.fraRelay12.Location = New System.Drawing.Point(10, 197)
        Me.fraRelay12.Name = "fraRelay12"
        Me.fraRelay12.Size = New System.Drawing.Size(807, 198)
        Me.fraRelay12.TabIndex = 2
        Me.fraRelay12.TabStop = False
        Me.fraRelay12.Text = "继电器报警上下限"
        '
        'TxtWarnx11
        '
        Me.TxtWarnx11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx11.Location = New System.Drawing.Point(403, 167)
        Me.TxtWarnx11.Name = "TxtWarnx11"
        Me.TxtWarnx11.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx11.TabIndex = 106
        '
        'TxtWarn11
        '
        Me.TxtWarn11.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn11.Location = New System.Drawing.Point(342, 167)
        Me.TxtWarn11.Name = "TxtWarn11"
        Me.TxtWarn11.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn11.TabIndex = 105
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(262, 171)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(83, 12)
        Me.Label37.TabIndex = 104
        Me.Label37.Text = "零序电流(A)："
        '
        'TxtWarnx10
        '
        Me.TxtWarnx10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx10.Location = New System.Drawing.Point(404, 141)
        Me.TxtWarnx10.Name = "TxtWarnx10"
        Me.TxtWarnx10.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx10.TabIndex = 103
        '
        'TxtWarnx16
        '
        Me.TxtWarnx16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx16.Location = New System.Drawing.Point(629, 139)
        Me.TxtWarnx16.Name = "TxtWarnx16"
        Me.TxtWarnx16.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx16.TabIndex = 102
        '
        'TxtWarnx15
        '
        Me.TxtWarnx15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx15.Location = New System.Drawing.Point(629, 112)
        Me.TxtWarnx15.Name = "TxtWarnx15"
        Me.TxtWarnx15.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx15.TabIndex = 101
        '
        'TxtWarn10
        '
        Me.TxtWarn10.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn10.Location = New System.Drawing.Point(343, 141)
        Me.TxtWarn10.Name = "TxtWarn10"
        Me.TxtWarn10.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn10.TabIndex = 100
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(268, 145)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(77, 12)
        Me.Label27.TabIndex = 99
        Me.Label27.Text = "C相电流(A)："
        '
        'TxtWarn16
        '
        Me.TxtWarn16.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn16.Location = New System.Drawing.Point(568, 139)
        Me.TxtWarn16.Name = "TxtWarn16"
        Me.TxtWarn16.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn16.TabIndex = 98
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(528, 143)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(41, 12)
        Me.Label28.TabIndex = 97
        Me.Label28.Text = "频率："
        '
        'TxtWarn15
        '
        Me.TxtWarn15.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn15.Location = New System.Drawing.Point(568, 112)
        Me.TxtWarn15.Name = "TxtWarn15"
        Me.TxtWarn15.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn15.TabIndex = 96
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(504, 116)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(65, 12)
        Me.Label29.TabIndex = 95
        Me.Label29.Text = "功率因数："
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(641, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 12)
        Me.Label30.TabIndex = 94
        Me.Label30.Text = "下限"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(583, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(29, 12)
        Me.Label31.TabIndex = 93
        Me.Label31.Text = "上限"
        '
        'TxtWarnx14
        '
        Me.TxtWarnx14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx14.Location = New System.Drawing.Point(630, 85)
        Me.TxtWarnx14.Name = "TxtWarnx14"
        Me.TxtWarnx14.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx14.TabIndex = 92
        '
        'TxtWarnx13
        '
        Me.TxtWarnx13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx13.Location = New System.Drawing.Point(630, 60)
        Me.TxtWarnx13.Name = "TxtWarnx13"
        Me.TxtWarnx13.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx13.TabIndex = 91
        '
        'TxtWarnx12
        '
        Me.TxtWarnx12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx12.Location = New System.Drawing.Point(630, 33)
        Me.TxtWarnx12.Name = "TxtWarnx12"
        Me.TxtWarnx12.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx12.TabIndex = 90
        '
        'TxtWarn14
        '
        Me.TxtWarn14.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn14.Location = New System.Drawing.Point(569, 85)
        Me.TxtWarn14.Name = "TxtWarn14"
        Me.TxtWarn14.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn14.TabIndex = 89
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(480, 89)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(89, 12)
        Me.Label32.TabIndex = 88
        Me.Label32.Text = "视在功率(VA)："
        '
        'TxtWarn13
        '
        Me.TxtWarn13.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn13.Location = New System.Drawing.Point(569, 60)
        Me.TxtWarn13.Name = "TxtWarn13"
        Me.TxtWarn13.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn13.TabIndex = 87
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(474, 64)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(95, 12)
        Me.Label33.TabIndex = 86
        Me.Label33.Text = "无功功率(Var)："
        '
        'TxtWarn12
        '
        Me.TxtWarn12.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn12.Location = New System.Drawing.Point(569, 33)
        Me.TxtWarn12.Name = "TxtWarn12"
        Me.TxtWarn12.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn12.TabIndex = 85
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(486, 37)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(83, 12)
        Me.Label36.TabIndex = 84
        Me.Label36.Text = "有功功率(W)："
        '
        'TxtWarnx5
        '
        Me.TxtWarnx5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx5.Location = New System.Drawing.Point(169, 166)
        Me.TxtWarnx5.Name = "TxtWarnx5"
        Me.TxtWarnx5.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx5.TabIndex = 83
        '
        'TxtWarnx4
        '
        Me.TxtWarnx4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx4.Location = New System.Drawing.Point(169, 141)
        Me.TxtWarnx4.Name = "TxtWarnx4"
        Me.TxtWarnx4.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx4.TabIndex = 82
        '
        'TxtWarnx3
        '
        Me.TxtWarnx3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx3.Location = New System.Drawing.Point(169, 114)
        Me.TxtWarnx3.Name = "TxtWarnx3"
        Me.TxtWarnx3.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx3.TabIndex = 81
        '
        'TxtWarn5
        '
        Me.TxtWarn5.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn5.Location = New System.Drawing.Point(108, 166)
        Me.TxtWarn5.Name = "TxtWarn5"
        Me.TxtWarn5.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn5.TabIndex = 80
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(30, 170)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 12)
        Me.Label12.TabIndex = 79
        Me.Label12.Text = "AB相电压(V)："
        '
        'TxtWarn4
        '
        Me.TxtWarn4.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn4.Location = New System.Drawing.Point(108, 141)
        Me.TxtWarn4.Name = "TxtWarn4"
        Me.TxtWarn4.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn4.TabIndex = 78
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(36, 145)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 12)
        Me.Label20.TabIndex = 77
        Me.Label20.Text = "C相电压(V)："
        '
        'TxtWarn3
        '
        Me.TxtWarn3.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn3.Location = New System.Drawing.Point(108, 114)
        Me.TxtWarn3.Name = "TxtWarn3"
        Me.TxtWarn3.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn3.TabIndex = 76
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(36, 118)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(77, 12)
        Me.Label26.TabIndex = 75
        Me.Label26.Text = "B相电压(V)："
        '
        'TxtWarnx9
        '
        Me.TxtWarnx9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx9.Location = New System.Drawing.Point(405, 114)
        Me.TxtWarnx9.Name = "TxtWarnx9"
        Me.TxtWarnx9.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx9.TabIndex = 74
        '
        'TxtWarn9
        '
        Me.TxtWarn9.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn9.Location = New System.Drawing.Point(342, 114)
        Me.TxtWarn9.Name = "TxtWarn9"
        Me.TxtWarn9.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn9.TabIndex = 73
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(268, 118)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(77, 12)
        Me.Label49.TabIndex = 72
        Me.Label49.Text = "B相电流(A)："
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(415, 20)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(29, 12)
        Me.Label44.TabIndex = 71
        Me.Label44.Text = "下限"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(353, 20)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(29, 12)
        Me.Label45.TabIndex = 70
        Me.Label45.Text = "上限"
        '
        'TxtWarnx8
        '
        Me.TxtWarnx8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx8.Location = New System.Drawing.Point(405, 87)
        Me.TxtWarnx8.Name = "TxtWarnx8"
        Me.TxtWarnx8.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx8.TabIndex = 69
        '
        'TxtWarnx7
        '
        Me.TxtWarnx7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx7.Location = New System.Drawing.Point(405, 62)
        Me.TxtWarnx7.Name = "TxtWarnx7"
        Me.TxtWarnx7.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx7.TabIndex = 68
        '
        'TxtWarnx6
        '
        Me.TxtWarnx6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx6.Location = New System.Drawing.Point(405, 35)
        Me.TxtWarnx6.Name = "TxtWarnx6"
        Me.TxtWarnx6.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx6.TabIndex = 67
        '
        'TxtWarn8
        '
        Me.TxtWarn8.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn8.Location = New System.Drawing.Point(342, 87)
        Me.TxtWarn8.Name = "TxtWarn8"
        Me.TxtWarn8.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn8.TabIndex = 66
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(268, 91)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(77, 12)
        Me.Label46.TabIndex = 65
        Me.Label46.Text = "A相电流(A)："
        '
        'TxtWarn7
        '
        Me.TxtWarn7.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn7.Location = New System.Drawing.Point(342, 62)
        Me.TxtWarn7.Name = "TxtWarn7"
        Me.TxtWarn7.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn7.TabIndex = 64
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(250, 66)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(95, 12)
        Me.Label47.TabIndex = 63
        Me.Label47.Text = "CA相线电压(V)："
        '
        'TxtWarn6
        '
        Me.TxtWarn6.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn6.Location = New System.Drawing.Point(342, 35)
        Me.TxtWarn6.Name = "TxtWarn6"
        Me.TxtWarn6.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn6.TabIndex = 62
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(250, 39)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(95, 12)
        Me.Label48.TabIndex = 61
        Me.Label48.Text = "BC相线电压(V)："
        '
        'BtnSetSX
        '
        Me.BtnSetSX.Location = New System.Drawing.Point(711, 100)
        Me.BtnSetSX.Name = "BtnSetSX"
        Me.BtnSetSX.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetSX.TabIndex = 60
        Me.BtnSetSX.Text = "设置"
        Me.BtnSetSX.UseVisualStyleBackColor = True
        '
        'BtnReadSX
        '
        Me.BtnReadSX.Location = New System.Drawing.Point(711, 59)
        Me.BtnReadSX.Name = "BtnReadSX"
        Me.BtnReadSX.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadSX.TabIndex = 59
        Me.BtnReadSX.Text = "读取"
        Me.BtnReadSX.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(181, 18)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(29, 12)
        Me.Label39.TabIndex = 58
        Me.Label39.Text = "下限"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(123, 18)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(29, 12)
        Me.Label40.TabIndex = 57
        Me.Label40.Text = "上限"
        '
        'TxtWarnx2
        '
        Me.TxtWarnx2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx2.Location = New System.Drawing.Point(170, 87)
        Me.TxtWarnx2.Name = "TxtWarnx2"
        Me.TxtWarnx2.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx2.TabIndex = 56
        '
        'TxtWarnx1
        '
        Me.TxtWarnx1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx1.Location = New System.Drawing.Point(170, 62)
        Me.TxtWarnx1.Name = "TxtWarnx1"
        Me.TxtWarnx1.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx1.TabIndex = 55
        '
        'TxtWarnx0
        '
        Me.TxtWarnx0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnx0.Location = New System.Drawing.Point(170, 35)
        Me.TxtWarnx0.Name = "TxtWarnx0"
        Me.TxtWarnx0.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarnx0.TabIndex = 54
        '
        'TxtWarn2
        '
        Me.TxtWarn2.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn2.Location = New System.Drawing.Point(109, 87)
        Me.TxtWarn2.Name = "TxtWarn2"
        Me.TxtWarn2.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn2.TabIndex = 53
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(36, 91)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(77, 12)
        Me.Label41.TabIndex = 52
        Me.Label41.Text = "A相电压(V)："
        '
        'TxtWarn1
        '
        Me.TxtWarn1.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn1.Location = New System.Drawing.Point(109, 62)
        Me.TxtWarn1.Name = "TxtWarn1"
        Me.TxtWarn1.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn1.TabIndex = 51
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 66)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(107, 12)
        Me.Label42.TabIndex = 50
        Me.Label42.Text = "电压不平衡度(%)："
        '
        'TxtWarn0
        '
        Me.TxtWarn0.BackColor = System.Drawing.Color.Cornsilk
        Me.TxtWarn0.Location = New System.Drawing.Point(109, 35)
        Me.TxtWarn0.Name = "TxtWarn0"
        Me.TxtWarn0.Size = New System.Drawing.Size(54, 21)
        Me.TxtWarn0.TabIndex = 49
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 39)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(107, 12)
        Me.Label43.TabIndex = 48
        Me.Label43.Text = "电流不平衡度(%)："
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Grate)
        Me.TabPage8.Controls.Add(Me.GroupBox18)
        Me.TabPage8.Location = New System.Drawing.Point(4, 21)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(828, 420)
        Me.TabPage8.TabIndex = 3
        Me.TabPage8.Text = "费率和时段设定"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Grate
        '
        Me.Grate.Controls.Add(Me.BtnClearRateElec)
        Me.Grate.Controls.Add(Me.BtnRWRateElec)
        Me.Grate.Controls.Add(Me.TxtRateElec15)
        Me.Grate.Controls.Add(Me.Label132)
        Me.Grate.Controls.Add(Me.TxtRateElec14)
        Me.Grate.Controls.Add(Me.Label131)
        Me.Grate.Controls.Add(Me.TxtRateElec13)
        Me.Grate.Controls.Add(Me.Label130)
        Me.Grate.Controls.Add(Me.TxtRateElec12)
        Me.Grate.Controls.Add(Me.Label129)
        Me.Grate.Controls.Add(Me.TxtRateElec11)
        Me.Grate.Controls.Add(Me.Label128)
        Me.Grate.Controls.Add(Me.TxtRateElec10)
        Me.Grate.Controls.Add(Me.Label127)
        Me.Grate.Controls.Add(Me.TxtRateElec9)
        Me.Grate.Controls.Add(Me.Label126)
        Me.Grate.Controls.Add(Me.TxtRateElec8)
        Me.Grate.Controls.Add(Me.Label125)
        Me.Grate.Controls.Add(Me.TxtRateElec7)
        Me.Grate.Controls.Add(Me.Label124)
        Me.Grate.Controls.Add(Me.TxtRateElec6)
        Me.Grate.Controls.Add(Me.Label123)
        Me.Grate.Controls.Add(Me.TxtRateElec5)
        Me.Grate.Controls.Add(Me.Label122)
        Me.Grate.Controls.Add(Me.TxtRateElec4)
        Me.Grate.Controls.Add(Me.Label121)
        Me.Grate.Controls.Add(Me.TxtRateElec3)
        Me.Grate.Controls.Add(Me.Label120)
        Me.Grate.Controls.Add(Me.TxtRateElec2)
        Me.Grate.Controls.Add(Me.Label119)
        Me.Grate.Controls.Add(Me.TxtRateElec1)
        Me.Grate.Controls.Add(Me.Label118)
        Me.Grate.Controls.Add(Me.TxtRateElec0)
        Me.Grate.Controls.Add(Me.Label117)
        Me.Grate.Location = New System.Drawing.Point(45, 70)
        Me.Grate.Name = "Grate"
        Me.Grate.Size = New System.Drawing.Size(716, 280)
        Me.Grate.TabIndex = 1
        Me.Grate.TabStop = False
        Me.Grate.Text = "费率参数"
        '
        'BtnClearRateElec
        '
        Me.BtnClearRateElec.Location = New System.Drawing.Point(621, 144)
        Me.BtnClearRateElec.Name = "BtnClearRateElec"
        Me.BtnClearRateElec.Size = New System.Drawing.Size(80, 28)
        Me.BtnClearRateElec.TabIndex = 112
        Me.BtnClearRateElec.Text = "清零"
        '
        'BtnRWRateElec
        '
        Me.BtnRWRateElec.Location = New System.Drawing.Point(621, 98)
        Me.BtnRWRateElec.Name = "BtnRWRateElec"
        Me.BtnRWRateElec.Size = New System.Drawing.Size(80, 28)
        Me.BtnRWRateElec.TabIndex = 111
        Me.BtnRWRateElec.Text = "读取"
        '
        'TxtRateElec15
        '
        Me.TxtRateElec15.Location = New System.Drawing.Point(474, 238)
        Me.TxtRateElec15.Name = "TxtRateElec15"
        Me.TxtRateElec15.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec15.TabIndex = 45
        Me.TxtRateElec15.Text = "1"
        Me.TxtRateElec15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(316, 241)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(161, 12)
        Me.Label132.TabIndex = 44
        Me.Label132.Text = "费率平反向无功电度Eq_exp："
        '
        'TxtRateElec14
        '
        Me.TxtRateElec14.Location = New System.Drawing.Point(474, 211)
        Me.TxtRateElec14.Name = "TxtRateElec14"
        Me.TxtRateElec14.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec14.TabIndex = 43
        Me.TxtRateElec14.Text = "1"
        Me.TxtRateElec14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(316, 214)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(161, 12)
        Me.Label131.TabIndex = 42
        Me.Label131.Text = "费率平正向无功电度Eq_imp："
        '
        'TxtRateElec13
        '
        Me.TxtRateElec13.Location = New System.Drawing.Point(474, 184)
        Me.TxtRateElec13.Name = "TxtRateElec13"
        Me.TxtRateElec13.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec13.TabIndex = 41
        Me.TxtRateElec13.Text = "1"
        Me.TxtRateElec13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(316, 187)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(161, 12)
        Me.Label130.TabIndex = 40
        Me.Label130.Text = "费率平反向有功电度Ep_exp："
        '
        'TxtRateElec12
        '
        Me.TxtRateElec12.Location = New System.Drawing.Point(474, 157)
        Me.TxtRateElec12.Name = "TxtRateElec12"
        Me.TxtRateElec12.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec12.TabIndex = 39
        Me.TxtRateElec12.Text = "1"
        Me.TxtRateElec12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(316, 160)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(161, 12)
        Me.Label129.TabIndex = 38
        Me.Label129.Text = "费率平正向有功电度Ep_imp："
        '
        'TxtRateElec11
        '
        Me.TxtRateElec11.Location = New System.Drawing.Point(474, 95)
        Me.TxtRateElec11.Name = "TxtRateElec11"
        Me.TxtRateElec11.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec11.TabIndex = 37
        Me.TxtRateElec11.Text = "1"
        Me.TxtRateElec11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(316, 98)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(161, 12)
        Me.Label128.TabIndex = 36
        Me.Label128.Text = "费率谷反向无功电度Eq_exp："
        '
        'TxtRateElec10
        '
        Me.TxtRateElec10.Location = New System.Drawing.Point(474, 68)
        Me.TxtRateElec10.Name = "TxtRateElec10"
        Me.TxtRateElec10.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec10.TabIndex = 35
        Me.TxtRateElec10.Text = "1"
        Me.TxtRateElec10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(316, 71)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(161, 12)
        Me.Label127.TabIndex = 34
        Me.Label127.Text = "费率谷正向无功电度Eq_imp："
        '
        'TxtRateElec9
        '
        Me.TxtRateElec9.Location = New System.Drawing.Point(474, 41)
        Me.TxtRateElec9.Name = "TxtRateElec9"
        Me.TxtRateElec9.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec9.TabIndex = 33
        Me.TxtRateElec9.Text = "1"
        Me.TxtRateElec9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(316, 44)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(161, 12)
        Me.Label126.TabIndex = 32
        Me.Label126.Text = "费率谷反向有功电度Ep_exp："
        '
        'TxtRateElec8
        '
        Me.TxtRateElec8.Location = New System.Drawing.Point(474, 14)
        Me.TxtRateElec8.Name = "TxtRateElec8"
        Me.TxtRateElec8.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec8.TabIndex = 31
        Me.TxtRateElec8.Text = "1"
        Me.TxtRateElec8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(316, 17)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(161, 12)
        Me.Label125.TabIndex = 30
        Me.Label125.Text = "费率谷正向有功电度Ep_imp："
        '
        'TxtRateElec7
        '
        Me.TxtRateElec7.Location = New System.Drawing.Point(168, 238)
        Me.TxtRateElec7.Name = "TxtRateElec7"
        Me.TxtRateElec7.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec7.TabIndex = 29
        Me.TxtRateElec7.Text = "1"
        Me.TxtRateElec7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(10, 241)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(161, 12)
        Me.Label124.TabIndex = 28
        Me.Label124.Text = "费率峰反向无功电度Eq_exp："
        '
        'TxtRateElec6
        '
        Me.TxtRateElec6.Location = New System.Drawing.Point(168, 211)
        Me.TxtRateElec6.Name = "TxtRateElec6"
        Me.TxtRateElec6.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec6.TabIndex = 27
        Me.TxtRateElec6.Text = "1"
        Me.TxtRateElec6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(10, 214)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(161, 12)
        Me.Label123.TabIndex = 26
        Me.Label123.Text = "费率峰正向无功电度Eq_imp："
        '
        'TxtRateElec5
        '
        Me.TxtRateElec5.Location = New System.Drawing.Point(168, 184)
        Me.TxtRateElec5.Name = "TxtRateElec5"
        Me.TxtRateElec5.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec5.TabIndex = 25
        Me.TxtRateElec5.Text = "1"
        Me.TxtRateElec5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(10, 187)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(161, 12)
        Me.Label122.TabIndex = 24
        Me.Label122.Text = "费率峰反向有功电度Ep_exp："
        '
        'TxtRateElec4
        '
        Me.TxtRateElec4.Location = New System.Drawing.Point(168, 157)
        Me.TxtRateElec4.Name = "TxtRateElec4"
        Me.TxtRateElec4.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec4.TabIndex = 23
        Me.TxtRateElec4.Text = "1"
        Me.TxtRateElec4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(10, 160)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(161, 12)
        Me.Label121.TabIndex = 22
        Me.Label121.Text = "费率峰正向有功电度Ep_imp："
        '
        'TxtRateElec3
        '
        Me.TxtRateElec3.Location = New System.Drawing.Point(168, 95)
        Me.TxtRateElec3.Name = "TxtRateElec3"
        Me.TxtRateElec3.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec3.TabIndex = 21
        Me.TxtRateElec3.Text = "1"
        Me.TxtRateElec3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(10, 98)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(161, 12)
        Me.Label120.TabIndex = 20
        Me.Label120.Text = "费率波反向无功电度Eq_exp："
        '
        'TxtRateElec2
        '
        Me.TxtRateElec2.Location = New System.Drawing.Point(168, 68)
        Me.TxtRateElec2.Name = "TxtRateElec2"
        Me.TxtRateElec2.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec2.TabIndex = 19
        Me.TxtRateElec2.Text = "1"
        Me.TxtRateElec2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(10, 71)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(161, 12)
        Me.Label119.TabIndex = 18
        Me.Label119.Text = "费率波正向无功电度Eq_imp："
        '
        'TxtRateElec1
        '
        Me.TxtRateElec1.Location = New System.Drawing.Point(168, 41)
        Me.TxtRateElec1.Name = "TxtRateElec1"
        Me.TxtRateElec1.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec1.TabIndex = 17
        Me.TxtRateElec1.Text = "1"
        Me.TxtRateElec1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(10, 44)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(161, 12)
        Me.Label118.TabIndex = 16
        Me.Label118.Text = "费率波反向有功电度Ep_exp："
        '
        'TxtRateElec0
        '
        Me.TxtRateElec0.Location = New System.Drawing.Point(168, 14)
        Me.TxtRateElec0.Name = "TxtRateElec0"
        Me.TxtRateElec0.Size = New System.Drawing.Size(111, 21)
        Me.TxtRateElec0.TabIndex = 15
        Me.TxtRateElec0.Text = "1"
        Me.TxtRateElec0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(10, 17)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(161, 12)
        Me.Label117.TabIndex = 0
        Me.Label117.Text = "费率波正向有功电度Ep_imp："
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.BtnSetRateTime)
        Me.GroupBox18.Controls.Add(Me.BtnReadRateTime)
        Me.GroupBox18.Controls.Add(Me.CmbRateMinute)
        Me.GroupBox18.Controls.Add(Me.Label116)
        Me.GroupBox18.Controls.Add(Me.CmbRateHour)
        Me.GroupBox18.Controls.Add(Me.Label115)
        Me.GroupBox18.Controls.Add(Me.CmbRate)
        Me.GroupBox18.Controls.Add(Me.Label114)
        Me.GroupBox18.Controls.Add(Me.CmbTime)
        Me.GroupBox18.Controls.Add(Me.Label113)
        Me.GroupBox18.Location = New System.Drawing.Point(45, 13)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(716, 51)
        Me.GroupBox18.TabIndex = 0
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "费率和时段设置"
        '
        'BtnSetRateTime
        '
        Me.BtnSetRateTime.Location = New System.Drawing.Point(646, 15)
        Me.BtnSetRateTime.Name = "BtnSetRateTime"
        Me.BtnSetRateTime.Size = New System.Drawing.Size(62, 28)
        Me.BtnSetRateTime.TabIndex = 114
        Me.BtnSetRateTime.Text = "设定"
        '
        'BtnReadRateTime
        '
        Me.BtnReadRateTime.Location = New System.Drawing.Point(571, 15)
        Me.BtnReadRateTime.Name = "BtnReadRateTime"
        Me.BtnReadRateTime.Size = New System.Drawing.Size(62, 28)
        Me.BtnReadRateTime.TabIndex = 113
        Me.BtnReadRateTime.Text = "读取"
        '
        'CmbRateMinute
        '
        Me.CmbRateMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRateMinute.FormattingEnabled = True
        Me.CmbRateMinute.Location = New System.Drawing.Point(493, 20)
        Me.CmbRateMinute.Name = "CmbRateMinute"
        Me.CmbRateMinute.Size = New System.Drawing.Size(63, 20)
        Me.CmbRateMinute.TabIndex = 24
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(472, 24)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(29, 12)
        Me.Label116.TabIndex = 23
        Me.Label116.Text = "分："
        '
        'CmbRateHour
        '
        Me.CmbRateHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRateHour.FormattingEnabled = True
        Me.CmbRateHour.Location = New System.Drawing.Point(370, 20)
        Me.CmbRateHour.Name = "CmbRateHour"
        Me.CmbRateHour.Size = New System.Drawing.Size(63, 20)
        Me.CmbRateHour.TabIndex = 22
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(346, 24)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(29, 12)
        Me.Label115.TabIndex = 21
        Me.Label115.Text = "时："
        '
        'CmbRate
        '
        Me.CmbRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRate.FormattingEnabled = True
        Me.CmbRate.Location = New System.Drawing.Point(254, 20)
        Me.CmbRate.Name = "CmbRate"
        Me.CmbRate.Size = New System.Drawing.Size(63, 20)
        Me.CmbRate.TabIndex = 20
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(206, 24)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(53, 12)
        Me.Label114.TabIndex = 19
        Me.Label114.Text = "费率号："
        '
        'CmbTime
        '
        Me.CmbTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTime.FormattingEnabled = True
        Me.CmbTime.Location = New System.Drawing.Point(82, 20)
        Me.CmbTime.Name = "CmbTime"
        Me.CmbTime.Size = New System.Drawing.Size(103, 20)
        Me.CmbTime.TabIndex = 18
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(21, 26)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(65, 12)
        Me.Label113.TabIndex = 0
        Me.Label113.Text = "时段选择："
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
        'TimSearchData
        '
        Me.TimSearchData.Interval = 2000
        '
        'TimReadData
        '
        Me.TimReadData.Interval = 6000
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
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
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
        'TL3
        '
        Me.TL3.Name = "TL3"
        Me.TL3.Size = New System.Drawing.Size(65, 17)
        Me.TL3.Text = "当前时间："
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
        Me.GroupBox3.TabIndex = 118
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
    End Sub

End Class
