Partial Class FrmEX8
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEX8))
        Me.CmbWarnKG25.Location = New System.Drawing.Point(257, 137)
        Me.CmbWarnKG25.Name = "CmbWarnKG25"
        Me.CmbWarnKG25.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG25.TabIndex = 20
        '
        'CmbWarnPara6
        '
        Me.CmbWarnPara6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnPara6.FormattingEnabled = True
        Me.CmbWarnPara6.Location = New System.Drawing.Point(498, 163)
        Me.CmbWarnPara6.Name = "CmbWarnPara6"
        Me.CmbWarnPara6.Size = New System.Drawing.Size(60, 20)
        Me.CmbWarnPara6.TabIndex = 24
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(204, 140)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(59, 12)
        Me.Label66.TabIndex = 19
        Me.Label66.Text = "继电器1："
        '
        'TxtWarnData8
        '
        Me.TxtWarnData8.Location = New System.Drawing.Point(734, 216)
        Me.TxtWarnData8.Name = "TxtWarnData8"
        Me.TxtWarnData8.Size = New System.Drawing.Size(72, 21)
        Me.TxtWarnData8.TabIndex = 28
        '
        'CmbWarnStart5
        '
        Me.CmbWarnStart5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnStart5.FormattingEnabled = True
        Me.CmbWarnStart5.Location = New System.Drawing.Point(126, 137)
        Me.CmbWarnStart5.Name = "CmbWarnStart5"
        Me.CmbWarnStart5.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnStart5.TabIndex = 18
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(452, 166)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(53, 12)
        Me.Label81.TabIndex = 23
        Me.Label81.Text = "报警项："
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(66, 140)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(65, 12)
        Me.Label67.TabIndex = 0
        Me.Label67.Text = "报警启动："
        '
        'CmbWarnSX7
        '
        Me.CmbWarnSX7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnSX7.FormattingEnabled = True
        Me.CmbWarnSX7.Location = New System.Drawing.Point(616, 190)
        Me.CmbWarnSX7.Name = "CmbWarnSX7"
        Me.CmbWarnSX7.Size = New System.Drawing.Size(70, 20)
        Me.CmbWarnSX7.TabIndex = 26
        '
        'CmbWarnKG36
        '
        Me.CmbWarnKG36.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG36.FormattingEnabled = True
        Me.CmbWarnKG36.Location = New System.Drawing.Point(380, 163)
        Me.CmbWarnKG36.Name = "CmbWarnKG36"
        Me.CmbWarnKG36.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG36.TabIndex = 22
        '
        'BtnSetWarnPara
        '
        Me.BtnSetWarnPara.Location = New System.Drawing.Point(501, 248)
        Me.BtnSetWarnPara.Name = "BtnSetWarnPara"
        Me.BtnSetWarnPara.Size = New System.Drawing.Size(121, 23)
        Me.BtnSetWarnPara.TabIndex = 112
        Me.BtnSetWarnPara.Text = "设置报警参数"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(327, 166)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(59, 12)
        Me.Label95.TabIndex = 21
        Me.Label95.Text = "继电器2："
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(570, 193)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(53, 12)
        Me.Label99.TabIndex = 25
        Me.Label99.Text = "上下限："
        '
        'CmbWarnKG26
        '
        Me.CmbWarnKG26.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG26.FormattingEnabled = True
        Me.CmbWarnKG26.Location = New System.Drawing.Point(257, 163)
        Me.CmbWarnKG26.Name = "CmbWarnKG26"
        Me.CmbWarnKG26.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG26.TabIndex = 20
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(686, 219)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(53, 12)
        Me.Label105.TabIndex = 27
        Me.Label105.Text = "报警值："
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(204, 166)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(59, 12)
        Me.Label96.TabIndex = 19
        Me.Label96.Text = "继电器1："
        '
        'CmbWarnPara7
        '
        Me.CmbWarnPara7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnPara7.FormattingEnabled = True
        Me.CmbWarnPara7.Location = New System.Drawing.Point(498, 190)
        Me.CmbWarnPara7.Name = "CmbWarnPara7"
        Me.CmbWarnPara7.Size = New System.Drawing.Size(60, 20)
        Me.CmbWarnPara7.TabIndex = 24
        '
        'CmbWarnStart6
        '
        Me.CmbWarnStart6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnStart6.FormattingEnabled = True
        Me.CmbWarnStart6.Location = New System.Drawing.Point(126, 163)
        Me.CmbWarnStart6.Name = "CmbWarnStart6"
        Me.CmbWarnStart6.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnStart6.TabIndex = 18
        '
        'BtnReadWarnPara
        '
        Me.BtnReadWarnPara.Location = New System.Drawing.Point(358, 248)
        Me.BtnReadWarnPara.Name = "BtnReadWarnPara"
        Me.BtnReadWarnPara.Size = New System.Drawing.Size(121, 23)
        Me.BtnReadWarnPara.TabIndex = 111
        Me.BtnReadWarnPara.Text = "读取报警参数"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(66, 166)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(65, 12)
        Me.Label97.TabIndex = 0
        Me.Label97.Text = "报警启动："
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(452, 193)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(53, 12)
        Me.Label100.TabIndex = 23
        Me.Label100.Text = "报警项："
        '
        'CmbWarnSX8
        '
        Me.CmbWarnSX8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnSX8.FormattingEnabled = True
        Me.CmbWarnSX8.Location = New System.Drawing.Point(616, 216)
        Me.CmbWarnSX8.Name = "CmbWarnSX8"
        Me.CmbWarnSX8.Size = New System.Drawing.Size(70, 20)
        Me.CmbWarnSX8.TabIndex = 26
        '
        'CmbWarnKG37
        '
        Me.CmbWarnKG37.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG37.FormattingEnabled = True
        Me.CmbWarnKG37.Location = New System.Drawing.Point(380, 190)
        Me.CmbWarnKG37.Name = "CmbWarnKG37"
        Me.CmbWarnKG37.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG37.TabIndex = 22
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(327, 193)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(59, 12)
        Me.Label101.TabIndex = 21
        Me.Label101.Text = "继电器2："
        '
        'TxtWarnTime
        '
        Me.TxtWarnTime.Location = New System.Drawing.Point(129, 249)
        Me.TxtWarnTime.Name = "TxtWarnTime"
        Me.TxtWarnTime.Size = New System.Drawing.Size(52, 21)
        Me.TxtWarnTime.TabIndex = 16
        Me.TxtWarnTime.Text = "0.0"
        Me.TxtWarnTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmbWarnKG27
        '
        Me.CmbWarnKG27.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG27.FormattingEnabled = True
        Me.CmbWarnKG27.Location = New System.Drawing.Point(257, 190)
        Me.CmbWarnKG27.Name = "CmbWarnKG27"
        Me.CmbWarnKG27.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG27.TabIndex = 20
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(570, 219)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(53, 12)
        Me.Label106.TabIndex = 25
        Me.Label106.Text = "上下限："
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(204, 193)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(59, 12)
        Me.Label103.TabIndex = 19
        Me.Label103.Text = "继电器1："
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(22, 253)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(101, 12)
        Me.Label111.TabIndex = 15
        Me.Label111.Text = "时间限值(毫秒)："
        '
        'CmbWarnStart7
        '
        Me.CmbWarnStart7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnStart7.FormattingEnabled = True
        Me.CmbWarnStart7.Location = New System.Drawing.Point(126, 190)
        Me.CmbWarnStart7.Name = "CmbWarnStart7"
        Me.CmbWarnStart7.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnStart7.TabIndex = 18
        '
        'CmbWarnPara8
        '
        Me.CmbWarnPara8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnPara8.FormattingEnabled = True
        Me.CmbWarnPara8.Location = New System.Drawing.Point(498, 216)
        Me.CmbWarnPara8.Name = "CmbWarnPara8"
        Me.CmbWarnPara8.Size = New System.Drawing.Size(60, 20)
        Me.CmbWarnPara8.TabIndex = 24
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(66, 193)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(65, 12)
        Me.Label104.TabIndex = 0
        Me.Label104.Text = "报警启动："
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(452, 219)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(53, 12)
        Me.Label107.TabIndex = 23
        Me.Label107.Text = "报警项："
        '
        'CmbWarnKG38
        '
        Me.CmbWarnKG38.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG38.FormattingEnabled = True
        Me.CmbWarnKG38.Location = New System.Drawing.Point(380, 216)
        Me.CmbWarnKG38.Name = "CmbWarnKG38"
        Me.CmbWarnKG38.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG38.TabIndex = 22
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(327, 219)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(59, 12)
        Me.Label108.TabIndex = 21
        Me.Label108.Text = "继电器2："
        '
        'CmbWarnKG28
        '
        Me.CmbWarnKG28.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG28.FormattingEnabled = True
        Me.CmbWarnKG28.Location = New System.Drawing.Point(257, 216)
        Me.CmbWarnKG28.Name = "CmbWarnKG28"
        Me.CmbWarnKG28.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG28.TabIndex = 20
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(204, 219)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(59, 12)
        Me.Label109.TabIndex = 19
        Me.Label109.Text = "继电器1："
        '
        'CmbWarnStart8
        '
        Me.CmbWarnStart8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnStart8.FormattingEnabled = True
        Me.CmbWarnStart8.Location = New System.Drawing.Point(126, 216)
        Me.CmbWarnStart8.Name = "CmbWarnStart8"
        Me.CmbWarnStart8.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnStart8.TabIndex = 18
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(66, 219)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(65, 12)
        Me.Label110.TabIndex = 0
        Me.Label110.Text = "报警启动："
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
        Me.GKG.Controls.Add(Me.GkgOut1)
        Me.GKG.Controls.Add(Me.Button3)
        Me.GKG.Controls.Add(Me.GKGOut)
        Me.GKG.Controls.Add(Me.GKGIN)
        Me.GKG.Location = New System.Drawing.Point(219, 13)
        Me.GKG.Name = "GKG"
        Me.GKG.Size = New System.Drawing.Size(368, 348)
        Me.GKG.TabIndex = 2
        Me.GKG.TabStop = False
        Me.GKG.Text = "开关测试"
        '
        'GkgOut1
        '
        Me.GkgOut1.Controls.Add(Me.Label112)
        Me.GkgOut1.Controls.Add(Me.Label23)
        Me.GkgOut1.Controls.Add(Me.Label22)
        Me.GkgOut1.Controls.Add(Me.PINOff3)
        Me.GkgOut1.Controls.Add(Me.PINOn2)
        Me.GkgOut1.Controls.Add(Me.PINOff2)
        Me.GkgOut1.Controls.Add(Me.PINOn3)
        Me.GkgOut1.Location = New System.Drawing.Point(6, 109)
        Me.GkgOut1.Name = "GkgOut1"
        Me.GkgOut1.Size = New System.Drawing.Size(346, 85)
        Me.GkgOut1.TabIndex = 61
        Me.GkgOut1.TabStop = False
        Me.GkgOut1.Text = "开关量输入状态"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(56, 59)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(209, 12)
        Me.Label112.TabIndex = 68
        Me.Label112.Text = "注意：点击开关量图片可改变开关状态"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(170, 33)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 12)
        Me.Label23.TabIndex = 62
        Me.Label23.Text = "DI3:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(15, 33)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 12)
        Me.Label22.TabIndex = 60
        Me.Label22.Text = "DI2:"
        '
        'PINOff3
        '
        Me.PINOff3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PINOff3.Image = CType(resources.GetObject("PINOff3.Image"), System.Drawing.Image)
        Me.PINOff3.Location = New System.Drawing.Point(205, 33)
        Me.PINOff3.Name = "PINOff3"
        Me.PINOff3.Size = New System.Drawing.Size(55, 23)
        Me.PINOff3.TabIndex = 63
        Me.PINOff3.TabStop = False
        Me.PINOff3.Visible = False
        '
        'PINOn2
        '
        Me.PINOn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PINOn2.Image = CType(resources.GetObject("PINOn2.Image"), System.Drawing.Image)
        Me.PINOn2.Location = New System.Drawing.Point(48, 33)
        Me.PINOn2.Name = "PINOn2"
        Me.PINOn2.Size = New System.Drawing.Size(55, 23)
        Me.PINOn2.TabIndex = 66
        Me.PINOn2.TabStop = False
        Me.PINOn2.Visible = False
        '
        'PINOff2
        '
        Me.PINOff2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PINOff2.Image = CType(resources.GetObject("PINOff2.Image"), System.Drawing.Image)
        Me.PINOff2.Location = New System.Drawing.Point(48, 33)
        Me.PINOff2.Name = "PINOff2"
        Me.PINOff2.Size = New System.Drawing.Size(55, 23)
        Me.PINOff2.TabIndex = 61
        Me.PINOff2.TabStop = False
        Me.PINOff2.Visible = False
        '
        'PINOn3
        '
        Me.PINOn3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PINOn3.Image = CType(resources.GetObject("PINOn3.Image"), System.Drawing.Image)
        Me.PINOn3.Location = New System.Drawing.Point(205, 33)
        Me.PINOn3.Name = "PINOn3"
        Me.PINOn3.Size = New System.Drawing.Size(55, 23)
        Me.PINOn3.TabIndex = 67
        Me.PINOn3.TabStop = False
        Me.PINOn3.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(126, 305)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(86, 28)
        Me.Button3.TabIndex = 60
        Me.Button3.Text = "读取"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GKGOut
        '
        Me.GKGOut.Controls.Add(Me.Label34)
        Me.GKGOut.Controls.Add(Me.Label25)
        Me.GKGOut.Controls.Add(Me.Label24)
        Me.GKGOut.Controls.Add(Me.POutOn0)
        Me.GKGOut.Controls.Add(Me.POutOn1)
        Me.GKGOut.Controls.Add(Me.POutOff1)
        Me.GKGOut.Controls.Add(Me.POutOff0)
        Me.GKGOut.Location = New System.Drawing.Point(6, 200)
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
        Me.GKGIN.Controls.Add(Me.Label21)
        Me.GKGIN.Controls.Add(Me.Label102)
        Me.GKGIN.Controls.Add(Me.PINOff1)
        Me.GKGIN.Controls.Add(Me.PINOn0)
        Me.GKGIN.Controls.Add(Me.PINOn1)
        Me.GKGIN.Controls.Add(Me.PINOff0)
        Me.GKGIN.Location = New System.Drawing.Point(8, 20)
        Me.GKGIN.Name = "GKGIN"
        Me.GKGIN.Size = New System.Drawing.Size(346, 83)
        Me.GKGIN.TabIndex = 0
        Me.GKGIN.TabStop = False
        Me.GKGIN.Text = "开关量输入状态"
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
        Me.TabPage8.Controls.Add(Me.Grate)
        Me.TabPage8.Controls.Add(Me.GroupBox18)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(824, 419)
        Me.TabPage8.TabIndex = 3
        Me.TabPage8.Text = "费率和时段设定"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Grate
        '
        Me.Grate.Controls.Add(Me.BtnClearRateElec)
        Me.Grate.Controls.Add(Me.BtnReadRateElec)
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
        'BtnReadRateElec
        '
        Me.BtnReadRateElec.Location = New System.Drawing.Point(621, 98)
        Me.BtnReadRateElec.Name = "BtnReadRateElec"
        Me.BtnReadRateElec.Size = New System.Drawing.Size(80, 28)
        Me.BtnReadRateElec.TabIndex = 111
        Me.BtnReadRateElec.Text = "读取"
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
    End Sub

End Class
