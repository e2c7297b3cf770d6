Partial Class FrmEDAZL
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        '
        'Groupbox8
        '
        Me.Groupbox8.Name = "Groupbox8"
        Me.Groupbox8.RowCount = 8
        Me.Groupbox8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 52.17391!))
        Me.Groupbox8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 47.82609!))
        Me.Groupbox8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.Groupbox8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.Groupbox8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.Groupbox8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.Groupbox8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.Groupbox8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.Groupbox8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Groupbox8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Groupbox8.Size = New System.Drawing.Size(233, 272)
        Me.Groupbox8.TabIndex = 3
        '
        'PW6
        '
        Me.PW6.Location = New System.Drawing.Point(46, 221)
        Me.PW6.Name = "PW6"
        Me.PW6.Size = New System.Drawing.Size(20, 20)
        Me.PW6.TabIndex = 33
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(4, 1)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(1, 12)
        Me.Label64.TabIndex = 13
        Me.Label64.Text = "参数名称"
        '
        'PW5
        '
        Me.PW5.Location = New System.Drawing.Point(46, 196)
        Me.PW5.Name = "PW5"
        Me.PW5.Size = New System.Drawing.Size(20, 18)
        Me.PW5.TabIndex = 32
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(-3, 1)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(1, 12)
        Me.Label65.TabIndex = 14
        Me.Label65.Text = "裸值"
        '
        'PW4
        '
        Me.PW4.Location = New System.Drawing.Point(46, 162)
        Me.PW4.Name = "PW4"
        Me.PW4.Size = New System.Drawing.Size(20, 20)
        Me.PW4.TabIndex = 31
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(-9, 1)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(41, 12)
        Me.Label66.TabIndex = 15
        Me.Label66.Text = "屏蔽值"
        '
        'PW3
        '
        Me.PW3.Location = New System.Drawing.Point(46, 129)
        Me.PW3.Name = "PW3"
        Me.PW3.Size = New System.Drawing.Size(20, 20)
        Me.PW3.TabIndex = 30
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(46, 1)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(53, 12)
        Me.Label67.TabIndex = 16
        Me.Label67.Text = "越限标志"
        '
        'PW2
        '
        Me.PW2.Location = New System.Drawing.Point(46, 97)
        Me.PW2.Name = "PW2"
        Me.PW2.Size = New System.Drawing.Size(20, 20)
        Me.PW2.TabIndex = 29
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(4, 32)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(1, 12)
        Me.Label68.TabIndex = 17
        Me.Label68.Text = "年份"
        '
        'PW1
        '
        Me.PW1.Location = New System.Drawing.Point(46, 64)
        Me.PW1.Name = "PW1"
        Me.PW1.Size = New System.Drawing.Size(20, 20)
        Me.PW1.TabIndex = 28
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(4, 61)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(1, 12)
        Me.Label69.TabIndex = 18
        Me.Label69.Text = "月份"
        '
        'PW0
        '
        Me.PW0.Location = New System.Drawing.Point(46, 35)
        Me.PW0.Name = "PW0"
        Me.PW0.Size = New System.Drawing.Size(20, 20)
        Me.PW0.TabIndex = 27
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(4, 94)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(1, 12)
        Me.Label70.TabIndex = 19
        Me.Label70.Text = "周"
        '
        'LblWP6
        '
        Me.LblWP6.AutoSize = True
        Me.LblWP6.BackColor = System.Drawing.Color.LightSalmon
        Me.LblWP6.Location = New System.Drawing.Point(-9, 218)
        Me.LblWP6.Name = "LblWP6"
        Me.LblWP6.Size = New System.Drawing.Size(23, 12)
        Me.LblWP6.TabIndex = 26
        Me.LblWP6.Text = "***"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(4, 126)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(1, 12)
        Me.Label71.TabIndex = 20
        Me.Label71.Text = "日"
        '
        'LblWP5
        '
        Me.LblWP5.AutoSize = True
        Me.LblWP5.BackColor = System.Drawing.Color.LightSalmon
        Me.LblWP5.Location = New System.Drawing.Point(-9, 193)
        Me.LblWP5.Name = "LblWP5"
        Me.LblWP5.Size = New System.Drawing.Size(23, 12)
        Me.LblWP5.TabIndex = 25
        Me.LblWP5.Text = "***"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(4, 159)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(1, 12)
        Me.Label72.TabIndex = 21
        Me.Label72.Text = "小时"
        '
        'LblWP4
        '
        Me.LblWP4.AutoSize = True
        Me.LblWP4.BackColor = System.Drawing.Color.LightSalmon
        Me.LblWP4.Location = New System.Drawing.Point(-9, 159)
        Me.LblWP4.Name = "LblWP4"
        Me.LblWP4.Size = New System.Drawing.Size(23, 12)
        Me.LblWP4.TabIndex = 24
        Me.LblWP4.Text = "***"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(4, 193)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(1, 12)
        Me.Label73.TabIndex = 22
        Me.Label73.Text = "分钟"
        '
        'LblWP3
        '
        Me.LblWP3.AutoSize = True
        Me.LblWP3.BackColor = System.Drawing.Color.LightSalmon
        Me.LblWP3.Location = New System.Drawing.Point(-9, 126)
        Me.LblWP3.Name = "LblWP3"
        Me.LblWP3.Size = New System.Drawing.Size(23, 12)
        Me.LblWP3.TabIndex = 23
        Me.LblWP3.Text = "***"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(4, 218)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(1, 12)
        Me.Label74.TabIndex = 23
        Me.Label74.Text = "秒"
        '
        'LblWP2
        '
        Me.LblWP2.AutoSize = True
        Me.LblWP2.BackColor = System.Drawing.Color.LightSalmon
        Me.LblWP2.Location = New System.Drawing.Point(-9, 94)
        Me.LblWP2.Name = "LblWP2"
        Me.LblWP2.Size = New System.Drawing.Size(23, 12)
        Me.LblWP2.TabIndex = 22
        Me.LblWP2.Text = "***"
        '
        'LblWlz0
        '
        Me.LblWlz0.AutoSize = True
        Me.LblWlz0.BackColor = System.Drawing.Color.PaleGreen
        Me.LblWlz0.Location = New System.Drawing.Point(-3, 32)
        Me.LblWlz0.Name = "LblWlz0"
        Me.LblWlz0.Size = New System.Drawing.Size(1, 12)
        Me.LblWlz0.TabIndex = 13
        Me.LblWlz0.Text = "***"
        '
        'LblWP1
        '
        Me.LblWP1.AutoSize = True
        Me.LblWP1.BackColor = System.Drawing.Color.LightSalmon
        Me.LblWP1.Location = New System.Drawing.Point(-9, 61)
        Me.LblWP1.Name = "LblWP1"
        Me.LblWP1.Size = New System.Drawing.Size(23, 12)
        Me.LblWP1.TabIndex = 21
        Me.LblWP1.Text = "***"
        '
        'LblWlz1
        '
        Me.LblWlz1.AutoSize = True
        Me.LblWlz1.BackColor = System.Drawing.Color.PaleGreen
        Me.LblWlz1.Location = New System.Drawing.Point(-3, 61)
        Me.LblWlz1.Name = "LblWlz1"
        Me.LblWlz1.Size = New System.Drawing.Size(1, 12)
        Me.LblWlz1.TabIndex = 14
        Me.LblWlz1.Text = "***"
        '
        'LblWP0
        '
        Me.LblWP0.AutoSize = True
        Me.LblWP0.BackColor = System.Drawing.Color.LightSalmon
        Me.LblWP0.Location = New System.Drawing.Point(-9, 32)
        Me.LblWP0.Name = "LblWP0"
        Me.LblWP0.Size = New System.Drawing.Size(23, 12)
        Me.LblWP0.TabIndex = 20
        Me.LblWP0.Text = "***"
        '
        'LblWlz2
        '
        Me.LblWlz2.AutoSize = True
        Me.LblWlz2.BackColor = System.Drawing.Color.PaleGreen
        Me.LblWlz2.Location = New System.Drawing.Point(-3, 94)
        Me.LblWlz2.Name = "LblWlz2"
        Me.LblWlz2.Size = New System.Drawing.Size(1, 12)
        Me.LblWlz2.TabIndex = 15
        Me.LblWlz2.Text = "***"
        '
        'LblWlz3
        '
        Me.LblWlz3.AutoSize = True
        Me.LblWlz3.BackColor = System.Drawing.Color.PaleGreen
        Me.LblWlz3.Location = New System.Drawing.Point(-3, 126)
        Me.LblWlz3.Name = "LblWlz3"
        Me.LblWlz3.Size = New System.Drawing.Size(1, 12)
        Me.LblWlz3.TabIndex = 16
        Me.LblWlz3.Text = "***"
        '
        'LblWlz4
        '
        Me.LblWlz4.AutoSize = True
        Me.LblWlz4.BackColor = System.Drawing.Color.PaleGreen
        Me.LblWlz4.Location = New System.Drawing.Point(-3, 159)
        Me.LblWlz4.Name = "LblWlz4"
        Me.LblWlz4.Size = New System.Drawing.Size(1, 12)
        Me.LblWlz4.TabIndex = 17
        Me.LblWlz4.Text = "***"
        '
        'LblWlz5
        '
        Me.LblWlz5.AutoSize = True
        Me.LblWlz5.BackColor = System.Drawing.Color.PaleGreen
        Me.LblWlz5.Location = New System.Drawing.Point(-3, 193)
        Me.LblWlz5.Name = "LblWlz5"
        Me.LblWlz5.Size = New System.Drawing.Size(1, 12)
        Me.LblWlz5.TabIndex = 18
        Me.LblWlz5.Text = "***"
        '
        'LblWlz6
        '
        Me.LblWlz6.AutoSize = True
        Me.LblWlz6.BackColor = System.Drawing.Color.PaleGreen
        Me.LblWlz6.Location = New System.Drawing.Point(-3, 218)
        Me.LblWlz6.Name = "LblWlz6"
        Me.LblWlz6.Size = New System.Drawing.Size(1, 12)
        Me.LblWlz6.TabIndex = 19
        Me.LblWlz6.Text = "***"
        '
        'TxtErrorCount
        '
        Me.TxtErrorCount.Location = New System.Drawing.Point(79, 60)
        Me.TxtErrorCount.Name = "TxtErrorCount"
        Me.TxtErrorCount.Size = New System.Drawing.Size(100, 21)
        Me.TxtErrorCount.TabIndex = 4
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(20, 63)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(65, 12)
        Me.Label47.TabIndex = 3
        Me.Label47.Text = "错误次数："
        '
        'BtnReadErrorTime
        '
        Me.BtnReadErrorTime.Location = New System.Drawing.Point(207, 22)
        Me.BtnReadErrorTime.Name = "BtnReadErrorTime"
        Me.BtnReadErrorTime.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadErrorTime.TabIndex = 2
        Me.BtnReadErrorTime.Text = "读取"
        Me.BtnReadErrorTime.UseVisualStyleBackColor = True
        '
        'CmbGroupNum
        '
        Me.CmbGroupNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGroupNum.FormattingEnabled = True
        Me.CmbGroupNum.Location = New System.Drawing.Point(79, 23)
        Me.CmbGroupNum.Name = "CmbGroupNum"
        Me.CmbGroupNum.Size = New System.Drawing.Size(121, 20)
        Me.CmbGroupNum.TabIndex = 1
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(20, 26)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(65, 12)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "读取组号："
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GroupBox13)
        Me.TabPage7.Controls.Add(Me.GroupBox12)
        Me.TabPage7.Controls.Add(Me.GroupBox11)
        Me.TabPage7.Controls.Add(Me.GroupBox10)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(824, 419)
        Me.TabPage7.TabIndex = 2
        Me.TabPage7.Text = "参数设置"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Panel2)
        Me.GroupBox13.Controls.Add(Me.Button12)
        Me.GroupBox13.Controls.Add(Me.TxtDNPWD)
        Me.GroupBox13.Controls.Add(Me.Label78)
        Me.GroupBox13.Location = New System.Drawing.Point(358, 149)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(458, 228)
        Me.GroupBox13.TabIndex = 10
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "电能读取和设置"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TxtSetDND5)
        Me.Panel2.Controls.Add(Me.Label81)
        Me.Panel2.Controls.Add(Me.Label82)
        Me.Panel2.Controls.Add(Me.TxtSetDND4)
        Me.Panel2.Controls.Add(Me.Label79)
        Me.Panel2.Controls.Add(Me.Label80)
        Me.Panel2.Controls.Add(Me.BtnClearDND)
        Me.Panel2.Controls.Add(Me.BtnReadDND)
        Me.Panel2.Controls.Add(Me.TxtSetDND3)
        Me.Panel2.Controls.Add(Me.TxtSetDND2)
        Me.Panel2.Controls.Add(Me.TxtSetDND1)
        Me.Panel2.Controls.Add(Me.TxtSetDND0)
        Me.Panel2.Controls.Add(Me.Label56)
        Me.Panel2.Controls.Add(Me.Label57)
        Me.Panel2.Controls.Add(Me.Label58)
        Me.Panel2.Controls.Add(Me.Label59)
        Me.Panel2.Controls.Add(Me.Label60)
        Me.Panel2.Controls.Add(Me.Label75)
        Me.Panel2.Controls.Add(Me.Label76)
        Me.Panel2.Controls.Add(Me.Label77)
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(6, 49)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(446, 159)
        Me.Panel2.TabIndex = 7
        '
        'TxtSetDND5
        '
        Me.TxtSetDND5.Location = New System.Drawing.Point(305, 37)
        Me.TxtSetDND5.Name = "TxtSetDND5"
        Me.TxtSetDND5.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND5.TabIndex = 65
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(394, 41)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(35, 12)
        Me.Label81.TabIndex = 66
        Me.Label81.Text = "kvarh"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(236, 41)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(77, 12)
        Me.Label82.TabIndex = 64
        Me.Label82.Text = "总无功电能："
        '
        'TxtSetDND4
        '
        Me.TxtSetDND4.Location = New System.Drawing.Point(305, 7)
        Me.TxtSetDND4.Name = "TxtSetDND4"
        Me.TxtSetDND4.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND4.TabIndex = 62
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(394, 11)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(23, 12)
        Me.Label79.TabIndex = 63
        Me.Label79.Text = "kWh"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(236, 11)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(77, 12)
        Me.Label80.TabIndex = 61
        Me.Label80.Text = "总有功电能："
        '
        'BtnClearDND
        '
        Me.BtnClearDND.Location = New System.Drawing.Point(216, 114)
        Me.BtnClearDND.Name = "BtnClearDND"
        Me.BtnClearDND.Size = New System.Drawing.Size(159, 29)
        Me.BtnClearDND.TabIndex = 60
        Me.BtnClearDND.Text = "清除正向有功电能"
        Me.BtnClearDND.UseVisualStyleBackColor = True
        '
        'BtnReadDND
        '
        Me.BtnReadDND.Location = New System.Drawing.Point(55, 114)
        Me.BtnReadDND.Name = "BtnReadDND"
        Me.BtnReadDND.Size = New System.Drawing.Size(110, 29)
        Me.BtnReadDND.TabIndex = 59
        Me.BtnReadDND.Text = "读取"
        Me.BtnReadDND.UseVisualStyleBackColor = True
        '
        'TxtSetDND3
        '
        Me.TxtSetDND3.Location = New System.Drawing.Point(90, 87)
        Me.TxtSetDND3.Name = "TxtSetDND3"
        Me.TxtSetDND3.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND3.TabIndex = 56
        '
        'TxtSetDND2
        '
        Me.TxtSetDND2.Location = New System.Drawing.Point(90, 60)
        Me.TxtSetDND2.Name = "TxtSetDND2"
        Me.TxtSetDND2.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND2.TabIndex = 53
        '
        'TxtSetDND1
        '
        Me.TxtSetDND1.Location = New System.Drawing.Point(90, 33)
        Me.TxtSetDND1.Name = "TxtSetDND1"
        Me.TxtSetDND1.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND1.TabIndex = 50
        '
        'TxtSetDND0
        '
        Me.TxtSetDND0.Location = New System.Drawing.Point(90, 6)
        Me.TxtSetDND0.Name = "TxtSetDND0"
        Me.TxtSetDND0.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND0.TabIndex = 47
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(179, 91)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(35, 12)
        Me.Label56.TabIndex = 57
        Me.Label56.Text = "kvarh"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(3, 91)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(89, 12)
        Me.Label57.TabIndex = 55
        Me.Label57.Text = "反向无功电能："
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(179, 64)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(35, 12)
        Me.Label58.TabIndex = 54
        Me.Label58.Text = "kvarh"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(3, 64)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(89, 12)
        Me.Label59.TabIndex = 52
        Me.Label59.Text = "正向无功电能："
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(179, 37)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(23, 12)
        Me.Label60.TabIndex = 51
        Me.Label60.Text = "kWh"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(3, 37)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(89, 12)
        Me.Label75.TabIndex = 49
        Me.Label75.Text = "反向有功电能："
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(179, 10)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(23, 12)
        Me.Label76.TabIndex = 48
        Me.Label76.Text = "kWh"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(3, 10)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(89, 12)
        Me.Label77.TabIndex = 46
        Me.Label77.Text = "正向有功电能："
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(376, 20)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 23)
        Me.Button12.TabIndex = 6
        Me.Button12.Text = "设置"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'TxtDNPWD
        '
        Me.TxtDNPWD.Location = New System.Drawing.Point(177, 21)
        Me.TxtDNPWD.Name = "TxtDNPWD"
        Me.TxtDNPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtDNPWD.Size = New System.Drawing.Size(193, 21)
        Me.TxtDNPWD.TabIndex = 5
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(10, 25)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(161, 12)
        Me.Label78.TabIndex = 4
        Me.Label78.Text = "请输入设置电能时所需密码："
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.TxtAddr645DDSD)
        Me.GroupBox12.Controls.Add(Me.BtnSet645Addr)
        Me.GroupBox12.Controls.Add(Me.BtnRead645Addr)
        Me.GroupBox12.Controls.Add(Me.Label55)
        Me.GroupBox12.Location = New System.Drawing.Point(358, 94)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(448, 49)
        Me.GroupBox12.TabIndex = 9
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "645地址"
        '
        'TxtAddr645DDSD
        '
        Me.TxtAddr645DDSD.Location = New System.Drawing.Point(72, 13)
        Me.TxtAddr645DDSD.Name = "TxtAddr645DDSD"
        Me.TxtAddr645DDSD.Size = New System.Drawing.Size(204, 21)
        Me.TxtAddr645DDSD.TabIndex = 24
        '
        'BtnSet645Addr
        '
        Me.BtnSet645Addr.Location = New System.Drawing.Point(357, 13)
        Me.BtnSet645Addr.Name = "BtnSet645Addr"
        Me.BtnSet645Addr.Size = New System.Drawing.Size(54, 23)
        Me.BtnSet645Addr.TabIndex = 23
        Me.BtnSet645Addr.Text = "设置"
        Me.BtnSet645Addr.UseVisualStyleBackColor = True
        '
        'BtnRead645Addr
        '
        Me.BtnRead645Addr.Location = New System.Drawing.Point(293, 13)
        Me.BtnRead645Addr.Name = "BtnRead645Addr"
        Me.BtnRead645Addr.Size = New System.Drawing.Size(54, 23)
        Me.BtnRead645Addr.TabIndex = 22
        Me.BtnRead645Addr.Text = "读取"
        Me.BtnRead645Addr.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(7, 18)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(59, 12)
        Me.Label55.TabIndex = 4
        Me.Label55.Text = "645地址："
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label41)
        Me.GroupBox11.Controls.Add(Me.BtnSetTimeD)
        Me.GroupBox11.Controls.Add(Me.BtnReadTimeD)
        Me.GroupBox11.Controls.Add(Me.RadioButton5)
        Me.GroupBox11.Controls.Add(Me.RadioButton6)
        Me.GroupBox11.Controls.Add(Me.TxtSecondDDSD)
        Me.GroupBox11.Controls.Add(Me.Label42)
        Me.GroupBox11.Controls.Add(Me.TxtMinuteDDSD)
        Me.GroupBox11.Controls.Add(Me.Label43)
        Me.GroupBox11.Controls.Add(Me.TxtHourDDSD)
        Me.GroupBox11.Controls.Add(Me.Label44)
        Me.GroupBox11.Controls.Add(Me.TxtDayDDSD)
        Me.GroupBox11.Controls.Add(Me.Label45)
        Me.GroupBox11.Controls.Add(Me.TxtMonthDDSD)
        Me.GroupBox11.Controls.Add(Me.Label53)
        Me.GroupBox11.Controls.Add(Me.TxtYearddsd)
        Me.GroupBox11.Controls.Add(Me.Label54)
        Me.GroupBox11.Location = New System.Drawing.Point(358, 13)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(452, 75)
        Me.GroupBox11.TabIndex = 5
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "时钟参数"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(13, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(17, 12)
        Me.Label41.TabIndex = 30
        Me.Label41.Text = "20"
        '
        'BtnSetTimeD
        '
        Me.BtnSetTimeD.Location = New System.Drawing.Point(321, 43)
        Me.BtnSetTimeD.Name = "BtnSetTimeD"
        Me.BtnSetTimeD.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetTimeD.TabIndex = 29
        Me.BtnSetTimeD.Text = "设置"
        Me.BtnSetTimeD.UseVisualStyleBackColor = True
        '
        'BtnReadTimeD
        '
        Me.BtnReadTimeD.Location = New System.Drawing.Point(244, 43)
        Me.BtnReadTimeD.Name = "BtnReadTimeD"
        Me.BtnReadTimeD.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadTimeD.TabIndex = 28
        Me.BtnReadTimeD.Text = "读取"
        Me.BtnReadTimeD.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(128, 50)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(83, 16)
        Me.RadioButton5.TabIndex = 27
        Me.RadioButton5.Text = "自定义时间"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Location = New System.Drawing.Point(34, 50)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton6.TabIndex = 26
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "系统时间"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'TxtSecondDDSD
        '
        Me.TxtSecondDDSD.Location = New System.Drawing.Point(387, 16)
        Me.TxtSecondDDSD.Name = "TxtSecondDDSD"
        Me.TxtSecondDDSD.Size = New System.Drawing.Size(47, 21)
        Me.TxtSecondDDSD.TabIndex = 24
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(431, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(17, 12)
        Me.Label42.TabIndex = 25
        Me.Label42.Text = "秒"
        '
        'TxtMinuteDDSD
        '
        Me.TxtMinuteDDSD.Location = New System.Drawing.Point(314, 16)
        Me.TxtMinuteDDSD.Name = "TxtMinuteDDSD"
        Me.TxtMinuteDDSD.Size = New System.Drawing.Size(47, 21)
        Me.TxtMinuteDDSD.TabIndex = 22
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(364, 19)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(17, 12)
        Me.Label43.TabIndex = 23
        Me.Label43.Text = "分"
        '
        'TxtHourDDSD
        '
        Me.TxtHourDDSD.Location = New System.Drawing.Point(244, 16)
        Me.TxtHourDDSD.Name = "TxtHourDDSD"
        Me.TxtHourDDSD.Size = New System.Drawing.Size(47, 21)
        Me.TxtHourDDSD.TabIndex = 20
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(291, 20)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(17, 12)
        Me.Label44.TabIndex = 21
        Me.Label44.Text = "时"
        '
        'TxtDayDDSD
        '
        Me.TxtDayDDSD.Location = New System.Drawing.Point(161, 16)
        Me.TxtDayDDSD.Name = "TxtDayDDSD"
        Me.TxtDayDDSD.Size = New System.Drawing.Size(47, 21)
        Me.TxtDayDDSD.TabIndex = 16
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(211, 20)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(17, 12)
        Me.Label45.TabIndex = 17
        Me.Label45.Text = "日"
        '
        'TxtMonthDDSD
        '
        Me.TxtMonthDDSD.Location = New System.Drawing.Point(88, 16)
        Me.TxtMonthDDSD.Name = "TxtMonthDDSD"
        Me.TxtMonthDDSD.Size = New System.Drawing.Size(47, 21)
        Me.TxtMonthDDSD.TabIndex = 14
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(138, 20)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(17, 12)
        Me.Label53.TabIndex = 15
        Me.Label53.Text = "月"
        '
        'TxtYearddsd
        '
        Me.TxtYearddsd.Location = New System.Drawing.Point(34, 16)
        Me.TxtYearddsd.Name = "TxtYearddsd"
        Me.TxtYearddsd.Size = New System.Drawing.Size(28, 21)
        Me.TxtYearddsd.TabIndex = 12
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(59, 20)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(17, 12)
        Me.Label54.TabIndex = 13
        Me.Label54.Text = "年"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Panel4)
        Me.GroupBox10.Controls.Add(Me.Panel3)
        Me.GroupBox10.Controls.Add(Me.PUID)
        Me.GroupBox10.Controls.Add(Me.BtnSetParaD)
        Me.GroupBox10.Controls.Add(Me.BtnReadParaD)
        Me.GroupBox10.Controls.Add(Me.TxtsetAddrD)
        Me.GroupBox10.Controls.Add(Me.Label85)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(349, 374)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "基本参数设置"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.BtnSetBTL)
        Me.Panel4.Controls.Add(Me.CmbSetVerfyHW)
        Me.Panel4.Controls.Add(Me.LblHWJY)
        Me.Panel4.Controls.Add(Me.CmbSetBTLHW)
        Me.Panel4.Controls.Add(Me.LblHWBTL)
        Me.Panel4.Controls.Add(Me.CmbSetVerfyD)
        Me.Panel4.Controls.Add(Me.Label83)
        Me.Panel4.Controls.Add(Me.CmbSetBtld)
        Me.Panel4.Controls.Add(Me.Label84)
        Me.Panel4.Location = New System.Drawing.Point(9, 37)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(334, 103)
        Me.Panel4.TabIndex = 41
        '
        'BtnSetBTL
        '
        Me.BtnSetBTL.Location = New System.Drawing.Point(270, 35)
        Me.BtnSetBTL.Name = "BtnSetBTL"
        Me.BtnSetBTL.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetBTL.TabIndex = 53
        Me.BtnSetBTL.Text = "设置"
        Me.BtnSetBTL.UseVisualStyleBackColor = True
        '
        'CmbSetVerfyHW
        '
        Me.CmbSetVerfyHW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfyHW.FormattingEnabled = True
        Me.CmbSetVerfyHW.Location = New System.Drawing.Point(148, 80)
        Me.CmbSetVerfyHW.Name = "CmbSetVerfyHW"
        Me.CmbSetVerfyHW.Size = New System.Drawing.Size(116, 20)
        Me.CmbSetVerfyHW.TabIndex = 52
        '
        'LblHWJY
        '
        Me.LblHWJY.AutoSize = True
        Me.LblHWJY.Location = New System.Drawing.Point(49, 87)
        Me.LblHWJY.Name = "LblHWJY"
        Me.LblHWJY.Size = New System.Drawing.Size(89, 12)
        Me.LblHWJY.TabIndex = 51
        Me.LblHWJY.Text = "红外通讯校验："
        '
        'CmbSetBTLHW
        '
        Me.CmbSetBTLHW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTLHW.FormattingEnabled = True
        Me.CmbSetBTLHW.Location = New System.Drawing.Point(148, 54)
        Me.CmbSetBTLHW.Name = "CmbSetBTLHW"
        Me.CmbSetBTLHW.Size = New System.Drawing.Size(116, 20)
        Me.CmbSetBTLHW.TabIndex = 50
        '
        'LblHWBTL
        '
        Me.LblHWBTL.AutoSize = True
        Me.LblHWBTL.Location = New System.Drawing.Point(37, 61)
        Me.LblHWBTL.Name = "LblHWBTL"
        Me.LblHWBTL.Size = New System.Drawing.Size(101, 12)
        Me.LblHWBTL.TabIndex = 49
        Me.LblHWBTL.Text = "红外通讯波特率："
        '
        'CmbSetVerfyD
        '
        Me.CmbSetVerfyD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfyD.FormattingEnabled = True
        Me.CmbSetVerfyD.Location = New System.Drawing.Point(148, 28)
        Me.CmbSetVerfyD.Name = "CmbSetVerfyD"
        Me.CmbSetVerfyD.Size = New System.Drawing.Size(116, 20)
        Me.CmbSetVerfyD.TabIndex = 48
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(73, 35)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(65, 12)
        Me.Label83.TabIndex = 47
        Me.Label83.Text = "通讯校验："
        '
        'CmbSetBtld
        '
        Me.CmbSetBtld.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBtld.FormattingEnabled = True
        Me.CmbSetBtld.Location = New System.Drawing.Point(148, 2)
        Me.CmbSetBtld.Name = "CmbSetBtld"
        Me.CmbSetBtld.Size = New System.Drawing.Size(116, 20)
        Me.CmbSetBtld.TabIndex = 46
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(61, 9)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(77, 12)
        Me.Label84.TabIndex = 45
        Me.Label84.Text = "通讯波特率："
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BtnSetPara114)
        Me.Panel3.Controls.Add(Me.TxtXXTimeD)
        Me.Panel3.Controls.Add(Me.TxtSaveTimeD)
        Me.Panel3.Controls.Add(Me.Label91)
        Me.Panel3.Controls.Add(Me.Label90)
        Me.Panel3.Location = New System.Drawing.Point(9, 270)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(334, 59)
        Me.Panel3.TabIndex = 40
        '
        'BtnSetPara114
        '
        Me.BtnSetPara114.Location = New System.Drawing.Point(249, 16)
        Me.BtnSetPara114.Name = "BtnSetPara114"
        Me.BtnSetPara114.Size = New System.Drawing.Size(56, 23)
        Me.BtnSetPara114.TabIndex = 49
        Me.BtnSetPara114.Text = "设置"
        Me.BtnSetPara114.UseVisualStyleBackColor = True
        '
        'TxtXXTimeD
        '
        Me.TxtXXTimeD.Location = New System.Drawing.Point(150, 35)
        Me.TxtXXTimeD.Name = "TxtXXTimeD"
        Me.TxtXXTimeD.Size = New System.Drawing.Size(86, 21)
        Me.TxtXXTimeD.TabIndex = 48
        '
        'TxtSaveTimeD
        '
        Me.TxtSaveTimeD.Location = New System.Drawing.Point(150, 3)
        Me.TxtSaveTimeD.Name = "TxtSaveTimeD"
        Me.TxtSaveTimeD.Size = New System.Drawing.Size(86, 21)
        Me.TxtSaveTimeD.TabIndex = 46
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(3, 39)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(119, 12)
        Me.Label91.TabIndex = 47
        Me.Label91.Text = "循显时间(0～10秒)："
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(7, 7)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(137, 12)
        Me.Label90.TabIndex = 45
        Me.Label90.Text = "存储时间(1～600分钟)："
        '
        'PUID
        '
        Me.PUID.Controls.Add(Me.TxtSetIbbD)
        Me.PUID.Controls.Add(Me.Label89)
        Me.PUID.Controls.Add(Me.TxtSetUbbD)
        Me.PUID.Controls.Add(Me.Label88)
        Me.PUID.Controls.Add(Me.TxtSetI0D)
        Me.PUID.Controls.Add(Me.Label87)
        Me.PUID.Controls.Add(Me.TxtSetU0D)
        Me.PUID.Controls.Add(Me.Label86)
        Me.PUID.Location = New System.Drawing.Point(9, 146)
        Me.PUID.Name = "PUID"
        Me.PUID.Size = New System.Drawing.Size(334, 118)
        Me.PUID.TabIndex = 39
        '
        'TxtSetIbbD
        '
        Me.TxtSetIbbD.Location = New System.Drawing.Point(147, 88)
        Me.TxtSetIbbD.Name = "TxtSetIbbD"
        Me.TxtSetIbbD.Size = New System.Drawing.Size(101, 21)
        Me.TxtSetIbbD.TabIndex = 44
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(19, 92)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(119, 12)
        Me.Label89.TabIndex = 43
        Me.Label89.Text = "电流变比(1～1000)："
        '
        'TxtSetUbbD
        '
        Me.TxtSetUbbD.Location = New System.Drawing.Point(147, 60)
        Me.TxtSetUbbD.Name = "TxtSetUbbD"
        Me.TxtSetUbbD.Size = New System.Drawing.Size(101, 21)
        Me.TxtSetUbbD.TabIndex = 42
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(73, 64)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(65, 12)
        Me.Label88.TabIndex = 41
        Me.Label88.Text = "电压变比："
        '
        'TxtSetI0D
        '
        Me.TxtSetI0D.Location = New System.Drawing.Point(147, 30)
        Me.TxtSetI0D.Name = "TxtSetI0D"
        Me.TxtSetI0D.Size = New System.Drawing.Size(101, 21)
        Me.TxtSetI0D.TabIndex = 40
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(55, 34)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(83, 12)
        Me.Label87.TabIndex = 39
        Me.Label87.Text = "电流量程(A)："
        '
        'TxtSetU0D
        '
        Me.TxtSetU0D.Location = New System.Drawing.Point(147, 3)
        Me.TxtSetU0D.Name = "TxtSetU0D"
        Me.TxtSetU0D.Size = New System.Drawing.Size(101, 21)
        Me.TxtSetU0D.TabIndex = 38
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(55, 7)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(83, 12)
        Me.Label86.TabIndex = 37
        Me.Label86.Text = "电压量程(V)："
        '
        'BtnSetParaD
        '
        Me.BtnSetParaD.Location = New System.Drawing.Point(180, 335)
        Me.BtnSetParaD.Name = "BtnSetParaD"
        Me.BtnSetParaD.Size = New System.Drawing.Size(129, 23)
        Me.BtnSetParaD.TabIndex = 38
        Me.BtnSetParaD.Text = "设置所有参数"
        Me.BtnSetParaD.UseVisualStyleBackColor = True
        '
        'BtnReadParaD
        '
        Me.BtnReadParaD.Location = New System.Drawing.Point(33, 335)
        Me.BtnReadParaD.Name = "BtnReadParaD"
        Me.BtnReadParaD.Size = New System.Drawing.Size(131, 23)
        Me.BtnReadParaD.TabIndex = 37
        Me.BtnReadParaD.Text = "读取所有参数"
        Me.BtnReadParaD.UseVisualStyleBackColor = True
        '
        'TxtsetAddrD
        '
        Me.TxtsetAddrD.Location = New System.Drawing.Point(157, 13)
        Me.TxtsetAddrD.Name = "TxtsetAddrD"
        Me.TxtsetAddrD.Size = New System.Drawing.Size(73, 21)
        Me.TxtsetAddrD.TabIndex = 7
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(34, 19)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(113, 12)
        Me.Label85.TabIndex = 6
        Me.Label85.Text = "设备地址(1～247)："
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.GroupBox22)
        Me.TabPage8.Controls.Add(Me.GroupBox21)
        Me.TabPage8.Controls.Add(Me.GroupBox20)
        Me.TabPage8.Controls.Add(Me.GroupBox19)
        Me.TabPage8.Controls.Add(Me.GroupBox14)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(824, 419)
        Me.TabPage8.TabIndex = 3
        Me.TabPage8.Text = "参数设置"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Panel6)
        Me.GroupBox22.Controls.Add(Me.Button17)
        Me.GroupBox22.Controls.Add(Me.TxtDNPwd115)
        Me.GroupBox22.Controls.Add(Me.Label128)
        Me.GroupBox22.Location = New System.Drawing.Point(451, 78)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(370, 339)
        Me.GroupBox22.TabIndex = 13
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "电能读取和设置"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.BtnCC)
        Me.Panel6.Controls.Add(Me.BtnAddMoney)
        Me.Panel6.Controls.Add(Me.TxtSetDN1156)
        Me.Panel6.Controls.Add(Me.Label129)
        Me.Panel6.Controls.Add(Me.LblDN1156)
        Me.Panel6.Controls.Add(Me.TxtSetDN1155)
        Me.Panel6.Controls.Add(Me.Label116)
        Me.Panel6.Controls.Add(Me.LblDN1155)
        Me.Panel6.Controls.Add(Me.TxtSetDN1154)
        Me.Panel6.Controls.Add(Me.Label118)
        Me.Panel6.Controls.Add(Me.LblDN1154)
        Me.Panel6.Controls.Add(Me.BtnClearDN115)
        Me.Panel6.Controls.Add(Me.BtnReadDN115)
        Me.Panel6.Controls.Add(Me.TxtSetDN1153)
        Me.Panel6.Controls.Add(Me.TxtSetDN1152)
        Me.Panel6.Controls.Add(Me.TxtSetDN1151)
        Me.Panel6.Controls.Add(Me.TxtSetDN1150)
        Me.Panel6.Controls.Add(Me.Label120)
        Me.Panel6.Controls.Add(Me.LblDN1153)
        Me.Panel6.Controls.Add(Me.Label122)
        Me.Panel6.Controls.Add(Me.LblDN1152)
        Me.Panel6.Controls.Add(Me.Label124)
        Me.Panel6.Controls.Add(Me.LblDN1151)
        Me.Panel6.Controls.Add(Me.Label126)
        Me.Panel6.Controls.Add(Me.LblDN1150)
        Me.Panel6.Enabled = False
        Me.Panel6.Location = New System.Drawing.Point(24, 48)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(314, 274)
        Me.Panel6.TabIndex = 7
        '
        'BtnCC
        '
        Me.BtnCC.Location = New System.Drawing.Point(18, 237)
        Me.BtnCC.Name = "BtnCC"
        Me.BtnCC.Size = New System.Drawing.Size(211, 30)
        Me.BtnCC.TabIndex = 71
        Me.BtnCC.Text = "恢复出厂预付费"
        Me.BtnCC.UseVisualStyleBackColor = True
        '
        'BtnAddMoney
        '
        Me.BtnAddMoney.Location = New System.Drawing.Point(223, 171)
        Me.BtnAddMoney.Name = "BtnAddMoney"
        Me.BtnAddMoney.Size = New System.Drawing.Size(66, 23)
        Me.BtnAddMoney.TabIndex = 70
        Me.BtnAddMoney.Text = "充值"
        Me.BtnAddMoney.UseVisualStyleBackColor = True
        '
        'TxtSetDN1156
        '
        Me.TxtSetDN1156.Location = New System.Drawing.Point(102, 172)
        Me.TxtSetDN1156.Name = "TxtSetDN1156"
        Me.TxtSetDN1156.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN1156.TabIndex = 68
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(194, 176)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(23, 12)
        Me.Label129.TabIndex = 69
        Me.Label129.Text = "kWh"
        '
        'LblDN1156
        '
        Me.LblDN1156.AutoSize = True
        Me.LblDN1156.Location = New System.Drawing.Point(4, 176)
        Me.LblDN1156.Name = "LblDN1156"
        Me.LblDN1156.Size = New System.Drawing.Size(101, 12)
        Me.LblDN1156.TabIndex = 67
        Me.LblDN1156.Text = "预付费剩余电量："
        '
        'TxtSetDN1155
        '
        Me.TxtSetDN1155.Location = New System.Drawing.Point(102, 144)
        Me.TxtSetDN1155.Name = "TxtSetDN1155"
        Me.TxtSetDN1155.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN1155.TabIndex = 65
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(194, 148)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(35, 12)
        Me.Label116.TabIndex = 66
        Me.Label116.Text = "kvarh"
        '
        'LblDN1155
        '
        Me.LblDN1155.AutoSize = True
        Me.LblDN1155.Location = New System.Drawing.Point(28, 148)
        Me.LblDN1155.Name = "LblDN1155"
        Me.LblDN1155.Size = New System.Drawing.Size(77, 12)
        Me.LblDN1155.TabIndex = 64
        Me.LblDN1155.Text = "总无功电能："
        '
        'TxtSetDN1154
        '
        Me.TxtSetDN1154.Location = New System.Drawing.Point(102, 114)
        Me.TxtSetDN1154.Name = "TxtSetDN1154"
        Me.TxtSetDN1154.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN1154.TabIndex = 62
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(194, 118)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(23, 12)
        Me.Label118.TabIndex = 63
        Me.Label118.Text = "kWh"
        '
        'LblDN1154
        '
        Me.LblDN1154.AutoSize = True
        Me.LblDN1154.Location = New System.Drawing.Point(28, 118)
        Me.LblDN1154.Name = "LblDN1154"
        Me.LblDN1154.Size = New System.Drawing.Size(77, 12)
        Me.LblDN1154.TabIndex = 61
        Me.LblDN1154.Text = "总有功电能："
        '
        'BtnClearDN115
        '
        Me.BtnClearDN115.Location = New System.Drawing.Point(93, 201)
        Me.BtnClearDN115.Name = "BtnClearDN115"
        Me.BtnClearDN115.Size = New System.Drawing.Size(211, 30)
        Me.BtnClearDN115.TabIndex = 60
        Me.BtnClearDN115.Text = "清除全部电能(不包括预付费电能)"
        Me.BtnClearDN115.UseVisualStyleBackColor = True
        '
        'BtnReadDN115
        '
        Me.BtnReadDN115.Location = New System.Drawing.Point(18, 201)
        Me.BtnReadDN115.Name = "BtnReadDN115"
        Me.BtnReadDN115.Size = New System.Drawing.Size(66, 30)
        Me.BtnReadDN115.TabIndex = 59
        Me.BtnReadDN115.Text = "读取"
        Me.BtnReadDN115.UseVisualStyleBackColor = True
        '
        'TxtSetDN1153
        '
        Me.TxtSetDN1153.Location = New System.Drawing.Point(102, 87)
        Me.TxtSetDN1153.Name = "TxtSetDN1153"
        Me.TxtSetDN1153.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN1153.TabIndex = 56
        '
        'TxtSetDN1152
        '
        Me.TxtSetDN1152.Location = New System.Drawing.Point(102, 60)
        Me.TxtSetDN1152.Name = "TxtSetDN1152"
        Me.TxtSetDN1152.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN1152.TabIndex = 53

    End Sub

End Class
