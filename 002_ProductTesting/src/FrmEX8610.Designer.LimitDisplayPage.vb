Partial Class FrmEX8610
    Inherits System.Windows.Forms.Form

    'NOTE: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'TabPage12
        '
        Me.TabPage12.Location = New System.Drawing.Point(4, 21)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(825, 428)
        Me.TabPage12.TabIndex = 4
        Me.TabPage12.Text = "越限显示"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.ForeColor = System.Drawing.Color.Blue
        Me.Label179.Location = New System.Drawing.Point(70, 41)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(143, 12)
        Me.Label179.TabIndex = 28
        Me.Label179.Text = "——0：正常状态(非触发)"
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.ForeColor = System.Drawing.Color.Blue
        Me.Label178.Location = New System.Drawing.Point(70, 19)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(131, 12)
        Me.Label178.TabIndex = 27
        Me.Label178.Text = "——1：报警状态(触发)"
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.ForeColor = System.Drawing.Color.Blue
        Me.Label177.Location = New System.Drawing.Point(6, 29)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(35, 12)
        Me.Label177.TabIndex = 26
        Me.Label177.Text = "备注:"
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.Green
        Me.Panel14.Location = New System.Drawing.Point(44, 36)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(20, 20)
        Me.Panel14.TabIndex = 25
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Red
        Me.Panel7.Location = New System.Drawing.Point(44, 14)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(20, 20)
        Me.Panel7.TabIndex = 23
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.CmdClearSwitch)
        Me.GroupBox13.Controls.Add(Me.CmdReadYX)
        Me.GroupBox13.Controls.Add(Me.TextBox8)
        Me.GroupBox13.Controls.Add(Me.TextBox7)
        Me.GroupBox13.Controls.Add(Me.TextBox6)
        Me.GroupBox13.Controls.Add(Me.TextBox5)
        Me.GroupBox13.Controls.Add(Me.TextBox4)
        Me.GroupBox13.Controls.Add(Me.TextBox3)
        Me.GroupBox13.Controls.Add(Me.TextBox2)
        Me.GroupBox13.Controls.Add(Me.TextBox1)
        Me.GroupBox13.Controls.Add(Me.WarnPanel)
        Me.GroupBox13.Location = New System.Drawing.Point(7, 63)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(804, 258)
        Me.GroupBox13.TabIndex = 21
        Me.GroupBox13.TabStop = False
        '
        'CmdClearSwitch
        '
        Me.CmdClearSwitch.Location = New System.Drawing.Point(584, 214)
        Me.CmdClearSwitch.Name = "CmdClearSwitch"
        Me.CmdClearSwitch.Size = New System.Drawing.Size(199, 28)
        Me.CmdClearSwitch.TabIndex = 39
        Me.CmdClearSwitch.Text = "清除越限标志及开光量输出标志"
        Me.CmdClearSwitch.UseVisualStyleBackColor = True
        Me.CmdClearSwitch.Visible = False
        '
        'CmdReadYX
        '
        Me.CmdReadYX.Location = New System.Drawing.Point(297, 215)
        Me.CmdReadYX.Name = "CmdReadYX"
        Me.CmdReadYX.Size = New System.Drawing.Size(199, 28)
        Me.CmdReadYX.TabIndex = 38
        Me.CmdReadYX.Text = "读取越限标志及开光量输出标志"
        Me.CmdReadYX.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.SystemColors.Menu
        Me.TextBox8.Location = New System.Drawing.Point(652, 25)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(147, 21)
        Me.TextBox8.TabIndex = 37
        Me.TextBox8.Text = "电量"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.SystemColors.Menu
        Me.TextBox7.Location = New System.Drawing.Point(508, 25)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(145, 21)
        Me.TextBox7.TabIndex = 36
        Me.TextBox7.Text = "电量"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.SystemColors.Menu
        Me.TextBox6.Location = New System.Drawing.Point(292, 25)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(217, 21)
        Me.TextBox6.TabIndex = 35
        Me.TextBox6.Text = "电压"
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Menu
        Me.TextBox5.Location = New System.Drawing.Point(262, 25)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(31, 21)
        Me.TextBox5.TabIndex = 34
        Me.TextBox5.Text = "相序"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Menu
        Me.TextBox4.Location = New System.Drawing.Point(181, 25)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(82, 21)
        Me.TextBox4.TabIndex = 33
        Me.TextBox4.Text = "电压失压"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Menu
        Me.TextBox3.Location = New System.Drawing.Point(100, 25)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(82, 21)
        Me.TextBox3.TabIndex = 32
        Me.TextBox3.Text = "电压缺相"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Menu
        Me.TextBox2.Location = New System.Drawing.Point(73, 25)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(28, 21)
        Me.TextBox2.TabIndex = 31
        Me.TextBox2.Text = "状态"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Menu
        Me.TextBox1.Location = New System.Drawing.Point(7, 25)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(67, 21)
        Me.TextBox1.TabIndex = 30
        '
        'WarnPanel
        '
        Me.WarnPanel.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.WarnPanel.ColumnCount = 26
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.WarnPanel.Controls.Add(Me.P124, 25, 2)
        Me.WarnPanel.Controls.Add(Me.P225, 25, 3)
        Me.WarnPanel.Controls.Add(Me.P123, 24, 2)
        Me.WarnPanel.Controls.Add(Me.P325, 25, 4)
        Me.WarnPanel.Controls.Add(Me.P122, 23, 2)
        Me.WarnPanel.Controls.Add(Me.P224, 24, 3)
        Me.WarnPanel.Controls.Add(Me.P121, 22, 2)
        Me.WarnPanel.Controls.Add(Me.P110, 10, 2)
        Me.WarnPanel.Controls.Add(Me.P120, 21, 2)
        Me.WarnPanel.Controls.Add(Me.P223, 23, 3)
        Me.WarnPanel.Controls.Add(Me.P119, 20, 2)
        Me.WarnPanel.Controls.Add(Me.P324, 24, 4)
        Me.WarnPanel.Controls.Add(Me.P118, 19, 2)
        Me.WarnPanel.Controls.Add(Me.P222, 22, 3)
        Me.WarnPanel.Controls.Add(Me.P117, 18, 2)
        Me.WarnPanel.Controls.Add(Me.P19, 9, 2)
        Me.WarnPanel.Controls.Add(Me.P116, 17, 2)
        Me.WarnPanel.Controls.Add(Me.P221, 21, 3)
        Me.WarnPanel.Controls.Add(Me.P18, 16, 2)
        Me.WarnPanel.Controls.Add(Me.P323, 23, 4)
        Me.WarnPanel.Controls.Add(Me.P115, 15, 2)
        Me.WarnPanel.Controls.Add(Me.P220, 20, 3)
        Me.WarnPanel.Controls.Add(Me.P17, 8, 2)
        Me.WarnPanel.Controls.Add(Me.P219, 19, 3)
        Me.WarnPanel.Controls.Add(Me.P322, 22, 4)
        Me.WarnPanel.Controls.Add(Me.P114, 14, 2)
        Me.WarnPanel.Controls.Add(Me.P113, 13, 2)
        Me.WarnPanel.Controls.Add(Me.P112, 12, 2)
        Me.WarnPanel.Controls.Add(Me.P111, 11, 2)
        Me.WarnPanel.Controls.Add(Me.P218, 18, 3)
        Me.WarnPanel.Controls.Add(Me.PU24, 25, 1)
        Me.WarnPanel.Controls.Add(Me.P217, 17, 3)
        Me.WarnPanel.Controls.Add(Me.P321, 21, 4)
        Me.WarnPanel.Controls.Add(Me.P29, 16, 3)
        Me.WarnPanel.Controls.Add(Me.PU23, 24, 1)
        Me.WarnPanel.Controls.Add(Me.P216, 15, 3)
        Me.WarnPanel.Controls.Add(Me.P320, 20, 4)
        Me.WarnPanel.Controls.Add(Me.P215, 14, 3)
        Me.WarnPanel.Controls.Add(Me.P214, 13, 3)
        Me.WarnPanel.Controls.Add(Me.P213, 12, 3)
        Me.WarnPanel.Controls.Add(Me.P212, 11, 3)
        Me.WarnPanel.Controls.Add(Me.P211, 10, 3)
        Me.WarnPanel.Controls.Add(Me.P210, 9, 3)
        Me.WarnPanel.Controls.Add(Me.P28, 8, 3)
        Me.WarnPanel.Controls.Add(Me.PU22, 23, 1)
        Me.WarnPanel.Controls.Add(Me.P319, 19, 4)
        Me.WarnPanel.Controls.Add(Me.PU21, 22, 1)
        Me.WarnPanel.Controls.Add(Me.P318, 18, 4)
        Me.WarnPanel.Controls.Add(Me.PU20, 21, 1)
        Me.WarnPanel.Controls.Add(Me.P317, 17, 4)
        Me.WarnPanel.Controls.Add(Me.PU19, 20, 1)
        Me.WarnPanel.Controls.Add(Me.P39, 16, 4)
        Me.WarnPanel.Controls.Add(Me.PU18, 19, 1)
        Me.WarnPanel.Controls.Add(Me.P316, 15, 4)
        Me.WarnPanel.Controls.Add(Me.PU17, 18, 1)
        Me.WarnPanel.Controls.Add(Me.P315, 14, 4)
        Me.WarnPanel.Controls.Add(Me.P314, 13, 4)
        Me.WarnPanel.Controls.Add(Me.P313, 12, 4)
        Me.WarnPanel.Controls.Add(Me.P312, 11, 4)
        Me.WarnPanel.Controls.Add(Me.P311, 10, 4)
        Me.WarnPanel.Controls.Add(Me.P310, 9, 4)
        Me.WarnPanel.Controls.Add(Me.P38, 8, 4)
        Me.WarnPanel.Controls.Add(Me.PU16, 17, 1)
        Me.WarnPanel.Controls.Add(Me.PU8, 16, 1)
        Me.WarnPanel.Controls.Add(Me.PU15, 15, 1)
        Me.WarnPanel.Controls.Add(Me.Label171, 0, 4)
        Me.WarnPanel.Controls.Add(Me.P31, 1, 4)
        Me.WarnPanel.Controls.Add(Me.P32, 2, 4)
        Me.WarnPanel.Controls.Add(Me.P33, 3, 4)
        Me.WarnPanel.Controls.Add(Me.P34, 4, 4)
        Me.WarnPanel.Controls.Add(Me.P35, 5, 4)
        Me.WarnPanel.Controls.Add(Me.P36, 6, 4)
        Me.WarnPanel.Controls.Add(Me.P37, 7, 4)
        Me.WarnPanel.Controls.Add(Me.Label172, 0, 3)
        Me.WarnPanel.Controls.Add(Me.P21, 1, 3)
        Me.WarnPanel.Controls.Add(Me.P22, 2, 3)
        Me.WarnPanel.Controls.Add(Me.P23, 3, 3)
        Me.WarnPanel.Controls.Add(Me.P24, 4, 3)
        Me.WarnPanel.Controls.Add(Me.P25, 5, 3)
        Me.WarnPanel.Controls.Add(Me.P26, 6, 3)
        Me.WarnPanel.Controls.Add(Me.P27, 7, 3)
        Me.WarnPanel.Controls.Add(Me.Label175, 0, 2)
        Me.WarnPanel.Controls.Add(Me.P11, 2, 2)
        Me.WarnPanel.Controls.Add(Me.P12, 3, 2)
        Me.WarnPanel.Controls.Add(Me.P13, 4, 2)
        Me.WarnPanel.Controls.Add(Me.P14, 5, 2)
        Me.WarnPanel.Controls.Add(Me.P15, 6, 2)
        Me.WarnPanel.Controls.Add(Me.P16, 7, 2)
        Me.WarnPanel.Controls.Add(Me.Label174, 0, 1)
        Me.WarnPanel.Controls.Add(Me.PU2, 3, 1)
        Me.WarnPanel.Controls.Add(Me.PU3, 4, 1)
        Me.WarnPanel.Controls.Add(Me.PU4, 5, 1)
        Me.WarnPanel.Controls.Add(Me.PU5, 6, 1)
        Me.WarnPanel.Controls.Add(Me.PU6, 7, 1)
        Me.WarnPanel.Controls.Add(Me.Label173, 0, 0)
        Me.WarnPanel.Controls.Add(Me.L0, 1, 0)
        Me.WarnPanel.Controls.Add(Me.L1, 2, 0)
        Me.WarnPanel.Controls.Add(Me.L2, 3, 0)
        Me.WarnPanel.Controls.Add(Me.L3, 4, 0)
        Me.WarnPanel.Controls.Add(Me.L4, 5, 0)
        Me.WarnPanel.Controls.Add(Me.L5, 6, 0)
        Me.WarnPanel.Controls.Add(Me.L6, 7, 0)
        Me.WarnPanel.Controls.Add(Me.Label170, 8, 0)
        Me.WarnPanel.Controls.Add(Me.Label176, 9, 0)
        Me.WarnPanel.Controls.Add(Me.Label180, 10, 0)
        Me.WarnPanel.Controls.Add(Me.Label181, 11, 0)
        Me.WarnPanel.Controls.Add(Me.Label182, 12, 0)
        Me.WarnPanel.Controls.Add(Me.Label183, 13, 0)
        Me.WarnPanel.Controls.Add(Me.Label184, 14, 0)
        Me.WarnPanel.Controls.Add(Me.Label185, 15, 0)
        Me.WarnPanel.Controls.Add(Me.Label186, 16, 0)
        Me.WarnPanel.Controls.Add(Me.Label187, 17, 0)
        Me.WarnPanel.Controls.Add(Me.Label188, 18, 0)
        Me.WarnPanel.Controls.Add(Me.Label189, 19, 0)
        Me.WarnPanel.Controls.Add(Me.Label190, 20, 0)
        Me.WarnPanel.Controls.Add(Me.Label191, 21, 0)
        Me.WarnPanel.Controls.Add(Me.Label192, 22, 0)
        Me.WarnPanel.Controls.Add(Me.Label193, 23, 0)
        Me.WarnPanel.Controls.Add(Me.Label194, 24, 0)
        Me.WarnPanel.Controls.Add(Me.Label195, 25, 0)
        Me.WarnPanel.Controls.Add(Me.PU7, 8, 1)
        Me.WarnPanel.Controls.Add(Me.PU9, 9, 1)
        Me.WarnPanel.Controls.Add(Me.PU10, 10, 1)
        Me.WarnPanel.Controls.Add(Me.PU11, 11, 1)
        Me.WarnPanel.Controls.Add(Me.PU12, 12, 1)
        Me.WarnPanel.Controls.Add(Me.PU13, 13, 1)
        Me.WarnPanel.Controls.Add(Me.PU14, 14, 1)
        Me.WarnPanel.Controls.Add(Me.PU1, 2, 1)
        Me.WarnPanel.Location = New System.Drawing.Point(7, 46)
        Me.WarnPanel.Name = "WarnPanel"
        Me.WarnPanel.RowCount = 5
        Me.WarnPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.WarnPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.WarnPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.WarnPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.WarnPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.WarnPanel.Size = New System.Drawing.Size(792, 147)
        Me.WarnPanel.TabIndex = 2
        '
        'P124
        '
        Me.P124.Location = New System.Drawing.Point(757, 62)
        Me.P124.Name = "P124"
        Me.P124.Size = New System.Drawing.Size(20, 17)
        Me.P124.TabIndex = 89
        '
        'P225
        '
        Me.P225.Location = New System.Drawing.Point(757, 91)
        Me.P225.Name = "P225"
        Me.P225.Size = New System.Drawing.Size(20, 17)
        Me.P225.TabIndex = 89
        '
        'P123
        '
        Me.P123.Location = New System.Drawing.Point(730, 62)
        Me.P123.Name = "P123"
        Me.P123.Size = New System.Drawing.Size(20, 17)
        Me.P123.TabIndex = 84
        '
        'P325
        '
        Me.P325.Location = New System.Drawing.Point(757, 120)
        Me.P325.Name = "P325"
        Me.P325.Size = New System.Drawing.Size(20, 17)
        Me.P325.TabIndex = 89
        '
        'P122
        '
        Me.P122.Location = New System.Drawing.Point(703, 62)
        Me.P122.Name = "P122"
        Me.P122.Size = New System.Drawing.Size(20, 17)
        Me.P122.TabIndex = 82
        '
        'P224
        '
        Me.P224.Location = New System.Drawing.Point(730, 91)
        Me.P224.Name = "P224"
        Me.P224.Size = New System.Drawing.Size(20, 17)
        Me.P224.TabIndex = 84
        '
        'P121
        '
        Me.P121.Location = New System.Drawing.Point(676, 62)
        Me.P121.Name = "P121"
        Me.P121.Size = New System.Drawing.Size(20, 17)
        Me.P121.TabIndex = 79
        '
        'P110
        '
        Me.P110.Location = New System.Drawing.Point(325, 62)
        Me.P110.Name = "P110"
        Me.P110.Size = New System.Drawing.Size(20, 17)
        Me.P110.TabIndex = 56
        '
        'P120
        '
        Me.P120.Location = New System.Drawing.Point(649, 62)
        Me.P120.Name = "P120"
        Me.P120.Size = New System.Drawing.Size(20, 17)
        Me.P120.TabIndex = 87
        '
        'P223
        '
        Me.P223.Location = New System.Drawing.Point(703, 91)
        Me.P223.Name = "P223"
        Me.P223.Size = New System.Drawing.Size(20, 17)
        Me.P223.TabIndex = 82
        '
        'P119
        '
        Me.P119.Location = New System.Drawing.Point(622, 62)
        Me.P119.Name = "P119"
        Me.P119.Size = New System.Drawing.Size(20, 17)
        Me.P119.TabIndex = 86
        '
        'P324
        '
        Me.P324.Location = New System.Drawing.Point(730, 120)
        Me.P324.Name = "P324"
        Me.P324.Size = New System.Drawing.Size(20, 17)
        Me.P324.TabIndex = 84
        '
        'P118
        '
        Me.P118.Location = New System.Drawing.Point(595, 62)
        Me.P118.Name = "P118"
        Me.P118.Size = New System.Drawing.Size(20, 17)
        Me.P118.TabIndex = 85
        '
        'P222
        '
        Me.P222.Location = New System.Drawing.Point(676, 91)
        Me.P222.Name = "P222"
        Me.P222.Size = New System.Drawing.Size(20, 17)
        Me.P222.TabIndex = 79
        '
        'P117
        '
        Me.P117.Location = New System.Drawing.Point(568, 62)
        Me.P117.Name = "P117"
        Me.P117.Size = New System.Drawing.Size(20, 17)
        Me.P117.TabIndex = 88
        '
        'P19
        '
        Me.P19.Location = New System.Drawing.Point(289, 62)
        Me.P19.Name = "P19"
        Me.P19.Size = New System.Drawing.Size(20, 17)
        Me.P19.TabIndex = 55
        '
        'P116
        '
        Me.P116.Location = New System.Drawing.Point(541, 62)
        Me.P116.Name = "P116"
        Me.P116.Size = New System.Drawing.Size(20, 17)
        Me.P116.TabIndex = 83
        '
        'P221
        '
        Me.P221.Location = New System.Drawing.Point(649, 91)
        Me.P221.Name = "P221"
        Me.P221.Size = New System.Drawing.Size(20, 17)
        Me.P221.TabIndex = 87
        '
        'P18
        '
        Me.P18.Location = New System.Drawing.Point(505, 62)
        Me.P18.Name = "P18"
        Me.P18.Size = New System.Drawing.Size(20, 17)
        Me.P18.TabIndex = 81
        '
        'P323
        '
        Me.P323.Location = New System.Drawing.Point(703, 120)
        Me.P323.Name = "P323"
        Me.P323.Size = New System.Drawing.Size(20, 17)
        Me.P323.TabIndex = 82
        '
        'P115
        '
        Me.P115.Location = New System.Drawing.Point(475, 62)
        Me.P115.Name = "P115"
        Me.P115.Size = New System.Drawing.Size(20, 17)
        Me.P115.TabIndex = 80
        '
        'P220
        '
        Me.P220.Location = New System.Drawing.Point(622, 91)
        Me.P220.Name = "P220"
        Me.P220.Size = New System.Drawing.Size(20, 17)
        Me.P220.TabIndex = 86
        '
        'P17
        '
        Me.P17.Location = New System.Drawing.Point(259, 62)
        Me.P17.Name = "P17"
        Me.P17.Size = New System.Drawing.Size(20, 17)
        Me.P17.TabIndex = 54
        '
        'P219
        '
        Me.P219.Location = New System.Drawing.Point(595, 91)
        Me.P219.Name = "P219"
        Me.P219.Size = New System.Drawing.Size(20, 17)
        Me.P219.TabIndex = 85
        '
        'P322
        '
        Me.P322.Location = New System.Drawing.Point(676, 120)
        Me.P322.Name = "P322"
        Me.P322.Size = New System.Drawing.Size(20, 17)
        Me.P322.TabIndex = 79
        '
        'P114
        '
        Me.P114.Location = New System.Drawing.Point(445, 62)
        Me.P114.Name = "P114"
        Me.P114.Size = New System.Drawing.Size(20, 17)
        Me.P114.TabIndex = 95
        '
        'P113
        '
        Me.P113.Location = New System.Drawing.Point(415, 62)
        Me.P113.Name = "P113"
        Me.P113.Size = New System.Drawing.Size(20, 17)
        Me.P113.TabIndex = 94
        '
        'P112
        '
        Me.P112.Location = New System.Drawing.Point(385, 62)
        Me.P112.Name = "P112"
        Me.P112.Size = New System.Drawing.Size(20, 17)
        Me.P112.TabIndex = 93
        '
        'P111
        '
        Me.P111.Location = New System.Drawing.Point(355, 62)
        Me.P111.Name = "P111"
        Me.P111.Size = New System.Drawing.Size(20, 17)
        Me.P111.TabIndex = 96
        '
        'P218
        '
        Me.P218.Location = New System.Drawing.Point(568, 91)
        Me.P218.Name = "P218"
        Me.P218.Size = New System.Drawing.Size(20, 17)
        Me.P218.TabIndex = 88
        '
        'PU24
        '
        Me.PU24.Location = New System.Drawing.Point(757, 33)
        Me.PU24.Name = "PU24"
        Me.PU24.Size = New System.Drawing.Size(20, 17)
        Me.PU24.TabIndex = 57
        '
        'P217
        '
        Me.P217.Location = New System.Drawing.Point(541, 91)
        Me.P217.Name = "P217"
        Me.P217.Size = New System.Drawing.Size(20, 17)
        Me.P217.TabIndex = 83
        '
        'P321
        '
        Me.P321.Location = New System.Drawing.Point(649, 120)
        Me.P321.Name = "P321"
        Me.P321.Size = New System.Drawing.Size(20, 17)
        Me.P321.TabIndex = 87
        '
        'P29
        '
        Me.P29.Location = New System.Drawing.Point(505, 91)
        Me.P29.Name = "P29"
        Me.P29.Size = New System.Drawing.Size(20, 17)
        Me.P29.TabIndex = 81
        '
        'PU23
        '
        Me.PU23.Location = New System.Drawing.Point(730, 33)
        Me.PU23.Name = "PU23"
        Me.PU23.Size = New System.Drawing.Size(20, 17)
        Me.PU23.TabIndex = 53
        '
        'P216
        '
        Me.P216.Location = New System.Drawing.Point(475, 91)
        Me.P216.Name = "P216"
        Me.P216.Size = New System.Drawing.Size(20, 17)
        Me.P216.TabIndex = 80
        '
        'P320
        '
        Me.P320.Location = New System.Drawing.Point(622, 120)
        Me.P320.Name = "P320"
        Me.P320.Size = New System.Drawing.Size(20, 17)
        Me.P320.TabIndex = 86
        '
        'P215
        '
        Me.P215.Location = New System.Drawing.Point(445, 91)
        Me.P215.Name = "P215"
        Me.P215.Size = New System.Drawing.Size(20, 17)
        Me.P215.TabIndex = 95
        '
        'P214
        '
        Me.P214.Location = New System.Drawing.Point(415, 91)
        Me.P214.Name = "P214"
        Me.P214.Size = New System.Drawing.Size(20, 17)
        Me.P214.TabIndex = 94
        '
        'P213
        '
        Me.P213.Location = New System.Drawing.Point(385, 91)
        Me.P213.Name = "P213"
        Me.P213.Size = New System.Drawing.Size(20, 17)
        Me.P213.TabIndex = 93
        '
        'P212
        '
        Me.P212.Location = New System.Drawing.Point(355, 91)
        Me.P212.Name = "P212"
        Me.P212.Size = New System.Drawing.Size(20, 17)
        Me.P212.TabIndex = 96
        '
        'P211
        '
        Me.P211.Location = New System.Drawing.Point(325, 91)
        Me.P211.Name = "P211"
        Me.P211.Size = New System.Drawing.Size(20, 17)
        Me.P211.TabIndex = 92
        '
        'P210
        '
        Me.P210.Location = New System.Drawing.Point(289, 91)
        Me.P210.Name = "P210"
        Me.P210.Size = New System.Drawing.Size(20, 17)
        Me.P210.TabIndex = 91
        '
        'P28
        '
        Me.P28.Location = New System.Drawing.Point(259, 91)
        Me.P28.Name = "P28"
        Me.P28.Size = New System.Drawing.Size(20, 17)
        Me.P28.TabIndex = 90
        '
        'PU22
        '
        Me.PU22.Location = New System.Drawing.Point(703, 33)
        Me.PU22.Name = "PU22"
        Me.PU22.Size = New System.Drawing.Size(20, 17)
        Me.PU22.TabIndex = 52
        '
        'P319
        '
        Me.P319.Location = New System.Drawing.Point(595, 120)
        Me.P319.Name = "P319"
        Me.P319.Size = New System.Drawing.Size(20, 17)
        Me.P319.TabIndex = 85
        '
        'PU21
        '
        Me.PU21.Location = New System.Drawing.Point(676, 33)
        Me.PU21.Name = "PU21"
        Me.PU21.Size = New System.Drawing.Size(20, 17)
        Me.PU21.TabIndex = 51
        '
        'P318
        '
        Me.P318.Location = New System.Drawing.Point(568, 120)
        Me.P318.Name = "P318"
        Me.P318.Size = New System.Drawing.Size(20, 17)
        Me.P318.TabIndex = 88
        '
        'PU20
        '
        Me.PU20.Location = New System.Drawing.Point(649, 33)
        Me.PU20.Name = "PU20"
        Me.PU20.Size = New System.Drawing.Size(20, 17)
        Me.PU20.TabIndex = 56
        '
        'P317
        '
        Me.P317.Location = New System.Drawing.Point(541, 120)
        Me.P317.Name = "P317"
        Me.P317.Size = New System.Drawing.Size(20, 17)
        Me.P317.TabIndex = 83
        '
        'PU19
        '
        Me.PU19.Location = New System.Drawing.Point(622, 33)
        Me.PU19.Name = "PU19"
        Me.PU19.Size = New System.Drawing.Size(20, 17)
        Me.PU19.TabIndex = 55
        '
        'P39
        '
        Me.P39.Location = New System.Drawing.Point(505, 120)
        Me.P39.Name = "P39"
        Me.P39.Size = New System.Drawing.Size(20, 17)
        Me.P39.TabIndex = 81
        '
        'PU18
        '
        Me.PU18.Location = New System.Drawing.Point(595, 33)
        Me.PU18.Name = "PU18"
        Me.PU18.Size = New System.Drawing.Size(20, 17)
        Me.PU18.TabIndex = 54
        '
        'P316
        '
        Me.P316.Location = New System.Drawing.Point(475, 120)
        Me.P316.Name = "P316"
        Me.P316.Size = New System.Drawing.Size(20, 17)
        Me.P316.TabIndex = 80
        '
        'PU17
        '
        Me.PU17.Location = New System.Drawing.Point(568, 33)
        Me.PU17.Name = "PU17"
        Me.PU17.Size = New System.Drawing.Size(20, 17)
        Me.PU17.TabIndex = 57
        '
        'P315
        '
        Me.P315.Location = New System.Drawing.Point(445, 120)
        Me.P315.Name = "P315"
        Me.P315.Size = New System.Drawing.Size(20, 17)
        Me.P315.TabIndex = 95
        '
        'P314
        '
        Me.P314.Location = New System.Drawing.Point(415, 120)
        Me.P314.Name = "P314"
        Me.P314.Size = New System.Drawing.Size(20, 17)
        Me.P314.TabIndex = 94
        '
        'P313
        '
        Me.P313.Location = New System.Drawing.Point(385, 120)
        Me.P313.Name = "P313"
        Me.P313.Size = New System.Drawing.Size(20, 17)
        Me.P313.TabIndex = 93
        '
        'P312
        '
        Me.P312.Location = New System.Drawing.Point(355, 120)
        Me.P312.Name = "P312"
        Me.P312.Size = New System.Drawing.Size(20, 17)
        Me.P312.TabIndex = 96
        '
        'P311
        '
        Me.P311.Location = New System.Drawing.Point(325, 120)
        Me.P311.Name = "P311"
        Me.P311.Size = New System.Drawing.Size(20, 17)
        Me.P311.TabIndex = 92
        '
        'P310
        '
        Me.P310.Location = New System.Drawing.Point(289, 120)
        Me.P310.Name = "P310"
        Me.P310.Size = New System.Drawing.Size(20, 17)
        Me.P310.TabIndex = 91
        '
        'P38
        '
        Me.P38.Location = New System.Drawing.Point(259, 120)
        Me.P38.Name = "P38"
        Me.P38.Size = New System.Drawing.Size(20, 17)
        Me.P38.TabIndex = 90
        '
        'PU16
        '
        Me.PU16.Location = New System.Drawing.Point(541, 33)
        Me.PU16.Name = "PU16"
        Me.PU16.Size = New System.Drawing.Size(20, 17)
        Me.PU16.TabIndex = 53
        '
        'PU8
        '
        Me.PU8.Location = New System.Drawing.Point(505, 33)
        Me.PU8.Name = "PU8"
        Me.PU8.Size = New System.Drawing.Size(20, 17)
        Me.PU8.TabIndex = 52
        '
        'PU15
        '
        Me.PU15.Location = New System.Drawing.Point(475, 33)
        Me.PU15.Name = "PU15"
        Me.PU15.Size = New System.Drawing.Size(20, 17)
        Me.PU15.TabIndex = 51
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Location = New System.Drawing.Point(4, 117)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(59, 12)
        Me.Label171.TabIndex = 19
        Me.Label171.Text = "开关量D01"
        '
        'P31
        '
        Me.P31.Location = New System.Drawing.Point(70, 120)
        Me.P31.Name = "P31"
        Me.P31.Size = New System.Drawing.Size(20, 16)
        Me.P31.TabIndex = 42
        '
        'P32
        '
        Me.P32.Location = New System.Drawing.Point(97, 120)
        Me.P32.Name = "P32"
        Me.P32.Size = New System.Drawing.Size(20, 16)
        Me.P32.TabIndex = 43
        '
        'P33
        '
        Me.P33.Location = New System.Drawing.Point(124, 120)
        Me.P33.Name = "P33"
        Me.P33.Size = New System.Drawing.Size(20, 16)
        Me.P33.TabIndex = 44
        '
        'P34
        '
        Me.P34.Location = New System.Drawing.Point(151, 120)
        Me.P34.Name = "P34"
        Me.P34.Size = New System.Drawing.Size(20, 16)
        Me.P34.TabIndex = 53
        '
        'P35
        '
        Me.P35.Location = New System.Drawing.Point(178, 120)
        Me.P35.Name = "P35"
        Me.P35.Size = New System.Drawing.Size(20, 17)
        Me.P35.TabIndex = 26
        '
        'P36
        '
        Me.P36.Location = New System.Drawing.Point(205, 120)
        Me.P36.Name = "P36"
        Me.P36.Size = New System.Drawing.Size(20, 17)
        Me.P36.TabIndex = 27
        '
        'P37
        '
        Me.P37.Location = New System.Drawing.Point(232, 120)
        Me.P37.Name = "P37"
        Me.P37.Size = New System.Drawing.Size(20, 17)
        Me.P37.TabIndex = 28
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Location = New System.Drawing.Point(4, 88)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(59, 12)
        Me.Label172.TabIndex = 18
        Me.Label172.Text = "开关量D0O"
        '
        'P21
        '
        Me.P21.Location = New System.Drawing.Point(70, 91)
        Me.P21.Name = "P21"
        Me.P21.Size = New System.Drawing.Size(20, 17)
        Me.P21.TabIndex = 35
        '
        'P22
        '
        Me.P22.Location = New System.Drawing.Point(97, 91)
        Me.P22.Name = "P22"
        Me.P22.Size = New System.Drawing.Size(20, 17)
        Me.P22.TabIndex = 36
        '
        'P23
        '
        Me.P23.Location = New System.Drawing.Point(124, 91)
        Me.P23.Name = "P23"
        Me.P23.Size = New System.Drawing.Size(20, 17)
        Me.P23.TabIndex = 37
        '
        'P24
        '
        Me.P24.Location = New System.Drawing.Point(151, 91)
        Me.P24.Name = "P24"
        Me.P24.Size = New System.Drawing.Size(20, 17)
        Me.P24.TabIndex = 52
        '
        'P25
        '
        Me.P25.Location = New System.Drawing.Point(178, 91)
        Me.P25.Name = "P25"
        Me.P25.Size = New System.Drawing.Size(20, 16)
        Me.P25.TabIndex = 46
        '
        'P26
        '
        Me.P26.Location = New System.Drawing.Point(205, 91)
        Me.P26.Name = "P26"
        Me.P26.Size = New System.Drawing.Size(20, 16)
        Me.P26.TabIndex = 47
        '
        'P27
        '
        Me.P27.Location = New System.Drawing.Point(232, 91)
        Me.P27.Name = "P27"
        Me.P27.Size = New System.Drawing.Size(20, 16)
        Me.P27.TabIndex = 48
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Location = New System.Drawing.Point(4, 59)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(53, 12)
        Me.Label175.TabIndex = 9
        Me.Label175.Text = "下限报警"
        '
        'P11
        '
        Me.P11.Location = New System.Drawing.Point(97, 62)
        Me.P11.Name = "P11"
        Me.P11.Size = New System.Drawing.Size(20, 17)
        Me.P11.TabIndex = 11
        '
        'P12
        '
        Me.P12.Location = New System.Drawing.Point(124, 62)
        Me.P12.Name = "P12"
        Me.P12.Size = New System.Drawing.Size(20, 17)
        Me.P12.TabIndex = 30
        '
        'P13
        '
        Me.P13.Location = New System.Drawing.Point(151, 62)
        Me.P13.Name = "P13"
        Me.P13.Size = New System.Drawing.Size(20, 17)
        Me.P13.TabIndex = 51
        '
        'P14
        '
        Me.P14.Location = New System.Drawing.Point(178, 62)
        Me.P14.Name = "P14"
        Me.P14.Size = New System.Drawing.Size(20, 17)
        Me.P14.TabIndex = 39
        '
        'P15
        '
        Me.P15.Location = New System.Drawing.Point(205, 62)
        Me.P15.Name = "P15"
        Me.P15.Size = New System.Drawing.Size(20, 17)
        Me.P15.TabIndex = 40
        '
        'P16
        '
        Me.P16.Location = New System.Drawing.Point(232, 62)
        Me.P16.Name = "P16"
        Me.P16.Size = New System.Drawing.Size(20, 17)
        Me.P16.TabIndex = 41
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Location = New System.Drawing.Point(4, 30)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(53, 12)
        Me.Label174.TabIndex = 8
        Me.Label174.Text = "上限报警"
        '
        'PU2
        '
        Me.PU2.Location = New System.Drawing.Point(124, 33)
        Me.PU2.Name = "PU2"
        Me.PU2.Size = New System.Drawing.Size(20, 17)
        Me.PU2.TabIndex = 24
        '
        'PU3
        '
        Me.PU3.Location = New System.Drawing.Point(151, 33)
        Me.PU3.Name = "PU3"
        Me.PU3.Size = New System.Drawing.Size(20, 17)
        Me.PU3.TabIndex = 50
        '
        'PU4
        '
        Me.PU4.Location = New System.Drawing.Point(178, 33)
        Me.PU4.Name = "PU4"
        Me.PU4.Size = New System.Drawing.Size(20, 17)
        Me.PU4.TabIndex = 32
        '
        'PU5
        '
        Me.PU5.Location = New System.Drawing.Point(205, 33)
        Me.PU5.Name = "PU5"
        Me.PU5.Size = New System.Drawing.Size(20, 17)
        Me.PU5.TabIndex = 33
        '
        'PU6
        '
        Me.PU6.Location = New System.Drawing.Point(232, 33)
        Me.PU6.Name = "PU6"
        Me.PU6.Size = New System.Drawing.Size(20, 17)
        Me.PU6.TabIndex = 34
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Location = New System.Drawing.Point(4, 1)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(29, 12)
        Me.Label173.TabIndex = 4
        Me.Label173.Text = "参数"
        '
        'L0
        '
        Me.L0.AutoSize = True
        Me.L0.Location = New System.Drawing.Point(70, 1)
        Me.L0.Name = "L0"
        Me.L0.Size = New System.Drawing.Size(17, 12)
        Me.L0.TabIndex = 5
        Me.L0.Text = "ON"
        '
        'L1
        '
        Me.L1.AutoSize = True
        Me.L1.Location = New System.Drawing.Point(97, 1)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(17, 12)
        Me.L1.TabIndex = 7
        Me.L1.Text = "Ua"
        '
        'L2
        '
        Me.L2.AutoSize = True
        Me.L2.Location = New System.Drawing.Point(124, 1)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(17, 12)
        Me.L2.TabIndex = 16
        Me.L2.Text = "Ub"
        '
        'L3
        '
        Me.L3.AutoSize = True
        Me.L3.Location = New System.Drawing.Point(151, 1)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(17, 12)
        Me.L3.TabIndex = 49
        Me.L3.Text = "Uc"
        '
        'L4
        '
        Me.L4.AutoSize = True
        Me.L4.Location = New System.Drawing.Point(178, 1)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(17, 12)
        Me.L4.TabIndex = 20
        Me.L4.Text = "Ua"
        '
        'L5
        '
        Me.L5.AutoSize = True
        Me.L5.Location = New System.Drawing.Point(205, 1)
        Me.L5.Name = "L5"
        Me.L5.Size = New System.Drawing.Size(17, 12)
        Me.L5.TabIndex = 21
        Me.L5.Text = "Ub"
        '
        'L6
        '
        Me.L6.AutoSize = True
        Me.L6.Location = New System.Drawing.Point(232, 1)
        Me.L6.Name = "L6"
        Me.L6.Size = New System.Drawing.Size(17, 12)
        Me.L6.TabIndex = 22
        Me.L6.Text = "Uc"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Location = New System.Drawing.Point(259, 1)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(23, 12)
        Me.Label170.TabIndex = 54
        Me.Label170.Text = "REV"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Location = New System.Drawing.Point(289, 1)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(29, 12)
        Me.Label176.TabIndex = 55
        Me.Label176.Text = "Ublk"
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Location = New System.Drawing.Point(325, 1)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(23, 12)
        Me.Label180.TabIndex = 56
        Me.Label180.Text = "Uan"
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(355, 1)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(23, 12)
        Me.Label181.TabIndex = 57
        Me.Label181.Text = "Ubn"
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Location = New System.Drawing.Point(385, 1)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(23, 12)
        Me.Label182.TabIndex = 58
        Me.Label182.Text = "Ucn"
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(415, 1)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(23, 12)
        Me.Label183.TabIndex = 59
        Me.Label183.Text = "Uab"
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Location = New System.Drawing.Point(445, 1)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(23, 12)
        Me.Label184.TabIndex = 60
        Me.Label184.Text = "Ubc"
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Location = New System.Drawing.Point(475, 1)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(23, 12)
        Me.Label185.TabIndex = 61
        Me.Label185.Text = "Uca"
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Location = New System.Drawing.Point(505, 1)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(29, 12)
        Me.Label186.TabIndex = 62
        Me.Label186.Text = "Iblk"
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Location = New System.Drawing.Point(541, 1)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(17, 12)
        Me.Label187.TabIndex = 63
        Me.Label187.Text = "Ia"
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Location = New System.Drawing.Point(568, 1)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(17, 12)
        Me.Label188.TabIndex = 64
        Me.Label188.Text = "Ib"
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Location = New System.Drawing.Point(595, 1)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(17, 12)
        Me.Label189.TabIndex = 65
        Me.Label189.Text = "Ic"
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Location = New System.Drawing.Point(622, 1)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(17, 12)
        Me.Label190.TabIndex = 66
        Me.Label190.Text = "In"
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Location = New System.Drawing.Point(649, 1)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(11, 12)
        Me.Label191.TabIndex = 67
        Me.Label191.Text = "P"
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.Location = New System.Drawing.Point(676, 1)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(11, 12)
        Me.Label192.TabIndex = 68
        Me.Label192.Text = "Q"
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Location = New System.Drawing.Point(703, 1)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(11, 12)
        Me.Label193.TabIndex = 69
        Me.Label193.Text = "S"
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.Location = New System.Drawing.Point(730, 1)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(17, 12)
        Me.Label194.TabIndex = 70
        Me.Label194.Text = "PF"
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.Location = New System.Drawing.Point(757, 1)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(29, 12)
        Me.Label195.TabIndex = 71
        Me.Label195.Text = "FREQ"
        '
        'PU7
        '
        Me.PU7.Location = New System.Drawing.Point(259, 33)
        Me.PU7.Name = "PU7"
        Me.PU7.Size = New System.Drawing.Size(20, 17)
        Me.PU7.TabIndex = 72
        '
        'PU9
        '
        Me.PU9.Location = New System.Drawing.Point(289, 33)
        Me.PU9.Name = "PU9"
        Me.PU9.Size = New System.Drawing.Size(20, 17)
        Me.PU9.TabIndex = 73
        '
        'PU10
        '
        Me.PU10.Location = New System.Drawing.Point(325, 33)
        Me.PU10.Name = "PU10"
        Me.PU10.Size = New System.Drawing.Size(20, 17)
        Me.PU10.TabIndex = 74
        '
        'PU11
        '
        Me.PU11.Location = New System.Drawing.Point(355, 33)
        Me.PU11.Name = "PU11"
        Me.PU11.Size = New System.Drawing.Size(20, 17)
        Me.PU11.TabIndex = 78
        '
        'PU12
        '
        Me.PU12.Location = New System.Drawing.Point(385, 33)
        Me.PU12.Name = "PU12"
        Me.PU12.Size = New System.Drawing.Size(20, 17)
        Me.PU12.TabIndex = 75
        '
        'PU13
        '
        Me.PU13.Location = New System.Drawing.Point(415, 33)
        Me.PU13.Name = "PU13"
        Me.PU13.Size = New System.Drawing.Size(20, 17)
        Me.PU13.TabIndex = 76
        '
        'PU14
        '
        Me.PU14.Location = New System.Drawing.Point(445, 33)
        Me.PU14.Name = "PU14"
        Me.PU14.Size = New System.Drawing.Size(20, 17)
        Me.PU14.TabIndex = 77
        '
        'PU1
        '
        Me.PU1.Location = New System.Drawing.Point(97, 33)
        Me.PU1.Name = "PU1"
        Me.PU1.Size = New System.Drawing.Size(20, 17)
        Me.PU1.TabIndex = 29
        '
    End Sub
End Class
