Partial Class FrmEX8017
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'BtnRead1
        '
        Me.BtnRead1.Name = "BtnRead1"
        Me.BtnRead1.Size = New System.Drawing.Size(140, 23)
        Me.BtnRead1.TabIndex = 132
        Me.BtnRead1.Text = "读取市电消耗电能"
        Me.BtnRead1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(543, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 12)
        Me.Label11.TabIndex = 131
        Me.Label11.Text = "油机消耗电能显示："
        '
        'Lv2
        '
        Me.Lv2.BackColor = System.Drawing.Color.White
        Me.Lv2.FullRowSelect = True
        Me.Lv2.GridLines = True
        Me.Lv2.Location = New System.Drawing.Point(545, 56)
        Me.Lv2.Name = "Lv2"
        Me.Lv2.Size = New System.Drawing.Size(266, 390)
        Me.Lv2.TabIndex = 130
        Me.Lv2.UseCompatibleStateImageBehavior = False
        Me.Lv2.View = System.Windows.Forms.View.Details
        '
        'LblSelect
        '
        Me.LblSelect.AutoSize = True
        Me.LblSelect.Location = New System.Drawing.Point(4, 16)
        Me.LblSelect.Name = "LblSelect"
        Me.LblSelect.Size = New System.Drawing.Size(77, 12)
        Me.LblSelect.TabIndex = 129
        Me.LblSelect.Text = "请选择路数："
        '
        'Cmbls
        '
        Me.Cmbls.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmbls.FormattingEnabled = True
        Me.Cmbls.Location = New System.Drawing.Point(87, 11)
        Me.Cmbls.Name = "Cmbls"
        Me.Cmbls.Size = New System.Drawing.Size(115, 20)
        Me.Cmbls.TabIndex = 128
        '
        'Lbl46
        '
        Me.Lbl46.AutoSize = True
        Me.Lbl46.Location = New System.Drawing.Point(281, 41)
        Me.Lbl46.Name = "Lbl46"
        Me.Lbl46.Size = New System.Drawing.Size(113, 12)
        Me.Lbl46.TabIndex = 127
        Me.Lbl46.Text = "市电消耗电能显示："
        '
        'Lbl13
        '
        Me.Lbl13.AutoSize = True
        Me.Lbl13.Location = New System.Drawing.Point(1, 41)
        Me.Lbl13.Name = "Lbl13"
        Me.Lbl13.Size = New System.Drawing.Size(161, 12)
        Me.Lbl13.TabIndex = 126
        Me.Lbl13.Text = "三相回路总消耗电参数显示："
        '
        'Lv1
        '
        Me.Lv1.BackColor = System.Drawing.Color.White
        Me.Lv1.FullRowSelect = True
        Me.Lv1.GridLines = True
        Me.Lv1.Location = New System.Drawing.Point(274, 56)
        Me.Lv1.Name = "Lv1"
        Me.Lv1.Size = New System.Drawing.Size(266, 390)
        Me.Lv1.TabIndex = 123
        Me.Lv1.UseCompatibleStateImageBehavior = False
        Me.Lv1.View = System.Windows.Forms.View.Details
        '
        'BtnRead0
        '
        Me.BtnRead0.Location = New System.Drawing.Point(208, 8)
        Me.BtnRead0.Name = "BtnRead0"
        Me.BtnRead0.Size = New System.Drawing.Size(175, 23)
        Me.BtnRead0.TabIndex = 122
        Me.BtnRead0.Text = "读取三相回路总消耗电参数"
        Me.BtnRead0.UseVisualStyleBackColor = True
        '
        'LV0
        '
        Me.LV0.BackColor = System.Drawing.Color.White
        Me.LV0.FullRowSelect = True
        Me.LV0.GridLines = True
        Me.LV0.Location = New System.Drawing.Point(3, 56)
        Me.LV0.Name = "LV0"
        Me.LV0.Size = New System.Drawing.Size(266, 390)
        Me.LV0.TabIndex = 119
        Me.LV0.UseCompatibleStateImageBehavior = False
        Me.LV0.View = System.Windows.Forms.View.Details
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TabControl3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(844, 488)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "参数配置"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Controls.Add(Me.TabPage13)
        Me.TabControl3.Location = New System.Drawing.Point(6, 8)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(832, 475)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.GroupBox9)
        Me.TabPage8.Controls.Add(Me.BtnReadAll)
        Me.TabPage8.Controls.Add(Me.GroupBox12)
        Me.TabPage8.Controls.Add(Me.GroupBox1)
        Me.TabPage8.Controls.Add(Me.GroupBox2)
        Me.TabPage8.Controls.Add(Me.Gbtl208)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(824, 449)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "参数设置"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.CmdSetBB)
        Me.GroupBox9.Controls.Add(Me.Label44)
        Me.GroupBox9.Controls.Add(Me.TxtDYBB)
        Me.GroupBox9.Controls.Add(Me.CmdReadBB)
        Me.GroupBox9.Location = New System.Drawing.Point(159, 341)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(159, 78)
        Me.GroupBox9.TabIndex = 131
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "电压变比"
        '
        'CmdSetBB
        '
        Me.CmdSetBB.Location = New System.Drawing.Point(93, 37)
        Me.CmdSetBB.Name = "CmdSetBB"
        Me.CmdSetBB.Size = New System.Drawing.Size(60, 25)
        Me.CmdSetBB.TabIndex = 87
        Me.CmdSetBB.Text = "设置"
        Me.CmdSetBB.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(32, 17)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(59, 12)
        Me.Label44.TabIndex = 64
        Me.Label44.Text = "电压变比:"
        '
        'TxtDYBB
        '
        Me.TxtDYBB.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtDYBB.Location = New System.Drawing.Point(94, 13)
        Me.TxtDYBB.Name = "TxtDYBB"
        Me.TxtDYBB.Size = New System.Drawing.Size(43, 21)
        Me.TxtDYBB.TabIndex = 68
        Me.TxtDYBB.Text = "1"
        Me.TxtDYBB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmdReadBB
        '
        Me.CmdReadBB.Location = New System.Drawing.Point(15, 37)
        Me.CmdReadBB.Name = "CmdReadBB"
        Me.CmdReadBB.Size = New System.Drawing.Size(60, 25)
        Me.CmdReadBB.TabIndex = 86
        Me.CmdReadBB.Text = "读取"
        Me.CmdReadBB.UseVisualStyleBackColor = True
        '
        'BtnReadAll
        '
        Me.BtnReadAll.Location = New System.Drawing.Point(447, 330)
        Me.BtnReadAll.Name = "BtnReadAll"
        Me.BtnReadAll.Size = New System.Drawing.Size(220, 47)
        Me.BtnReadAll.TabIndex = 130
        Me.BtnReadAll.Text = "读取所有配置"
        Me.BtnReadAll.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.R2)
        Me.GroupBox12.Controls.Add(Me.R1)
        Me.GroupBox12.Controls.Add(Me.Button21)
        Me.GroupBox12.Controls.Add(Me.Button22)
        Me.GroupBox12.Location = New System.Drawing.Point(10, 341)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(141, 76)
        Me.GroupBox12.TabIndex = 129
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "供电指示"
        '
        'R2
        '
        Me.R2.AutoSize = True
        Me.R2.Location = New System.Drawing.Point(78, 20)
        Me.R2.Name = "R2"
        Me.R2.Size = New System.Drawing.Size(47, 16)
        Me.R2.TabIndex = 89
        Me.R2.TabStop = True
        Me.R2.Text = "油机"
        Me.R2.UseVisualStyleBackColor = True
        '
        'R1
        '
        Me.R1.AutoSize = True
        Me.R1.Location = New System.Drawing.Point(6, 20)
        Me.R1.Name = "R1"
        Me.R1.Size = New System.Drawing.Size(47, 16)
        Me.R1.TabIndex = 88
        Me.R1.TabStop = True
        Me.R1.Text = "市电"
        Me.R1.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(149, 40)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(60, 25)
        Me.Button21.TabIndex = 87
        Me.Button21.Text = "设置"
        Me.Button21.UseVisualStyleBackColor = True
        Me.Button21.Visible = False
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(45, 39)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(60, 25)
        Me.Button22.TabIndex = 86
        Me.Button22.Text = "读取"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtXHTime)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.R4)
        Me.GroupBox1.Controls.Add(Me.R3)
        Me.GroupBox1.Controls.Add(Me.TxtBGTime)
        Me.GroupBox1.Controls.Add(Me.CmdSetTime)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.CmdReadTime)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Location = New System.Drawing.Point(346, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(430, 303)
        Me.GroupBox1.TabIndex = 128
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "显示时间等其他参数"
        '
        'TxtXHTime
        '
        Me.TxtXHTime.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtXHTime.Location = New System.Drawing.Point(117, 20)
        Me.TxtXHTime.Name = "TxtXHTime"
        Me.TxtXHTime.Size = New System.Drawing.Size(43, 21)
        Me.TxtXHTime.TabIndex = 68
        Me.TxtXHTime.Text = "1"
        Me.TxtXHTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CBDL)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 127)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(418, 130)
        Me.GroupBox6.TabIndex = 138
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "电流穿心方向，选中为正向，不选中为反向"
        '
        'CBDL
        '
        Me.CBDL.CheckOnClick = True
        Me.CBDL.FormattingEnabled = True
        Me.CBDL.Location = New System.Drawing.Point(6, 21)
        Me.CBDL.MultiColumn = True
        Me.CBDL.Name = "CBDL"
        Me.CBDL.Size = New System.Drawing.Size(388, 100)
        Me.CBDL.TabIndex = 139
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(42, 96)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(59, 12)
        Me.Label40.TabIndex = 137
        Me.Label40.Text = "接线方式:"
        '
        'R4
        '
        Me.R4.AutoSize = True
        Me.R4.Location = New System.Drawing.Point(204, 95)
        Me.R4.Name = "R4"
        Me.R4.Size = New System.Drawing.Size(83, 16)
        Me.R4.TabIndex = 135
        Me.R4.TabStop = True
        Me.R4.Text = "三相三线制"
        Me.R4.UseVisualStyleBackColor = True
        '
        'R3
        '
        Me.R3.AutoSize = True
        Me.R3.Location = New System.Drawing.Point(101, 95)
        Me.R3.Name = "R3"
        Me.R3.Size = New System.Drawing.Size(83, 16)
        Me.R3.TabIndex = 134
        Me.R3.TabStop = True
        Me.R3.Text = "三相四线制"
        Me.R3.UseVisualStyleBackColor = True
        '
        'TxtBGTime
        '
        Me.TxtBGTime.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtBGTime.Location = New System.Drawing.Point(117, 57)
        Me.TxtBGTime.Name = "TxtBGTime"
        Me.TxtBGTime.Size = New System.Drawing.Size(43, 21)
        Me.TxtBGTime.TabIndex = 89
        Me.TxtBGTime.Text = "1"
        Me.TxtBGTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmdSetTime
        '
        Me.CmdSetTime.Location = New System.Drawing.Point(221, 263)
        Me.CmdSetTime.Name = "CmdSetTime"
        Me.CmdSetTime.Size = New System.Drawing.Size(60, 25)
        Me.CmdSetTime.TabIndex = 87
        Me.CmdSetTime.Text = "设置"
        Me.CmdSetTime.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(4, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(107, 12)
        Me.Label12.TabIndex = 64
        Me.Label12.Text = "循环显示时间(秒):"
        '
        'CmdReadTime
        '
        Me.CmdReadTime.Location = New System.Drawing.Point(117, 263)
        Me.CmdReadTime.Name = "CmdReadTime"
        Me.CmdReadTime.Size = New System.Drawing.Size(60, 25)
        Me.CmdReadTime.TabIndex = 86
        Me.CmdReadTime.Text = "读取"
        Me.CmdReadTime.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(4, 61)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(107, 12)
        Me.Label23.TabIndex = 88
        Me.Label23.Text = "背光点亮时间(秒):"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.TxtLCBB7)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.TxtLCBB5)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.TxtLCBB3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.TxtLCBB1)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.TxtLCBB6)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.TxtLCBB4)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.TxtLCBB2)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TxtLCBB0)
        Me.GroupBox2.Controls.Add(Me.BtnSetDL)
        Me.GroupBox2.Controls.Add(Me.BtnReadDL)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 142)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(311, 192)
        Me.GroupBox2.TabIndex = 127
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "电流量程和变比配置"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(175, 112)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 12)
        Me.Label22.TabIndex = 132
        Me.Label22.Text = "4路电流变比:"
        '
        'TxtLCBB7
        '
        Me.TxtLCBB7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtLCBB7.Location = New System.Drawing.Point(255, 108)
        Me.TxtLCBB7.Name = "TxtLCBB7"
        Me.TxtLCBB7.Size = New System.Drawing.Size(43, 21)
        Me.TxtLCBB7.TabIndex = 133
        Me.TxtLCBB7.Text = "1"
        Me.TxtLCBB7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(175, 84)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 12)
        Me.Label21.TabIndex = 130
        Me.Label21.Text = "3路电流变比:"
        '
        'TxtLCBB5
        '
        Me.TxtLCBB5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtLCBB5.Location = New System.Drawing.Point(255, 80)
        Me.TxtLCBB5.Name = "TxtLCBB5"
        Me.TxtLCBB5.Size = New System.Drawing.Size(43, 21)
        Me.TxtLCBB5.TabIndex = 131
        Me.TxtLCBB5.Text = "1"
        Me.TxtLCBB5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(175, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 12)
        Me.Label20.TabIndex = 128
        Me.Label20.Text = "2路电流变比:"
        '
        'TxtLCBB3
        '
        Me.TxtLCBB3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtLCBB3.Location = New System.Drawing.Point(255, 52)
        Me.TxtLCBB3.Name = "TxtLCBB3"
        Me.TxtLCBB3.Size = New System.Drawing.Size(43, 21)
        Me.TxtLCBB3.TabIndex = 129
        Me.TxtLCBB3.Text = "1"
        Me.TxtLCBB3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(175, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 126
        Me.Label1.Text = "1路电流变比:"
        '
        'TxtLCBB1
        '
        Me.TxtLCBB1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtLCBB1.Location = New System.Drawing.Point(255, 19)
        Me.TxtLCBB1.Name = "TxtLCBB1"
        Me.TxtLCBB1.Size = New System.Drawing.Size(43, 21)
        Me.TxtLCBB1.TabIndex = 127
        Me.TxtLCBB1.Text = "1"
        Me.TxtLCBB1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 112)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(95, 12)
        Me.Label41.TabIndex = 124
        Me.Label41.Text = "4路电流量程(A):"
        '
        'TxtLCBB6
        '
        Me.TxtLCBB6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtLCBB6.Location = New System.Drawing.Point(107, 108)
        Me.TxtLCBB6.Name = "TxtLCBB6"
        Me.TxtLCBB6.Size = New System.Drawing.Size(44, 21)
        Me.TxtLCBB6.TabIndex = 125
        Me.TxtLCBB6.Text = "100"
        Me.TxtLCBB6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 84)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(95, 12)
        Me.Label42.TabIndex = 122
        Me.Label42.Text = "3路电流量程(A):"
        '
        'TxtLCBB4
        '
        Me.TxtLCBB4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtLCBB4.Location = New System.Drawing.Point(107, 80)
        Me.TxtLCBB4.Name = "TxtLCBB4"
        Me.TxtLCBB4.Size = New System.Drawing.Size(44, 21)
        Me.TxtLCBB4.TabIndex = 123
        Me.TxtLCBB4.Text = "100"
        Me.TxtLCBB4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 56)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(95, 12)
        Me.Label43.TabIndex = 120
        Me.Label43.Text = "2路电流量程(A):"
        '
        'TxtLCBB2
        '
        Me.TxtLCBB2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtLCBB2.Location = New System.Drawing.Point(107, 52)
        Me.TxtLCBB2.Name = "TxtLCBB2"
        Me.TxtLCBB2.Size = New System.Drawing.Size(44, 21)
        Me.TxtLCBB2.TabIndex = 121
        Me.TxtLCBB2.Text = "100"
        Me.TxtLCBB2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 12)
        Me.Label9.TabIndex = 118
        Me.Label9.Text = "1路电流量程(A):"
        '
        'TxtLCBB0
        '
        Me.TxtLCBB0.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtLCBB0.Location = New System.Drawing.Point(107, 19)
        Me.TxtLCBB0.Name = "TxtLCBB0"
        Me.TxtLCBB0.Size = New System.Drawing.Size(44, 21)
        Me.TxtLCBB0.TabIndex = 119
        Me.TxtLCBB0.Text = "100"
        Me.TxtLCBB0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnSetDL
        '
        Me.BtnSetDL.Location = New System.Drawing.Point(192, 137)
        Me.BtnSetDL.Name = "BtnSetDL"
        Me.BtnSetDL.Size = New System.Drawing.Size(103, 38)
        Me.BtnSetDL.TabIndex = 87
        Me.BtnSetDL.Text = "设置"
        Me.BtnSetDL.UseVisualStyleBackColor = True
        '
        'BtnReadDL
        '
        Me.BtnReadDL.Location = New System.Drawing.Point(47, 137)
        Me.BtnReadDL.Name = "BtnReadDL"
        Me.BtnReadDL.Size = New System.Drawing.Size(103, 38)
        Me.BtnReadDL.TabIndex = 86
        Me.BtnReadDL.Text = "读取"
        Me.BtnReadDL.UseVisualStyleBackColor = True
        '
        'Gbtl208
        '
        Me.Gbtl208.Controls.Add(Me.TxtSetAddr)
        Me.Gbtl208.Controls.Add(Me.BtnSetBtl208)
        Me.Gbtl208.Controls.Add(Me.Label7)
        Me.Gbtl208.Controls.Add(Me.BtnReadBTL208)
        Me.Gbtl208.Controls.Add(Me.CmbSetVerfy)
        Me.Gbtl208.Controls.Add(Me.Label10)
        Me.Gbtl208.Controls.Add(Me.CmbSetBTL)
        Me.Gbtl208.Controls.Add(Me.Label8)
        Me.Gbtl208.Location = New System.Drawing.Point(7, 3)
        Me.Gbtl208.Name = "Gbtl208"
        Me.Gbtl208.Size = New System.Drawing.Size(311, 127)
        Me.Gbtl208.TabIndex = 1
        Me.Gbtl208.TabStop = False
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(130, 11)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 3
        '
        'BtnSetBtl208
        '
        Me.BtnSetBtl208.Location = New System.Drawing.Point(173, 92)
        Me.BtnSetBtl208.Name = "BtnSetBtl208"
        Me.BtnSetBtl208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetBtl208.TabIndex = 9
        Me.BtnSetBtl208.Text = "设置"
        Me.BtnSetBtl208.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "设备地址(1～247)："
        '
        'BtnReadBTL208
        '
        Me.BtnReadBTL208.Location = New System.Drawing.Point(96, 92)
        Me.BtnReadBTL208.Name = "BtnReadBTL208"
        Me.BtnReadBTL208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadBTL208.TabIndex = 8
        Me.BtnReadBTL208.Text = "读取"
        Me.BtnReadBTL208.UseVisualStyleBackColor = True
        '
        'CmbSetVerfy
        '
        Me.CmbSetVerfy.FormattingEnabled = True
        Me.CmbSetVerfy.Location = New System.Drawing.Point(130, 66)
        Me.CmbSetVerfy.Name = "CmbSetVerfy"
        Me.CmbSetVerfy.Size = New System.Drawing.Size(121, 20)
        Me.CmbSetVerfy.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(59, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "校验方式："
        '
        'CmbSetBTL
        '
        Me.CmbSetBTL.FormattingEnabled = True
        Me.CmbSetBTL.Location = New System.Drawing.Point(130, 40)
        Me.CmbSetBTL.Name = "CmbSetBTL"
        Me.CmbSetBTL.Size = New System.Drawing.Size(121, 20)
        Me.CmbSetBTL.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(71, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "波特率："
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(824, 449)
        Me.TabPage5.TabIndex = 3
        Me.TabPage5.Text = "设置电量"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.CmbDNLS)
        Me.GroupBox5.Controls.Add(Me.GroupBox14)
        Me.GroupBox5.Controls.Add(Me.GroupBox16)
        Me.GroupBox5.Controls.Add(Me.g1)
        Me.GroupBox5.Controls.Add(Me.BtnSetPWD)
        Me.GroupBox5.Controls.Add(Me.TxtPWD)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(806, 444)
        Me.GroupBox5.TabIndex = 35
        Me.GroupBox5.TabStop = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(55, 20)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(35, 12)
        Me.Label47.TabIndex = 127
        Me.Label47.Text = "路数:"
        '
        'CmbDNLS
        '
        Me.CmbDNLS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDNLS.FormattingEnabled = True
        Me.CmbDNLS.Location = New System.Drawing.Point(96, 16)
        Me.CmbDNLS.Name = "CmbDNLS"
        Me.CmbDNLS.Size = New System.Drawing.Size(107, 20)
        Me.CmbDNLS.TabIndex = 126
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label33)
        Me.GroupBox14.Controls.Add(Me.CmbDN1)
        Me.GroupBox14.Controls.Add(Me.BtnClearDN)
        Me.GroupBox14.Controls.Add(Me.BtnSetDN)
        Me.GroupBox14.Controls.Add(Me.BtnReadDN)
        Me.GroupBox14.Controls.Add(Me.TxtSetDL14)
        Me.GroupBox14.Controls.Add(Me.TxtSetDL15)
        Me.GroupBox14.Controls.Add(Me.TxtSetDL16)
        Me.GroupBox14.Controls.Add(Me.TxtSetDL13)
        Me.GroupBox14.Controls.Add(Me.TxtSetDL10)
        Me.GroupBox14.Controls.Add(Me.TxtSetDL11)
        Me.GroupBox14.Controls.Add(Me.TxtSetDL12)
        Me.GroupBox14.Controls.Add(Me.TxtSetDL9)
        Me.GroupBox14.Controls.Add(Me.LblDL14)
        Me.GroupBox14.Controls.Add(Me.LblDL15)
        Me.GroupBox14.Controls.Add(Me.LblDL16)
        Me.GroupBox14.Controls.Add(Me.LblDL13)
        Me.GroupBox14.Controls.Add(Me.LblDL10)
        Me.GroupBox14.Controls.Add(Me.LblDL11)
        Me.GroupBox14.Controls.Add(Me.LblDL12)
        Me.GroupBox14.Controls.Add(Me.LblDL9)
        Me.GroupBox14.Controls.Add(Me.TxtSetDL6)
        Me.GroupBox14.Controls.Add(Me.LblDL6)
        Me.GroupBox14.Controls.Add(Me.TxtSetDL7)
        Me.GroupBox14.Controls.Add(Me.LblDL7)
        Me.GroupBox14.Controls.Add(Me.TxtSetDL8)
        Me.GroupBox14.Controls.Add(Me.LblDL8)
        Me.GroupBox14.Controls.Add(Me.LblDL5)
        Me.GroupBox14.Controls.Add(Me.TxtSetDL5)
        Me.GroupBox14.Enabled = False
        Me.GroupBox14.Location = New System.Drawing.Point(347, 45)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(436, 389)
        Me.GroupBox14.TabIndex = 125
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "总消耗电能、市电电能、油机电能"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(107, 27)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(59, 12)
        Me.Label33.TabIndex = 171
        Me.Label33.Text = "电能选择:"
        '
        'CmbDN1
        '
        Me.CmbDN1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDN1.FormattingEnabled = True
        Me.CmbDN1.Location = New System.Drawing.Point(168, 23)
        Me.CmbDN1.Name = "CmbDN1"
        Me.CmbDN1.Size = New System.Drawing.Size(107, 20)
        Me.CmbDN1.TabIndex = 170
        '
        'BtnClearDN
        '
        Me.BtnClearDN.Location = New System.Drawing.Point(306, 252)
        Me.BtnClearDN.Name = "BtnClearDN"
        Me.BtnClearDN.Size = New System.Drawing.Size(87, 23)
        Me.BtnClearDN.TabIndex = 169
        Me.BtnClearDN.Text = "清零"
        Me.BtnClearDN.UseVisualStyleBackColor = True
        '
        'BtnSetDN
        '
        Me.BtnSetDN.Location = New System.Drawing.Point(306, 184)
        Me.BtnSetDN.Name = "BtnSetDN"
        Me.BtnSetDN.Size = New System.Drawing.Size(87, 23)
        Me.BtnSetDN.TabIndex = 168
        Me.BtnSetDN.Text = "设置"
        Me.BtnSetDN.UseVisualStyleBackColor = True
        '
        'BtnReadDN
        '
        Me.BtnReadDN.Location = New System.Drawing.Point(306, 124)
        Me.BtnReadDN.Name = "BtnReadDN"
        Me.BtnReadDN.Size = New System.Drawing.Size(87, 23)
        Me.BtnReadDN.TabIndex = 167
        Me.BtnReadDN.Text = "读取"
        Me.BtnReadDN.UseVisualStyleBackColor = True
        '
        'TxtSetDL14
        '
        Me.TxtSetDL14.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL14.Location = New System.Drawing.Point(168, 302)
        Me.TxtSetDL14.Name = "TxtSetDL14"
        Me.TxtSetDL14.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL14.TabIndex = 159
        Me.TxtSetDL14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtSetDL15
        '
        Me.TxtSetDL15.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL15.Location = New System.Drawing.Point(168, 328)
        Me.TxtSetDL15.Name = "TxtSetDL15"
        Me.TxtSetDL15.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL15.TabIndex = 161
        Me.TxtSetDL15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtSetDL16
        '
        Me.TxtSetDL16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL16.Location = New System.Drawing.Point(168, 354)
        Me.TxtSetDL16.Name = "TxtSetDL16"
        Me.TxtSetDL16.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL16.TabIndex = 163
        Me.TxtSetDL16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtSetDL13
        '
        Me.TxtSetDL13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL13.Location = New System.Drawing.Point(168, 279)
        Me.TxtSetDL13.Name = "TxtSetDL13"
        Me.TxtSetDL13.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL13.TabIndex = 156
        Me.TxtSetDL13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtSetDL10
        '
        Me.TxtSetDL10.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL10.Location = New System.Drawing.Point(168, 196)
        Me.TxtSetDL10.Name = "TxtSetDL10"
        Me.TxtSetDL10.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL10.TabIndex = 147
        Me.TxtSetDL10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtSetDL11
        '
        Me.TxtSetDL11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL11.Location = New System.Drawing.Point(168, 222)
        Me.TxtSetDL11.Name = "TxtSetDL11"
        Me.TxtSetDL11.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL11.TabIndex = 149
        Me.TxtSetDL11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtSetDL12
        '
        Me.TxtSetDL12.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL12.Location = New System.Drawing.Point(168, 249)
        Me.TxtSetDL12.Name = "TxtSetDL12"
        Me.TxtSetDL12.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL12.TabIndex = 151
        Me.TxtSetDL12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtSetDL9
        '
        Me.TxtSetDL9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL9.Location = New System.Drawing.Point(168, 172)
        Me.TxtSetDL9.Name = "TxtSetDL9"
        Me.TxtSetDL9.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL9.TabIndex = 144
        Me.TxtSetDL9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblDL14
        '
        Me.LblDL14.AutoSize = True
        Me.LblDL14.Location = New System.Drawing.Point(31, 307)
        Me.LblDL14.Name = "LblDL14"
        Me.LblDL14.Size = New System.Drawing.Size(137, 12)
        Me.LblDL14.TabIndex = 158
        Me.LblDL14.Text = "C相反向有功电能(-kWh):"
        '
        'LblDL15
        '
        Me.LblDL15.AutoSize = True
        Me.LblDL15.Location = New System.Drawing.Point(21, 333)
        Me.LblDL15.Name = "LblDL15"
        Me.LblDL15.Size = New System.Drawing.Size(149, 12)
        Me.LblDL15.TabIndex = 160
        Me.LblDL15.Text = "C相正向无功电能(+kvarh):"
        '
        'LblDL16
        '
        Me.LblDL16.AutoSize = True
        Me.LblDL16.Location = New System.Drawing.Point(21, 359)
        Me.LblDL16.Name = "LblDL16"
        Me.LblDL16.Size = New System.Drawing.Size(149, 12)
        Me.LblDL16.TabIndex = 162
        Me.LblDL16.Text = "C相反向无功电能(-kvarh):"
        '
        'LblDL13
        '
        Me.LblDL13.AutoSize = True
        Me.LblDL13.Location = New System.Drawing.Point(35, 284)
        Me.LblDL13.Name = "LblDL13"
        Me.LblDL13.Size = New System.Drawing.Size(137, 12)
        Me.LblDL13.TabIndex = 155
        Me.LblDL13.Text = "C相正向有功电能(+kWh):"
        '
        'LblDL10
        '
        Me.LblDL10.AutoSize = True
        Me.LblDL10.Location = New System.Drawing.Point(31, 201)
        Me.LblDL10.Name = "LblDL10"
        Me.LblDL10.Size = New System.Drawing.Size(137, 12)
        Me.LblDL10.TabIndex = 146
        Me.LblDL10.Text = "B相反向有功电能(-kWh):"
        '
        'LblDL11
        '
        Me.LblDL11.AutoSize = True
        Me.LblDL11.Location = New System.Drawing.Point(21, 227)
        Me.LblDL11.Name = "LblDL11"
        Me.LblDL11.Size = New System.Drawing.Size(149, 12)
        Me.LblDL11.TabIndex = 148
        Me.LblDL11.Text = "B相正向无功电能(+kvarh):"
        '
        'LblDL12
        '
        Me.LblDL12.AutoSize = True
        Me.LblDL12.Location = New System.Drawing.Point(21, 254)
        Me.LblDL12.Name = "LblDL12"
        Me.LblDL12.Size = New System.Drawing.Size(149, 12)
        Me.LblDL12.TabIndex = 150
        Me.LblDL12.Text = "B相反向无功电能(-kvarh):"
        '
        'LblDL9
        '
        Me.LblDL9.AutoSize = True
        Me.LblDL9.Location = New System.Drawing.Point(35, 177)
        Me.LblDL9.Name = "LblDL9"
        Me.LblDL9.Size = New System.Drawing.Size(137, 12)
        Me.LblDL9.TabIndex = 143
        Me.LblDL9.Text = "B相正向有功电能(+kWh):"
        '
        'TxtSetDL6
        '
        Me.TxtSetDL6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL6.Location = New System.Drawing.Point(168, 89)
        Me.TxtSetDL6.Name = "TxtSetDL6"
        Me.TxtSetDL6.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL6.TabIndex = 135
        Me.TxtSetDL6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblDL6
        '
        Me.LblDL6.AutoSize = True
        Me.LblDL6.Location = New System.Drawing.Point(31, 92)
        Me.LblDL6.Name = "LblDL6"
        Me.LblDL6.Size = New System.Drawing.Size(137, 12)
        Me.LblDL6.TabIndex = 134
        Me.LblDL6.Text = "A相反向有功电能(-kWh):"
        '
        'TxtSetDL7
        '
        Me.TxtSetDL7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL7.Location = New System.Drawing.Point(168, 116)
        Me.TxtSetDL7.Name = "TxtSetDL7"
        Me.TxtSetDL7.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL7.TabIndex = 137
        Me.TxtSetDL7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblDL7
        '
        Me.LblDL7.AutoSize = True
        Me.LblDL7.Location = New System.Drawing.Point(17, 119)
        Me.LblDL7.Name = "LblDL7"
        Me.LblDL7.Size = New System.Drawing.Size(149, 12)
        Me.LblDL7.TabIndex = 136
        Me.LblDL7.Text = "A相正向无功电能(+kvarh):"
        '
        'TxtSetDL8
        '
        Me.TxtSetDL8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL8.Location = New System.Drawing.Point(168, 143)
        Me.TxtSetDL8.Name = "TxtSetDL8"
        Me.TxtSetDL8.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL8.TabIndex = 139
        Me.TxtSetDL8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblDL8
        '
        Me.LblDL8.AutoSize = True
        Me.LblDL8.Location = New System.Drawing.Point(17, 146)
        Me.LblDL8.Name = "LblDL8"
        Me.LblDL8.Size = New System.Drawing.Size(149, 12)
        Me.LblDL8.TabIndex = 138
        Me.LblDL8.Text = "A相反向无功电能(-kvarh):"
        '
        'LblDL5
        '
        Me.LblDL5.AutoSize = True
        Me.LblDL5.Location = New System.Drawing.Point(31, 65)
        Me.LblDL5.Name = "LblDL5"
        Me.LblDL5.Size = New System.Drawing.Size(137, 12)
        Me.LblDL5.TabIndex = 131
        Me.LblDL5.Text = "A相正向有功电能(+kWh):"
        '
        'TxtSetDL5
        '
        Me.TxtSetDL5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL5.Location = New System.Drawing.Point(168, 62)
        Me.TxtSetDL5.Name = "TxtSetDL5"
        Me.TxtSetDL5.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL5.TabIndex = 132
        Me.TxtSetDL5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.TxtSetDLZZ)
        Me.GroupBox16.Controls.Add(Me.Label35)
        Me.GroupBox16.Controls.Add(Me.Label34)
        Me.GroupBox16.Controls.Add(Me.TxtSetDLz)
        Me.GroupBox16.Controls.Add(Me.BtnReadDNZ1)
        Me.GroupBox16.Controls.Add(Me.TxtSetDL2)
        Me.GroupBox16.Controls.Add(Me.LblDL2)
        Me.GroupBox16.Controls.Add(Me.TxtSetDL3)
        Me.GroupBox16.Controls.Add(Me.LblDL3)
        Me.GroupBox16.Controls.Add(Me.TxtSetDL4)
        Me.GroupBox16.Controls.Add(Me.LblDL4)
        Me.GroupBox16.Controls.Add(Me.LblDL1)
        Me.GroupBox16.Controls.Add(Me.TxtSetDL1)
        Me.GroupBox16.Controls.Add(Me.Label24)
        Me.GroupBox16.Controls.Add(Me.CmbDN)
        Me.GroupBox16.Enabled = False
        Me.GroupBox16.Location = New System.Drawing.Point(6, 231)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(335, 203)
        Me.GroupBox16.TabIndex = 124
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "总电能（总消耗电能、市电电能、油机电能）"
        '
        'TxtSetDLZZ
        '
        Me.TxtSetDLZZ.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDLZZ.Location = New System.Drawing.Point(139, 174)
        Me.TxtSetDLZZ.Name = "TxtSetDLZZ"
        Me.TxtSetDLZZ.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDLZZ.TabIndex = 149
        Me.TxtSetDLZZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 177)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(113, 12)
        Me.Label35.TabIndex = 148
        Me.Label35.Text = "总无功电能(kvarh):"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(22, 98)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(101, 12)
        Me.Label34.TabIndex = 146
        Me.Label34.Text = "总有功电能(kWh):"
        '
        'TxtSetDLz
        '
        Me.TxtSetDLz.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDLz.Location = New System.Drawing.Point(141, 95)
        Me.TxtSetDLz.Name = "TxtSetDLz"
        Me.TxtSetDLz.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDLz.TabIndex = 147
        Me.TxtSetDLz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnReadDNZ1
        '
        Me.BtnReadDNZ1.Location = New System.Drawing.Point(254, 67)
        Me.BtnReadDNZ1.Name = "BtnReadDNZ1"
        Me.BtnReadDNZ1.Size = New System.Drawing.Size(55, 49)
        Me.BtnReadDNZ1.TabIndex = 145
        Me.BtnReadDNZ1.Text = "读取"
        Me.BtnReadDNZ1.UseVisualStyleBackColor = True
        '
        'TxtSetDL2
        '
        Me.TxtSetDL2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL2.Location = New System.Drawing.Point(141, 69)
        Me.TxtSetDL2.Name = "TxtSetDL2"
        Me.TxtSetDL2.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL2.TabIndex = 137
        Me.TxtSetDL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblDL2
        '
        Me.LblDL2.AutoSize = True
        Me.LblDL2.Location = New System.Drawing.Point(18, 72)
        Me.LblDL2.Name = "LblDL2"
        Me.LblDL2.Size = New System.Drawing.Size(119, 12)
        Me.LblDL2.TabIndex = 136
        Me.LblDL2.Text = "反向有功电能(-kWh):"
        '
        'TxtSetDL3
        '
        Me.TxtSetDL3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL3.Location = New System.Drawing.Point(141, 122)
        Me.TxtSetDL3.Name = "TxtSetDL3"
        Me.TxtSetDL3.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL3.TabIndex = 139
        Me.TxtSetDL3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblDL3
        '
        Me.LblDL3.AutoSize = True
        Me.LblDL3.Location = New System.Drawing.Point(8, 125)
        Me.LblDL3.Name = "LblDL3"
        Me.LblDL3.Size = New System.Drawing.Size(131, 12)
        Me.LblDL3.TabIndex = 138
        Me.LblDL3.Text = "正向无功电能(+kvarh):"
        '
        'TxtSetDL4
        '
        Me.TxtSetDL4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL4.Location = New System.Drawing.Point(141, 147)
        Me.TxtSetDL4.Name = "TxtSetDL4"
        Me.TxtSetDL4.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL4.TabIndex = 141
        Me.TxtSetDL4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblDL4
        '
        Me.LblDL4.AutoSize = True
        Me.LblDL4.Location = New System.Drawing.Point(8, 150)
        Me.LblDL4.Name = "LblDL4"
        Me.LblDL4.Size = New System.Drawing.Size(131, 12)
        Me.LblDL4.TabIndex = 140
        Me.LblDL4.Text = "反向无功电能(-kvarh):"
        '
        'LblDL1
        '
        Me.LblDL1.AutoSize = True
        Me.LblDL1.Location = New System.Drawing.Point(22, 50)
        Me.LblDL1.Name = "LblDL1"
        Me.LblDL1.Size = New System.Drawing.Size(119, 12)
        Me.LblDL1.TabIndex = 133
        Me.LblDL1.Text = "正向有功电能(+kWh):"
        '
        'TxtSetDL1
        '
        Me.TxtSetDL1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSetDL1.Location = New System.Drawing.Point(141, 47)
        Me.TxtSetDL1.Name = "TxtSetDL1"
        Me.TxtSetDL1.Size = New System.Drawing.Size(107, 21)
        Me.TxtSetDL1.TabIndex = 134
        Me.TxtSetDL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(80, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(59, 12)
        Me.Label24.TabIndex = 132
        Me.Label24.Text = "电能选择:"
        '
        'CmbDN
        '
        Me.CmbDN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDN.FormattingEnabled = True
        Me.CmbDN.Location = New System.Drawing.Point(141, 20)
        Me.CmbDN.Name = "CmbDN"
        Me.CmbDN.Size = New System.Drawing.Size(107, 20)
        Me.CmbDN.TabIndex = 131
        '
        'g1
        '
        Me.g1.Controls.Add(Me.Label25)
        Me.g1.Controls.Add(Me.TxtDL6)
        Me.g1.Controls.Add(Me.TxtDL5)
        Me.g1.Controls.Add(Me.Label27)
        Me.g1.Controls.Add(Me.BtnReadDNZ)
        Me.g1.Controls.Add(Me.Label26)
        Me.g1.Controls.Add(Me.TxtDL1)
        Me.g1.Controls.Add(Me.TxtDL2)
        Me.g1.Controls.Add(Me.Label28)
        Me.g1.Controls.Add(Me.TxtDL3)
        Me.g1.Controls.Add(Me.Label29)
        Me.g1.Controls.Add(Me.TxtDL4)
        Me.g1.Controls.Add(Me.Label31)
        Me.g1.Enabled = False
        Me.g1.Location = New System.Drawing.Point(6, 49)
        Me.g1.Name = "g1"
        Me.g1.Size = New System.Drawing.Size(335, 177)
        Me.g1.TabIndex = 123
        Me.g1.TabStop = False
        Me.g1.Text = "电参数电能"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(22, 150)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(113, 12)
        Me.Label25.TabIndex = 119
        Me.Label25.Text = "总无功电能(kvarh):"
        '
        'TxtDL6
        '
        Me.TxtDL6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtDL6.Location = New System.Drawing.Point(141, 146)
        Me.TxtDL6.Name = "TxtDL6"
        Me.TxtDL6.Size = New System.Drawing.Size(107, 21)
        Me.TxtDL6.TabIndex = 118
    End Sub

End Class
