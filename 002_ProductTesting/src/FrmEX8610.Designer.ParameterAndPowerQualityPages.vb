Partial Class FrmEX8610
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()

        'TabPage9电能质量
        '
        Me.TabPage9.Controls.Add(Me.GroupBox7)
        Me.TabPage9.Location = New System.Drawing.Point(4, 21)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(825, 428)
        Me.TabPage9.TabIndex = 1
        Me.TabPage9.Text = "电能质量"
        Me.TabPage9.UseVisualStyleBackColor = True

        Me.GroupBox7.Controls.Add(Me.Label198)
        Me.GroupBox7.Controls.Add(Me.Label199)
        Me.GroupBox7.Controls.Add(Me.Label196)
        Me.GroupBox7.Controls.Add(Me.Label197)
        Me.GroupBox7.Controls.Add(Me.Label85)
        Me.GroupBox7.Controls.Add(Me.Label83)
        Me.GroupBox7.Controls.Add(Me.BtnReadElecQ)
        Me.GroupBox7.Controls.Add(Me.LVXBI3)
        Me.GroupBox7.Controls.Add(Me.LVXBU3)
        Me.GroupBox7.Controls.Add(Me.LVXBI2)
        Me.GroupBox7.Controls.Add(Me.LVXBU2)
        Me.GroupBox7.Controls.Add(Me.LVXBI1)
        Me.GroupBox7.Controls.Add(Me.GroupBox10)
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Controls.Add(Me.LVXBU1)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(821, 417)
        Me.GroupBox7.TabIndex = 14
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "电压谐波含有量"
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Location = New System.Drawing.Point(687, 63)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(77, 12)
        Me.Label198.TabIndex = 28
        Me.Label198.Text = "I3谐波含有率"
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.Location = New System.Drawing.Point(551, 63)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(107, 12)
        Me.Label199.TabIndex = 27
        Me.Label199.Text = "V3或V31谐波含有率"
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.Location = New System.Drawing.Point(414, 63)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(77, 12)
        Me.Label196.TabIndex = 26
        Me.Label196.Text = "I2谐波含有率"
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Location = New System.Drawing.Point(278, 63)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(107, 12)
        Me.Label197.TabIndex = 25
        Me.Label197.Text = "V2或V23谐波含有率"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(143, 63)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(77, 12)
        Me.Label85.TabIndex = 24
        Me.Label85.Text = "I1谐波含有率"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(7, 63)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(107, 12)
        Me.Label83.TabIndex = 23
        Me.Label83.Text = "V1或V12谐波含有率"
        '
        'BtnReadElecQ
        '
        Me.BtnReadElecQ.Location = New System.Drawing.Point(12, 21)
        Me.BtnReadElecQ.Name = "BtnReadElecQ"
        Me.BtnReadElecQ.Size = New System.Drawing.Size(106, 30)
        Me.BtnReadElecQ.TabIndex = 18
        Me.BtnReadElecQ.Text = "读取电能质量"
        Me.BtnReadElecQ.UseVisualStyleBackColor = True
        '
        'LVXBI3
        '
        Me.LVXBI3.BackColor = System.Drawing.Color.White
        Me.LVXBI3.FullRowSelect = True
        Me.LVXBI3.GridLines = True
        Me.LVXBI3.Location = New System.Drawing.Point(686, 79)
        Me.LVXBI3.Name = "LVXBI3"
        Me.LVXBI3.Size = New System.Drawing.Size(131, 331)
        Me.LVXBI3.TabIndex = 22
        Me.LVXBI3.UseCompatibleStateImageBehavior = False
        Me.LVXBI3.View = System.Windows.Forms.View.Details
        '
        'LVXBU3
        '
        Me.LVXBU3.BackColor = System.Drawing.Color.White
        Me.LVXBU3.FullRowSelect = True
        Me.LVXBU3.GridLines = True
        Me.LVXBU3.Location = New System.Drawing.Point(550, 79)
        Me.LVXBU3.Name = "LVXBU3"
        Me.LVXBU3.Size = New System.Drawing.Size(131, 331)
        Me.LVXBU3.TabIndex = 21
        Me.LVXBU3.UseCompatibleStateImageBehavior = False
        Me.LVXBU3.View = System.Windows.Forms.View.Details
        '
        'LVXBI2
        '
        Me.LVXBI2.BackColor = System.Drawing.Color.White
        Me.LVXBI2.FullRowSelect = True
        Me.LVXBI2.GridLines = True
        Me.LVXBI2.Location = New System.Drawing.Point(415, 79)
        Me.LVXBI2.Name = "LVXBI2"
        Me.LVXBI2.Size = New System.Drawing.Size(131, 331)
        Me.LVXBI2.TabIndex = 20
        Me.LVXBI2.UseCompatibleStateImageBehavior = False
        Me.LVXBI2.View = System.Windows.Forms.View.Details
        '
        'LVXBU2
        '
        Me.LVXBU2.BackColor = System.Drawing.Color.White
        Me.LVXBU2.FullRowSelect = True
        Me.LVXBU2.GridLines = True
        Me.LVXBU2.Location = New System.Drawing.Point(279, 79)
        Me.LVXBU2.Name = "LVXBU2"
        Me.LVXBU2.Size = New System.Drawing.Size(131, 331)
        Me.LVXBU2.TabIndex = 19
        Me.LVXBU2.UseCompatibleStateImageBehavior = False
        Me.LVXBU2.View = System.Windows.Forms.View.Details
        '
        'LVXBI1
        '
        Me.LVXBI1.BackColor = System.Drawing.Color.White
        Me.LVXBI1.FullRowSelect = True
        Me.LVXBI1.GridLines = True
        Me.LVXBI1.Location = New System.Drawing.Point(141, 79)
        Me.LVXBI1.Name = "LVXBI1"
        Me.LVXBI1.Size = New System.Drawing.Size(131, 331)
        Me.LVXBI1.TabIndex = 17
        Me.LVXBI1.UseCompatibleStateImageBehavior = False
        Me.LVXBI1.View = System.Windows.Forms.View.Details
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Lblxb5)
        Me.GroupBox10.Controls.Add(Me.Label70)
        Me.GroupBox10.Controls.Add(Me.Lblxb4)
        Me.GroupBox10.Controls.Add(Me.Label77)
        Me.GroupBox10.Controls.Add(Me.Lblxb3)
        Me.GroupBox10.Controls.Add(Me.Label80)
        Me.GroupBox10.Location = New System.Drawing.Point(483, 15)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(324, 38)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "电流总谐波含有率"
        '
        'Lblxb5
        '
        Me.Lblxb5.AutoSize = True
        Me.Lblxb5.Location = New System.Drawing.Point(243, 17)
        Me.Lblxb5.Name = "Lblxb5"
        Me.Lblxb5.Size = New System.Drawing.Size(41, 12)
        Me.Lblxb5.TabIndex = 5
        Me.Lblxb5.Text = "******"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(214, 17)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(23, 12)
        Me.Label70.TabIndex = 4
        Me.Label70.Text = "I3:"
        '
        'Lblxb4
        '
        Me.Lblxb4.AutoSize = True
        Me.Lblxb4.Location = New System.Drawing.Point(133, 17)
        Me.Lblxb4.Name = "Lblxb4"
        Me.Lblxb4.Size = New System.Drawing.Size(41, 12)
        Me.Lblxb4.TabIndex = 3
        Me.Lblxb4.Text = "******"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(111, 17)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(23, 12)
        Me.Label77.TabIndex = 2
        Me.Label77.Text = "I2:"
        '
        'Lblxb3
        '
        Me.Lblxb3.AutoSize = True
        Me.Lblxb3.Location = New System.Drawing.Point(28, 17)
        Me.Lblxb3.Name = "Lblxb3"
        Me.Lblxb3.Size = New System.Drawing.Size(41, 12)
        Me.Lblxb3.TabIndex = 1
        Me.Lblxb3.Text = "******"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(6, 17)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(23, 12)
        Me.Label80.TabIndex = 0
        Me.Label80.Text = "I1:"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Lblxb2)
        Me.GroupBox8.Controls.Add(Me.Label68)
        Me.GroupBox8.Controls.Add(Me.Lblxb1)
        Me.GroupBox8.Controls.Add(Me.Label59)
        Me.GroupBox8.Controls.Add(Me.Lblxb0)
        Me.GroupBox8.Controls.Add(Me.Label55)
        Me.GroupBox8.Location = New System.Drawing.Point(152, 15)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(310, 38)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "电压总谐波含有率"
        '
        'Lblxb2
        '
        Me.Lblxb2.AutoSize = True
        Me.Lblxb2.Location = New System.Drawing.Point(223, 17)
        Me.Lblxb2.Name = "Lblxb2"
        Me.Lblxb2.Size = New System.Drawing.Size(41, 12)
        Me.Lblxb2.TabIndex = 5
        Me.Lblxb2.Text = "******"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(201, 17)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(23, 12)
        Me.Label68.TabIndex = 4
        Me.Label68.Text = "V3:"
        '
        'Lblxb1
        '
        Me.Lblxb1.AutoSize = True
        Me.Lblxb1.Location = New System.Drawing.Point(127, 17)
        Me.Lblxb1.Name = "Lblxb1"
        Me.Lblxb1.Size = New System.Drawing.Size(41, 12)
        Me.Lblxb1.TabIndex = 3
        Me.Lblxb1.Text = "******"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(105, 17)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(23, 12)
        Me.Label59.TabIndex = 2
        Me.Label59.Text = "V2:"
        '
        'Lblxb0
        '
        Me.Lblxb0.AutoSize = True
        Me.Lblxb0.Location = New System.Drawing.Point(28, 17)
        Me.Lblxb0.Name = "Lblxb0"
        Me.Lblxb0.Size = New System.Drawing.Size(41, 12)
        Me.Lblxb0.TabIndex = 1
        Me.Lblxb0.Text = "******"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(6, 17)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(23, 12)
        Me.Label55.TabIndex = 0
        Me.Label55.Text = "V1:"
        '
        'LVXBU1
        '
        Me.LVXBU1.BackColor = System.Drawing.Color.White
        Me.LVXBU1.FullRowSelect = True
        Me.LVXBU1.GridLines = True
        Me.LVXBU1.Location = New System.Drawing.Point(3, 79)
        Me.LVXBU1.Name = "LVXBU1"
        Me.LVXBU1.Size = New System.Drawing.Size(131, 331)
        Me.LVXBU1.TabIndex = 13
        Me.LVXBU1.UseCompatibleStateImageBehavior = False
        Me.LVXBU1.View = System.Windows.Forms.View.Details
        '
        'TabPage11统计数据区
        '
        Me.TabPage11.Controls.Add(Me.Button6)
        Me.TabPage11.Controls.Add(Me.Button5)
        Me.TabPage11.Controls.Add(Me.Label64)
        Me.TabPage11.Controls.Add(Me.Label57)
        Me.TabPage11.Controls.Add(Me.LVMin)
        Me.TabPage11.Controls.Add(Me.LVMax)
        Me.TabPage11.Location = New System.Drawing.Point(4, 21)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(825, 428)
        Me.TabPage11.TabIndex = 3
        Me.TabPage11.Text = "统计数据区"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(357, 389)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(152, 27)
        Me.Button6.TabIndex = 20
        Me.Button6.Text = "清除最大最小值"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(198, 389)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(142, 27)
        Me.Button5.TabIndex = 19
        Me.Button5.Text = "读取最大值最小值"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(415, 11)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(47, 12)
        Me.Label64.TabIndex = 18
        Me.Label64.Text = "最小值:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(4, 9)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(47, 12)
        Me.Label57.TabIndex = 17
        Me.Label57.Text = "最大值:"
        '
        'LVMin
        '
        Me.LVMin.BackColor = System.Drawing.Color.White
        Me.LVMin.FullRowSelect = True
        Me.LVMin.GridLines = True
        Me.LVMin.Location = New System.Drawing.Point(409, 26)
        Me.LVMin.Name = "LVMin"
        Me.LVMin.Size = New System.Drawing.Size(400, 357)
        Me.LVMin.TabIndex = 16
        Me.LVMin.UseCompatibleStateImageBehavior = False
        Me.LVMin.View = System.Windows.Forms.View.Details
        '
        'LVMax
        '
        Me.LVMax.BackColor = System.Drawing.Color.White
        Me.LVMax.FullRowSelect = True
        Me.LVMax.GridLines = True
        Me.LVMax.Location = New System.Drawing.Point(3, 27)
        Me.LVMax.Name = "LVMax"
        Me.LVMax.Size = New System.Drawing.Size(400, 356)
        Me.LVMax.TabIndex = 15
        Me.LVMax.UseCompatibleStateImageBehavior = False
        Me.LVMax.View = System.Windows.Forms.View.Details
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TabControl3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(844, 459)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "参数配置"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabControl3

        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Controls.Add(Me.TabPage13)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Location = New System.Drawing.Point(6, 8)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(836, 445)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage5

        Me.TabPage5.Controls.Add(Me.GroupBox21)
        Me.TabPage5.Controls.Add(Me.Gpara)
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(828, 420)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "参数设置"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.CmdWriteModPz)
        Me.GroupBox21.Controls.Add(Me.CmdReadModPz)
        Me.GroupBox21.Controls.Add(Me.GroupBox9)
        Me.GroupBox21.Controls.Add(Me.LblSetAddr)
        Me.GroupBox21.Controls.Add(Me.TxtSetAddr)
        Me.GroupBox21.Controls.Add(Me.GroupBox15)
        Me.GroupBox21.Controls.Add(Me.LblSetBTL)
        Me.GroupBox21.Controls.Add(Me.GroupBox14)
        Me.GroupBox21.Controls.Add(Me.TxtCRCTime)
        Me.GroupBox21.Controls.Add(Me.CmbSetBTL)
        Me.GroupBox21.Controls.Add(Me.Label75)
        Me.GroupBox21.Controls.Add(Me.LblSetVerfy)
        Me.GroupBox21.Controls.Add(Me.TxtVer)
        Me.GroupBox21.Controls.Add(Me.CmbSetVerfy)
        Me.GroupBox21.Controls.Add(Me.LblXL)
        Me.GroupBox21.Controls.Add(Me.LblSetUbb)
        Me.GroupBox21.Controls.Add(Me.TxtBGLight)
        Me.GroupBox21.Controls.Add(Me.TxtSetUbb)
        Me.GroupBox21.Controls.Add(Me.LblBG)
        Me.GroupBox21.Controls.Add(Me.LblSetIB)
        Me.GroupBox21.Controls.Add(Me.TxtSetIbb)
        Me.GroupBox21.Location = New System.Drawing.Point(1, 16)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(365, 309)
        Me.GroupBox21.TabIndex = 39
        Me.GroupBox21.TabStop = False
        '
        'CmdWriteModPz
        '
        Me.CmdWriteModPz.Location = New System.Drawing.Point(184, 265)
        Me.CmdWriteModPz.Name = "CmdWriteModPz"
        Me.CmdWriteModPz.Size = New System.Drawing.Size(112, 28)
        Me.CmdWriteModPz.TabIndex = 38
        Me.CmdWriteModPz.Text = "设置"
        Me.CmdWriteModPz.UseVisualStyleBackColor = True
        '
        'CmdReadModPz
        '
        Me.CmdReadModPz.Location = New System.Drawing.Point(38, 266)
        Me.CmdReadModPz.Name = "CmdReadModPz"
        Me.CmdReadModPz.Size = New System.Drawing.Size(112, 28)
        Me.CmdReadModPz.TabIndex = 37
        Me.CmdReadModPz.Text = "读取"
        Me.CmdReadModPz.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.RA1)
        Me.GroupBox9.Controls.Add(Me.RA0)
        Me.GroupBox9.Location = New System.Drawing.Point(244, 16)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(114, 69)
        Me.GroupBox9.TabIndex = 34
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "A相电流穿心方向"
        '
        'RA1
        '
        Me.RA1.AutoSize = True
        Me.RA1.Location = New System.Drawing.Point(8, 44)
        Me.RA1.Name = "RA1"
        Me.RA1.Size = New System.Drawing.Size(95, 16)
        Me.RA1.TabIndex = 3
        Me.RA1.Text = "电流反向接入"
        Me.RA1.UseVisualStyleBackColor = True
        '
        'RA0
        '
        Me.RA0.AutoSize = True
        Me.RA0.Checked = True
        Me.RA0.Location = New System.Drawing.Point(8, 23)
        Me.RA0.Name = "RA0"
        Me.RA0.Size = New System.Drawing.Size(95, 16)
        Me.RA0.TabIndex = 2
        Me.RA0.TabStop = True
        Me.RA0.Text = "电流正向接入"
        Me.RA0.UseVisualStyleBackColor = True
        '
        'LblSetAddr
        '
        Me.LblSetAddr.AutoSize = True
        Me.LblSetAddr.Location = New System.Drawing.Point(52, 27)
        Me.LblSetAddr.Name = "LblSetAddr"
        Me.LblSetAddr.Size = New System.Drawing.Size(113, 12)
        Me.LblSetAddr.TabIndex = 0
        Me.LblSetAddr.Text = "设备地址(1～247)："
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(167, 21)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 1
        Me.TxtSetAddr.Text = "1"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.RC1)
        Me.GroupBox15.Controls.Add(Me.RC0)
        Me.GroupBox15.Location = New System.Drawing.Point(244, 178)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(114, 69)
        Me.GroupBox15.TabIndex = 36
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "C相电流穿心方向"
        '
        'RC1
        '
        Me.RC1.AutoSize = True
        Me.RC1.Location = New System.Drawing.Point(10, 45)
        Me.RC1.Name = "RC1"
        Me.RC1.Size = New System.Drawing.Size(95, 16)
        Me.RC1.TabIndex = 3
        Me.RC1.Text = "电流反向接入"
        Me.RC1.UseVisualStyleBackColor = True
        '
        'RC0
        '
        Me.RC0.AutoSize = True
        Me.RC0.Checked = True
        Me.RC0.Location = New System.Drawing.Point(9, 20)
        Me.RC0.Name = "RC0"
        Me.RC0.Size = New System.Drawing.Size(95, 16)
        Me.RC0.TabIndex = 2
        Me.RC0.TabStop = True
        Me.RC0.Text = "电流正向接入"
        Me.RC0.UseVisualStyleBackColor = True
        '
        'LblSetBTL
        '
        Me.LblSetBTL.AutoSize = True
        Me.LblSetBTL.Location = New System.Drawing.Point(88, 55)
        Me.LblSetBTL.Name = "LblSetBTL"
        Me.LblSetBTL.Size = New System.Drawing.Size(77, 12)
        Me.LblSetBTL.TabIndex = 2
        Me.LblSetBTL.Text = "通讯波特率："
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.RB1)
        Me.GroupBox14.Controls.Add(Me.RB0)
        Me.GroupBox14.Location = New System.Drawing.Point(244, 97)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(114, 69)
        Me.GroupBox14.TabIndex = 35
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "B相电流穿心方向"
        '
        'RB1
        '
        Me.RB1.AutoSize = True
        Me.RB1.Location = New System.Drawing.Point(10, 44)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(95, 16)
        Me.RB1.TabIndex = 3
        Me.RB1.Text = "电流反向接入"
        Me.RB1.UseVisualStyleBackColor = True
        '
        'RB0
        '
        Me.RB0.AutoSize = True
        Me.RB0.Checked = True
        Me.RB0.Location = New System.Drawing.Point(9, 22)
        Me.RB0.Name = "RB0"
        Me.RB0.Size = New System.Drawing.Size(95, 16)
        Me.RB0.TabIndex = 2
        Me.RB0.TabStop = True
        Me.RB0.Text = "电流正向接入"
        Me.RB0.UseVisualStyleBackColor = True
        '
        'TxtCRCTime
        '
        Me.TxtCRCTime.Location = New System.Drawing.Point(167, 164)
        Me.TxtCRCTime.Name = "TxtCRCTime"
        Me.TxtCRCTime.Size = New System.Drawing.Size(73, 21)
        Me.TxtCRCTime.TabIndex = 33
        Me.TxtCRCTime.Text = "3"
        '
        'CmbSetBTL
        '
        Me.CmbSetBTL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL.FormattingEnabled = True
        Me.CmbSetBTL.Location = New System.Drawing.Point(166, 50)
        Me.CmbSetBTL.Name = "CmbSetBTL"
        Me.CmbSetBTL.Size = New System.Drawing.Size(74, 20)
        Me.CmbSetBTL.TabIndex = 3
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(23, 167)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(143, 12)
        Me.Label75.TabIndex = 32
        Me.Label75.Text = "循环显示时间(0～60秒)："
        '
        'LblSetVerfy
        '
        Me.LblSetVerfy.AutoSize = True
        Me.LblSetVerfy.Location = New System.Drawing.Point(58, 83)
        Me.LblSetVerfy.Name = "LblSetVerfy"
        Me.LblSetVerfy.Size = New System.Drawing.Size(107, 12)
        Me.LblSetVerfy.TabIndex = 4
        Me.LblSetVerfy.Text = "通讯校验/数据位："
        '
        'TxtVer
        '
        Me.TxtVer.Location = New System.Drawing.Point(167, 222)
        Me.TxtVer.Name = "TxtVer"
        Me.TxtVer.Size = New System.Drawing.Size(73, 21)
        Me.TxtVer.TabIndex = 21
        Me.TxtVer.Text = "V1.00"
        '
        'CmbSetVerfy
        '
        Me.CmbSetVerfy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy.FormattingEnabled = True
        Me.CmbSetVerfy.Location = New System.Drawing.Point(166, 78)
        Me.CmbSetVerfy.Name = "CmbSetVerfy"
        Me.CmbSetVerfy.Size = New System.Drawing.Size(74, 20)
        Me.CmbSetVerfy.TabIndex = 5
        '
        'LblXL
        '
        Me.LblXL.AutoSize = True
        Me.LblXL.Location = New System.Drawing.Point(10, 223)
        Me.LblXL.Name = "LblXL"
        Me.LblXL.Size = New System.Drawing.Size(155, 12)
        Me.LblXL.TabIndex = 20
        Me.LblXL.Text = "程序版本号(V1.00～2.55)："
        '
        'LblSetUbb
        '
        Me.LblSetUbb.AutoSize = True
        Me.LblSetUbb.Location = New System.Drawing.Point(48, 111)
        Me.LblSetUbb.Name = "LblSetUbb"
        Me.LblSetUbb.Size = New System.Drawing.Size(119, 12)
        Me.LblSetUbb.TabIndex = 6
        Me.LblSetUbb.Text = "电压变比(1～1000)："
        '
        'TxtBGLight
        '
        Me.TxtBGLight.Location = New System.Drawing.Point(167, 193)
        Me.TxtBGLight.Name = "TxtBGLight"
        Me.TxtBGLight.Size = New System.Drawing.Size(73, 21)
        Me.TxtBGLight.TabIndex = 13
        Me.TxtBGLight.Text = "30"
        '
        'TxtSetUbb
        '
        Me.TxtSetUbb.Location = New System.Drawing.Point(167, 106)
        Me.TxtSetUbb.Name = "TxtSetUbb"
        Me.TxtSetUbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetUbb.TabIndex = 7
        Me.TxtSetUbb.Text = "1"
        '
        'LblBG
        '
        Me.LblBG.AutoSize = True
        Me.LblBG.Location = New System.Drawing.Point(17, 195)
        Me.LblBG.Name = "LblBG"
        Me.LblBG.Size = New System.Drawing.Size(149, 12)
        Me.LblBG.TabIndex = 12
        Me.LblBG.Text = "背光点亮时间(0～100秒)："
        '
        'LblSetIB
        '
        Me.LblSetIB.AutoSize = True
        Me.LblSetIB.Location = New System.Drawing.Point(48, 139)
        Me.LblSetIB.Name = "LblSetIB"
        Me.LblSetIB.Size = New System.Drawing.Size(119, 12)
        Me.LblSetIB.TabIndex = 8
        Me.LblSetIB.Text = "电流变比(1～2000)："
        '
        'TxtSetIbb
        '
        Me.TxtSetIbb.Location = New System.Drawing.Point(167, 135)
        Me.TxtSetIbb.Name = "TxtSetIbb"
        Me.TxtSetIbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb.TabIndex = 9
        Me.TxtSetIbb.Text = "1"
        '
        'Gpara
        '
        Me.Gpara.Controls.Add(Me.GroupBox20)
        Me.Gpara.Controls.Add(Me.GroupBox16)
        Me.Gpara.Location = New System.Drawing.Point(3, 3)
        Me.Gpara.Name = "Gpara"
        Me.Gpara.Size = New System.Drawing.Size(815, 411)
        Me.Gpara.TabIndex = 0
        Me.Gpara.TabStop = False
        Me.Gpara.Text = "基本参数配置"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.lblRange5)
        Me.GroupBox20.Controls.Add(Me.txtRange5)
        Me.GroupBox20.Controls.Add(Me.txtRange4)
        Me.GroupBox20.Controls.Add(Me.lblRange4)
        Me.GroupBox20.Controls.Add(Me.txtRange3)
        Me.GroupBox20.Controls.Add(Me.Label90)
        Me.GroupBox20.Controls.Add(Me.lblRange3)
        Me.GroupBox20.Controls.Add(Me.Label91)
        Me.GroupBox20.Controls.Add(Me.Label92)
        Me.GroupBox20.Controls.Add(Me.lblRange2)
        Me.GroupBox20.Controls.Add(Me.txtRange2)
        Me.GroupBox20.Controls.Add(Me.txtRange1)
        Me.GroupBox20.Controls.Add(Me.lblRange1)
        Me.GroupBox20.Controls.Add(Me.txtRange0)
        Me.GroupBox20.Controls.Add(Me.Label89)
        Me.GroupBox20.Controls.Add(Me.lblRange0)
        Me.GroupBox20.Controls.Add(Me.cmbType1)
        Me.GroupBox20.Controls.Add(Me.Label88)
        Me.GroupBox20.Controls.Add(Me.Label86)
        Me.GroupBox20.Controls.Add(Me.Label84)
        Me.GroupBox20.Controls.Add(Me.cmbType0)
        Me.GroupBox20.Controls.Add(Me.Label82)
        Me.GroupBox20.Controls.Add(Me.cmbCyc)
        Me.GroupBox20.Controls.Add(Me.Label78)
        Me.GroupBox20.Controls.Add(Me.BtnSetRange)
        Me.GroupBox20.Controls.Add(Me.BtnReadRange)
        Me.GroupBox20.Location = New System.Drawing.Point(369, 177)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(433, 144)
        Me.GroupBox20.TabIndex = 38
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "模拟模块输入信号量程设置"
        '
        'lblRange5
        '
        Me.lblRange5.AutoSize = True
        Me.lblRange5.Location = New System.Drawing.Point(410, 114)
        Me.lblRange5.Name = "lblRange5"
        Me.lblRange5.Size = New System.Drawing.Size(11, 12)
        Me.lblRange5.TabIndex = 58
        Me.lblRange5.Text = "V"
        '
        'txtRange5
        '
        Me.txtRange5.Location = New System.Drawing.Point(353, 110)
        Me.txtRange5.Name = "txtRange5"
        Me.txtRange5.Size = New System.Drawing.Size(57, 21)
        Me.txtRange5.TabIndex = 52
        Me.txtRange5.Text = "20"
        '
        'txtRange4
        '
        Me.txtRange4.Location = New System.Drawing.Point(353, 83)
        Me.txtRange4.Name = "txtRange4"
        Me.txtRange4.Size = New System.Drawing.Size(57, 21)
        Me.txtRange4.TabIndex = 51
        Me.txtRange4.Text = "20"
        '
        'lblRange4
        '
        Me.lblRange4.AutoSize = True
        Me.lblRange4.Location = New System.Drawing.Point(410, 88)
        Me.lblRange4.Name = "lblRange4"
        Me.lblRange4.Size = New System.Drawing.Size(11, 12)
        Me.lblRange4.TabIndex = 57
        Me.lblRange4.Text = "V"
        '
        'txtRange3
        '
        Me.txtRange3.Location = New System.Drawing.Point(353, 56)
        Me.txtRange3.Name = "txtRange3"
        Me.txtRange3.Size = New System.Drawing.Size(57, 21)
        Me.txtRange3.TabIndex = 50
        Me.txtRange3.Text = "20"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(317, 113)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(41, 12)
        Me.Label90.TabIndex = 49
        Me.Label90.Text = "量程："
        '
        'lblRange3
        '
        Me.lblRange3.AutoSize = True
        Me.lblRange3.Location = New System.Drawing.Point(410, 62)
        Me.lblRange3.Name = "lblRange3"
        Me.lblRange3.Size = New System.Drawing.Size(11, 12)
        Me.lblRange3.TabIndex = 56
        Me.lblRange3.Text = "V"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(317, 87)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(41, 12)
        Me.Label91.TabIndex = 48
        Me.Label91.Text = "量程："
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(317, 60)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(41, 12)
        Me.Label92.TabIndex = 47
        Me.Label92.Text = "量程："
        '
        'lblRange2
        '
        Me.lblRange2.AutoSize = True
        Me.lblRange2.Location = New System.Drawing.Point(265, 112)
        Me.lblRange2.Name = "lblRange2"
        Me.lblRange2.Size = New System.Drawing.Size(11, 12)
        Me.lblRange2.TabIndex = 55
        Me.lblRange2.Text = "V"
        '
        'txtRange2
        '
        Me.txtRange2.Location = New System.Drawing.Point(207, 110)
        Me.txtRange2.Name = "txtRange2"
        Me.txtRange2.Size = New System.Drawing.Size(57, 21)
        Me.txtRange2.TabIndex = 46
        Me.txtRange2.Text = "20"
        '
        'txtRange1
        '
        Me.txtRange1.Location = New System.Drawing.Point(207, 83)
        Me.txtRange1.Name = "txtRange1"
        Me.txtRange1.Size = New System.Drawing.Size(57, 21)
        Me.txtRange1.TabIndex = 45
        Me.txtRange1.Text = "20"
        '
        'lblRange1
        '
        Me.lblRange1.AutoSize = True
        Me.lblRange1.Location = New System.Drawing.Point(265, 87)
        Me.lblRange1.Name = "lblRange1"
        Me.lblRange1.Size = New System.Drawing.Size(11, 12)
        Me.lblRange1.TabIndex = 54
        Me.lblRange1.Text = "V"
        '
        'txtRange0
        '
        Me.txtRange0.Location = New System.Drawing.Point(207, 56)
        Me.txtRange0.Name = "txtRange0"
        Me.txtRange0.Size = New System.Drawing.Size(57, 21)
        Me.txtRange0.TabIndex = 44
        Me.txtRange0.Text = "20"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(170, 113)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(41, 12)
        Me.Label89.TabIndex = 43
        Me.Label89.Text = "量程："
        '
        'lblRange0
        '
        Me.lblRange0.AutoSize = True
        Me.lblRange0.Location = New System.Drawing.Point(265, 61)
        Me.lblRange0.Name = "lblRange0"
        Me.lblRange0.Size = New System.Drawing.Size(11, 12)
        Me.lblRange0.TabIndex = 53
        Me.lblRange0.Text = "V"
        '
        'cmbType1
        '
        Me.cmbType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType1.FormattingEnabled = True
        Me.cmbType1.Location = New System.Drawing.Point(353, 27)
        Me.cmbType1.Name = "cmbType1"
        Me.cmbType1.Size = New System.Drawing.Size(72, 20)
        Me.cmbType1.TabIndex = 42
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(288, 31)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(71, 12)
        Me.Label88.TabIndex = 41
        Me.Label88.Text = "4-6路类型："
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(170, 87)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(41, 12)
        Me.Label86.TabIndex = 39
        Me.Label86.Text = "量程："
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(170, 60)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(41, 12)
        Me.Label84.TabIndex = 37
        Me.Label84.Text = "量程："
        '
        'cmbType0
        '
        Me.cmbType0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType0.FormattingEnabled = True
        Me.cmbType0.Location = New System.Drawing.Point(205, 28)
        Me.cmbType0.Name = "cmbType0"
        Me.cmbType0.Size = New System.Drawing.Size(72, 20)
        Me.cmbType0.TabIndex = 36
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(140, 32)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(71, 12)
        Me.Label82.TabIndex = 35
        Me.Label82.Text = "1-3路类型："
        '
        'cmbCyc
        '
        Me.cmbCyc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCyc.FormattingEnabled = True
        Me.cmbCyc.Location = New System.Drawing.Point(65, 28)
        Me.cmbCyc.Name = "cmbCyc"
        Me.cmbCyc.Size = New System.Drawing.Size(64, 20)
        Me.cmbCyc.TabIndex = 34
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(7, 32)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(65, 12)
        Me.Label78.TabIndex = 33
        Me.Label78.Text = "更新周期："
        '
        'BtnSetRange
        '
        Me.BtnSetRange.Location = New System.Drawing.Point(16, 103)
        Me.BtnSetRange.Name = "BtnSetRange"
        Me.BtnSetRange.Size = New System.Drawing.Size(112, 28)
        Me.BtnSetRange.TabIndex = 32
        Me.BtnSetRange.Text = "设置"
        Me.BtnSetRange.UseVisualStyleBackColor = True
        Me.BtnSetRange.Visible = False
        '
        'BtnReadRange
        '
        Me.BtnReadRange.Location = New System.Drawing.Point(15, 76)
        Me.BtnReadRange.Name = "BtnReadRange"
        Me.BtnReadRange.Size = New System.Drawing.Size(112, 28)
        Me.BtnReadRange.TabIndex = 31
        Me.BtnReadRange.Text = "读取"
        Me.BtnReadRange.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.CmdReadZX)
        Me.GroupBox16.Controls.Add(Me.GroupBox19)
        Me.GroupBox16.Controls.Add(Me.GroupBox17)
        Me.GroupBox16.Location = New System.Drawing.Point(369, 15)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(431, 153)
        Me.GroupBox16.TabIndex = 37
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "电量直显功能"
        '
        'CmdReadZX
        '
        Me.CmdReadZX.Location = New System.Drawing.Point(148, 117)
        Me.CmdReadZX.Name = "CmdReadZX"
        Me.CmdReadZX.Size = New System.Drawing.Size(112, 28)
        Me.CmdReadZX.TabIndex = 32
        Me.CmdReadZX.Text = "读取"
        Me.CmdReadZX.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.CmdSetYuan)
        Me.GroupBox19.Controls.Add(Me.rad1)
        Me.GroupBox19.Controls.Add(Me.rad0)
        Me.GroupBox19.Controls.Add(Me.Label87)
        Me.GroupBox19.Controls.Add(Me.Label69)
        Me.GroupBox19.Controls.Add(Me.txtDMDSWin)
        Me.GroupBox19.Controls.Add(Me.Label5)
        Me.GroupBox19.Location = New System.Drawing.Point(203, 15)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(219, 98)
        Me.GroupBox19.TabIndex = 1
        Me.GroupBox19.TabStop = False
        '
        'CmdSetYuan
        '
        Me.CmdSetYuan.Location = New System.Drawing.Point(78, 65)
        Me.CmdSetYuan.Name = "CmdSetYuan"
        Me.CmdSetYuan.Size = New System.Drawing.Size(62, 27)
        Me.CmdSetYuan.TabIndex = 9
        Me.CmdSetYuan.Text = "设置"
        Me.CmdSetYuan.UseVisualStyleBackColor = True
        '
        'rad1
        '
        Me.rad1.AutoSize = True
        Me.rad1.Location = New System.Drawing.Point(162, 43)
        Me.rad1.Name = "rad1"
        Me.rad1.Size = New System.Drawing.Size(47, 16)
        Me.rad1.TabIndex = 8
        Me.rad1.Text = "无源"
        Me.rad1.UseVisualStyleBackColor = True
        '
        'rad0
        '
        Me.rad0.AutoSize = True
        Me.rad0.Checked = True
        Me.rad0.Location = New System.Drawing.Point(104, 42)
        Me.rad0.Name = "rad0"
        Me.rad0.Size = New System.Drawing.Size(47, 16)
        Me.rad0.TabIndex = 7
        Me.rad0.TabStop = True
        Me.rad0.Text = "有源"
        Me.rad0.UseVisualStyleBackColor = True
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(9, 44)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(101, 12)
        Me.Label87.TabIndex = 6
        Me.Label87.Text = "开关量控制状态："
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(147, 17)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(65, 12)
        Me.Label69.TabIndex = 5
        Me.Label69.Text = "(1-30)分钟"
        '
        'txtDMDSWin
        '
        Me.txtDMDSWin.Location = New System.Drawing.Point(106, 13)
        Me.txtDMDSWin.Name = "txtDMDSWin"
        Me.txtDMDSWin.Size = New System.Drawing.Size(37, 21)
        Me.txtDMDSWin.TabIndex = 4
        Me.txtDMDSWin.Text = "1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "需量滑动窗时间："
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.CmdSetZX)
        Me.GroupBox17.Controls.Add(Me.Check6)
        Me.GroupBox17.Controls.Add(Me.Check5)
        Me.GroupBox17.Location = New System.Drawing.Point(8, 15)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(180, 98)
        Me.GroupBox17.TabIndex = 0
        Me.GroupBox17.TabStop = False
        '
        'CmdSetZX
        '
        Me.CmdSetZX.Location = New System.Drawing.Point(49, 65)
        Me.CmdSetZX.Name = "CmdSetZX"
        Me.CmdSetZX.Size = New System.Drawing.Size(62, 27)
        Me.CmdSetZX.TabIndex = 2
        Me.CmdSetZX.Text = "设置"
        Me.CmdSetZX.UseVisualStyleBackColor = True
        '
        'Check6
        '
        Me.Check6.AutoSize = True
        Me.Check6.Location = New System.Drawing.Point(15, 42)
        Me.Check6.Name = "Check6"
        Me.Check6.Size = New System.Drawing.Size(84, 16)
        Me.Check6.TabIndex = 1
        Me.Check6.Text = "电能乘变比"
        Me.Check6.UseVisualStyleBackColor = True
        '
        'Check5
        '
        Me.Check5.AutoSize = True
        Me.Check5.Location = New System.Drawing.Point(14, 18)
        Me.Check5.Name = "Check5"
        Me.Check5.Size = New System.Drawing.Size(120, 16)
        Me.Check5.TabIndex = 0
        Me.Check5.Text = "基本电参数乘变比"
        Me.Check5.UseVisualStyleBackColor = True
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.GroupBox1)
        Me.TabPage13.Location = New System.Drawing.Point(4, 21)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(828, 420)
        Me.TabPage13.TabIndex = 4
        Me.TabPage13.Text = "电能底数设置"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Gtime208)
        Me.GroupBox1.Controls.Add(Me.GclearDN)
        Me.GroupBox1.Controls.Add(Me.PElec)
        Me.GroupBox1.Controls.Add(Me.BtnSetPWD)
        Me.GroupBox1.Controls.Add(Me.TxtPWD)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(38, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(668, 365)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "电能读取和设置"
        '
        'Gtime208
        '
        Me.Gtime208.Controls.Add(Me.Label7)
        Me.Gtime208.Controls.Add(Me.BtnSetTime208)
        Me.Gtime208.Controls.Add(Me.BtnReadTime208)
        Me.Gtime208.Controls.Add(Me.RadioButton4)
        Me.Gtime208.Controls.Add(Me.RadioButton3)
        Me.Gtime208.Controls.Add(Me.TxtSecond)
        Me.Gtime208.Controls.Add(Me.Label38)
        Me.Gtime208.Controls.Add(Me.TxtMinute)
        Me.Gtime208.Controls.Add(Me.Label65)
        Me.Gtime208.Controls.Add(Me.TxtHour)
        Me.Gtime208.Controls.Add(Me.Label71)
        Me.Gtime208.Controls.Add(Me.TxtDay)
        Me.Gtime208.Controls.Add(Me.Label72)
        Me.Gtime208.Controls.Add(Me.TxtMonth)
        Me.Gtime208.Controls.Add(Me.Label73)
        Me.Gtime208.Controls.Add(Me.TxtYear)
        Me.Gtime208.Controls.Add(Me.Label74)
        Me.Gtime208.Location = New System.Drawing.Point(400, 140)
        Me.Gtime208.Name = "Gtime208"
        Me.Gtime208.Size = New System.Drawing.Size(236, 162)
        Me.Gtime208.TabIndex = 23
        Me.Gtime208.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "20"
        '
        'BtnSetTime208
        '
        Me.BtnSetTime208.Location = New System.Drawing.Point(124, 113)
        Me.BtnSetTime208.Name = "BtnSetTime208"
        Me.BtnSetTime208.Size = New System.Drawing.Size(78, 34)
        Me.BtnSetTime208.TabIndex = 29
        Me.BtnSetTime208.Text = "设置"
        Me.BtnSetTime208.UseVisualStyleBackColor = True
        '
        'BtnReadTime208
        '
        Me.BtnReadTime208.Location = New System.Drawing.Point(19, 114)
        Me.BtnReadTime208.Name = "BtnReadTime208"
        Me.BtnReadTime208.Size = New System.Drawing.Size(78, 34)
        Me.BtnReadTime208.TabIndex = 28
        Me.BtnReadTime208.Text = "读取"
        Me.BtnReadTime208.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(115, 84)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(83, 16)
        Me.RadioButton4.TabIndex = 27
        Me.RadioButton4.Text = "自定义时间"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(21, 84)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton3.TabIndex = 26
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "系统时间"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'TxtSecond
        '
        Me.TxtSecond.Location = New System.Drawing.Point(161, 50)
        Me.TxtSecond.Name = "TxtSecond"
        Me.TxtSecond.Size = New System.Drawing.Size(47, 21)
        Me.TxtSecond.TabIndex = 24
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(212, 54)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 12)
        Me.Label38.TabIndex = 25
        Me.Label38.Text = "秒"
        '
        'TxtMinute
        '
        Me.TxtMinute.Location = New System.Drawing.Point(88, 50)
        Me.TxtMinute.Name = "TxtMinute"
        Me.TxtMinute.Size = New System.Drawing.Size(47, 21)
        Me.TxtMinute.TabIndex = 22
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(138, 53)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(17, 12)
        Me.Label65.TabIndex = 23
        Me.Label65.Text = "分"
        '
        'TxtHour
        '
        Me.TxtHour.Location = New System.Drawing.Point(18, 50)
        Me.TxtHour.Name = "TxtHour"
        Me.TxtHour.Size = New System.Drawing.Size(47, 21)
        Me.TxtHour.TabIndex = 20
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(65, 54)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(17, 12)
        Me.Label71.TabIndex = 21
        Me.Label71.Text = "时"
        '
        'TxtDay
        '
        Me.TxtDay.Location = New System.Drawing.Point(161, 16)
        Me.TxtDay.Name = "TxtDay"
        Me.TxtDay.Size = New System.Drawing.Size(47, 21)
        Me.TxtDay.TabIndex = 16
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(211, 20)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(17, 12)
        Me.Label72.TabIndex = 17
        Me.Label72.Text = "日"
        '
        'TxtMonth
        '
        Me.TxtMonth.Location = New System.Drawing.Point(88, 16)
        Me.TxtMonth.Name = "TxtMonth"
        Me.TxtMonth.Size = New System.Drawing.Size(47, 21)
        Me.TxtMonth.TabIndex = 14
    End Sub

End Class
