Partial Class FrmEX8017
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEX8017))
        '
        'TxtDL6
        '
        Me.TxtDL6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtDL5
        '
        Me.TxtDL5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtDL5.Location = New System.Drawing.Point(141, 119)
        Me.TxtDL5.Name = "TxtDL5"
        Me.TxtDL5.Size = New System.Drawing.Size(107, 21)
        Me.TxtDL5.TabIndex = 117
        Me.TxtDL5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(34, 69)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(101, 12)
        Me.Label27.TabIndex = 116
        Me.Label27.Text = "总有功电能(kWh):"
        '
        'BtnReadDNZ
        '
        Me.BtnReadDNZ.Location = New System.Drawing.Point(254, 61)
        Me.BtnReadDNZ.Name = "BtnReadDNZ"
        Me.BtnReadDNZ.Size = New System.Drawing.Size(55, 49)
        Me.BtnReadDNZ.TabIndex = 115
        Me.BtnReadDNZ.Text = "读取"
        Me.BtnReadDNZ.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(22, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(119, 12)
        Me.Label26.TabIndex = 103
        Me.Label26.Text = "正向有功电能(+kWh):"
        '
        'TxtDL1
        '
        Me.TxtDL1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtDL1.Location = New System.Drawing.Point(141, 20)
        Me.TxtDL1.Name = "TxtDL1"
        Me.TxtDL1.Size = New System.Drawing.Size(107, 21)
        Me.TxtDL1.TabIndex = 104
        Me.TxtDL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtDL2
        '
        Me.TxtDL2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtDL2.Location = New System.Drawing.Point(141, 43)
        Me.TxtDL2.Name = "TxtDL2"
        Me.TxtDL2.Size = New System.Drawing.Size(107, 21)
        Me.TxtDL2.TabIndex = 106
        Me.TxtDL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(22, 47)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(119, 12)
        Me.Label28.TabIndex = 105
        Me.Label28.Text = "反向有功电能(-kWh):"
        '
        'TxtDL3
        '
        Me.TxtDL3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtDL3.Location = New System.Drawing.Point(141, 65)
        Me.TxtDL3.Name = "TxtDL3"
        Me.TxtDL3.Size = New System.Drawing.Size(107, 21)
        Me.TxtDL3.TabIndex = 108
        Me.TxtDL3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(10, 96)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(131, 12)
        Me.Label29.TabIndex = 107
        Me.Label29.Text = "正向无功电能(+kvarh):"
        '
        'TxtDL4
        '
        Me.TxtDL4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtDL4.Location = New System.Drawing.Point(141, 92)
        Me.TxtDL4.Name = "TxtDL4"
        Me.TxtDL4.Size = New System.Drawing.Size(107, 21)
        Me.TxtDL4.TabIndex = 110
        Me.TxtDL4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(10, 123)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(131, 12)
        Me.Label31.TabIndex = 109
        Me.Label31.Text = "反向无功电能(-kvarh):"
        '
        'BtnSetPWD
        '
        Me.BtnSetPWD.Location = New System.Drawing.Point(513, 14)
        Me.BtnSetPWD.Name = "BtnSetPWD"
        Me.BtnSetPWD.Size = New System.Drawing.Size(48, 23)
        Me.BtnSetPWD.TabIndex = 6
        Me.BtnSetPWD.Text = "设置"
        Me.BtnSetPWD.UseVisualStyleBackColor = True
        '
        'TxtPWD
        '
        Me.TxtPWD.Location = New System.Drawing.Point(397, 15)
        Me.TxtPWD.Name = "TxtPWD"
        Me.TxtPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPWD.Size = New System.Drawing.Size(110, 21)
        Me.TxtPWD.TabIndex = 5
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(230, 19)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(161, 12)
        Me.Label30.TabIndex = 4
        Me.Label30.Text = "请输入设置电能时所需密码："
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.TabControl4)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(824, 449)
        Me.TabPage7.TabIndex = 4
        Me.TabPage7.Text = "继电器"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage9)
        Me.TabControl4.Controls.Add(Me.TabPage10)
        Me.TabControl4.Controls.Add(Me.TabPage11)
        Me.TabControl4.Controls.Add(Me.TabPage12)
        Me.TabControl4.Location = New System.Drawing.Point(3, 3)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(818, 425)
        Me.TabControl4.TabIndex = 9
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage9.Controls.Add(Me.GroupBox13)
        Me.TabPage9.Controls.Add(Me.GroupBox18)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(810, 399)
        Me.TabPage9.TabIndex = 0
        Me.TabPage9.Text = "继电器控制"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.TxtMC0)
        Me.GroupBox13.Controls.Add(Me.TxtYS1)
        Me.GroupBox13.Controls.Add(Me.Label46)
        Me.GroupBox13.Controls.Add(Me.CmbJDQ)
        Me.GroupBox13.Controls.Add(Me.GroupBox15)
        Me.GroupBox13.Controls.Add(Me.Label36)
        Me.GroupBox13.Controls.Add(Me.Label58)
        Me.GroupBox13.Controls.Add(Me.TxtFW)
        Me.GroupBox13.Controls.Add(Me.Label37)
        Me.GroupBox13.Controls.Add(Me.Label59)
        Me.GroupBox13.Controls.Add(Me.Panel2)
        Me.GroupBox13.Controls.Add(Me.BtnReadJDQ1)
        Me.GroupBox13.Controls.Add(Me.Panel1)
        Me.GroupBox13.Controls.Add(Me.BtnSetJDQ1)
        Me.GroupBox13.Controls.Add(Me.Label86)
        Me.GroupBox13.Controls.Add(Me.Label85)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(385, 341)
        Me.GroupBox13.TabIndex = 7
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "继电器控制"
        '
        'TxtMC0
        '
        Me.TxtMC0.BackColor = System.Drawing.Color.LightGray
        Me.TxtMC0.Enabled = False
        Me.TxtMC0.Location = New System.Drawing.Point(90, 92)
        Me.TxtMC0.Name = "TxtMC0"
        Me.TxtMC0.Size = New System.Drawing.Size(100, 21)
        Me.TxtMC0.TabIndex = 18
        Me.TxtMC0.Text = "10"
        '
        'TxtYS1
        '
        Me.TxtYS1.Location = New System.Drawing.Point(90, 232)
        Me.TxtYS1.Name = "TxtYS1"
        Me.TxtYS1.Size = New System.Drawing.Size(100, 21)
        Me.TxtYS1.TabIndex = 11
        Me.TxtYS1.Text = "0"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(58, 17)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(77, 12)
        Me.Label46.TabIndex = 30
        Me.Label46.Text = "继电器选择："
        '
        'CmbJDQ
        '
        Me.CmbJDQ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJDQ.FormattingEnabled = True
        Me.CmbJDQ.Location = New System.Drawing.Point(139, 14)
        Me.CmbJDQ.Name = "CmbJDQ"
        Me.CmbJDQ.Size = New System.Drawing.Size(155, 20)
        Me.CmbJDQ.TabIndex = 29
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label53)
        Me.GroupBox15.Controls.Add(Me.RDK01)
        Me.GroupBox15.Controls.Add(Me.RXH11)
        Me.GroupBox15.Location = New System.Drawing.Point(24, 122)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(333, 64)
        Me.GroupBox15.TabIndex = 3
        Me.GroupBox15.TabStop = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(12, 29)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(65, 12)
        Me.Label53.TabIndex = 8
        Me.Label53.Text = "输出状态："
        '
        'RDK01
        '
        Me.RDK01.AutoSize = True
        Me.RDK01.Checked = True
        Me.RDK01.Location = New System.Drawing.Point(83, 18)
        Me.RDK01.Name = "RDK01"
        Me.RDK01.Size = New System.Drawing.Size(239, 16)
        Me.RDK01.TabIndex = 7
        Me.RDK01.TabStop = True
        Me.RDK01.Text = "正常情况下继电器断开，越限报警时吸合"
        Me.RDK01.UseVisualStyleBackColor = True
        '
        'RXH11
        '
        Me.RXH11.AutoSize = True
        Me.RXH11.Location = New System.Drawing.Point(83, 40)
        Me.RXH11.Name = "RXH11"
        Me.RXH11.Size = New System.Drawing.Size(239, 16)
        Me.RXH11.TabIndex = 6
        Me.RXH11.Text = "正常情况下继电器吸合，越限报警时断开"
        Me.RXH11.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(196, 263)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(95, 12)
        Me.Label36.TabIndex = 28
        Me.Label36.Text = "秒（0秒～25秒）"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(30, 236)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(65, 12)
        Me.Label58.TabIndex = 10
        Me.Label58.Text = "触发延时："
        '
        'TxtFW
        '
        Me.TxtFW.Location = New System.Drawing.Point(90, 259)
        Me.TxtFW.Name = "TxtFW"
        Me.TxtFW.Size = New System.Drawing.Size(100, 21)
        Me.TxtFW.TabIndex = 27
        Me.TxtFW.Text = "0"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(30, 263)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(65, 12)
        Me.Label37.TabIndex = 26
        Me.Label37.Text = "复位延时："
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(196, 236)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(95, 12)
        Me.Label59.TabIndex = 12
        Me.Label59.Text = "秒（0秒～25秒）"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label54)
        Me.Panel2.Controls.Add(Me.RnoLOCK01)
        Me.Panel2.Controls.Add(Me.RLock11)
        Me.Panel2.Location = New System.Drawing.Point(24, 192)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(333, 35)
        Me.Panel2.TabIndex = 21
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 13)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(65, 12)
        Me.Label54.TabIndex = 12
        Me.Label54.Text = "闭锁状态："
        '
        'RnoLOCK01
        '
        Me.RnoLOCK01.AutoSize = True
        Me.RnoLOCK01.Checked = True
        Me.RnoLOCK01.Location = New System.Drawing.Point(83, 11)
        Me.RnoLOCK01.Name = "RnoLOCK01"
        Me.RnoLOCK01.Size = New System.Drawing.Size(95, 16)
        Me.RnoLOCK01.TabIndex = 11
        Me.RnoLOCK01.TabStop = True
        Me.RnoLOCK01.Text = "继电器不闭锁"
        Me.RnoLOCK01.UseVisualStyleBackColor = True
        '
        'RLock11
        '
        Me.RLock11.AutoSize = True
        Me.RLock11.Location = New System.Drawing.Point(205, 11)
        Me.RLock11.Name = "RLock11"
        Me.RLock11.Size = New System.Drawing.Size(83, 16)
        Me.RLock11.TabIndex = 10
        Me.RLock11.Text = "继电器闭锁"
        Me.RLock11.UseVisualStyleBackColor = True
        '
        'BtnReadJDQ1
        '
        Me.BtnReadJDQ1.Location = New System.Drawing.Point(90, 286)
        Me.BtnReadJDQ1.Name = "BtnReadJDQ1"
        Me.BtnReadJDQ1.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadJDQ1.TabIndex = 13
        Me.BtnReadJDQ1.Text = "读取"
        Me.BtnReadJDQ1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.Rmc11)
        Me.Panel1.Controls.Add(Me.Rdp01)
        Me.Panel1.Location = New System.Drawing.Point(24, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(336, 33)
        Me.Panel1.TabIndex = 20
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(11, 9)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(65, 12)
        Me.Label45.TabIndex = 5
        Me.Label45.Text = "输出方式："
        '
        'Rmc11
        '
        Me.Rmc11.AutoSize = True
        Me.Rmc11.Location = New System.Drawing.Point(189, 7)
        Me.Rmc11.Name = "Rmc11"
        Me.Rmc11.Size = New System.Drawing.Size(95, 16)
        Me.Rmc11.TabIndex = 4
        Me.Rmc11.Text = "脉冲方式输出"
        Me.Rmc11.UseVisualStyleBackColor = True
        '
        'Rdp01
        '
        Me.Rdp01.AutoSize = True
        Me.Rdp01.Checked = True
        Me.Rdp01.Location = New System.Drawing.Point(88, 7)
        Me.Rdp01.Name = "Rdp01"
        Me.Rdp01.Size = New System.Drawing.Size(95, 16)
        Me.Rdp01.TabIndex = 3
        Me.Rdp01.TabStop = True
        Me.Rdp01.Text = "电平方式输出"
        Me.Rdp01.UseVisualStyleBackColor = True
        '
        'BtnSetJDQ1
        '
        Me.BtnSetJDQ1.Location = New System.Drawing.Point(183, 286)
        Me.BtnSetJDQ1.Name = "BtnSetJDQ1"
        Me.BtnSetJDQ1.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetJDQ1.TabIndex = 14
        Me.BtnSetJDQ1.Text = "设置"
        Me.BtnSetJDQ1.UseVisualStyleBackColor = True
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(195, 95)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(95, 12)
        Me.Label86.TabIndex = 19
        Me.Label86.Text = "秒（0秒～25秒）"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(30, 97)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(65, 12)
        Me.Label85.TabIndex = 17
        Me.Label85.Text = "脉冲宽度："
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Panel3)
        Me.GroupBox18.Controls.Add(Me.Label39)
        Me.GroupBox18.Controls.Add(Me.BtnReadKG)
        Me.GroupBox18.Controls.Add(Me.Label38)
        Me.GroupBox18.Controls.Add(Me.PicHe)
        Me.GroupBox18.Controls.Add(Me.PicFen)
        Me.GroupBox18.Location = New System.Drawing.Point(396, 12)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(245, 169)
        Me.GroupBox18.TabIndex = 6
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "继电器输出状态"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label88)
        Me.Panel3.Controls.Add(Me.PicHe2)
        Me.Panel3.Controls.Add(Me.PicFen2)
        Me.Panel3.Location = New System.Drawing.Point(6, 46)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(200, 39)
        Me.Panel3.TabIndex = 24
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(3, 9)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(107, 12)
        Me.Label88.TabIndex = 22
        Me.Label88.Text = "继电器2输出状态："
        '
        'PicHe2
        '
        Me.PicHe2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicHe2.Image = CType(resources.GetObject("PicHe2.Image"), System.Drawing.Image)
        Me.PicHe2.Location = New System.Drawing.Point(116, 4)
        Me.PicHe2.Name = "PicHe2"
        Me.PicHe2.Size = New System.Drawing.Size(63, 25)
        Me.PicHe2.TabIndex = 21
        Me.PicHe2.TabStop = False
        Me.PicHe2.Visible = False
        '
        'PicFen2
        '
        Me.PicFen2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicFen2.Image = CType(resources.GetObject("PicFen2.Image"), System.Drawing.Image)
        Me.PicFen2.Location = New System.Drawing.Point(116, 4)
        Me.PicFen2.Name = "PicFen2"
        Me.PicFen2.Size = New System.Drawing.Size(59, 22)
        Me.PicFen2.TabIndex = 23
        Me.PicFen2.TabStop = False
        Me.PicFen2.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Red
        Me.Label39.Location = New System.Drawing.Point(10, 98)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(209, 12)
        Me.Label39.TabIndex = 20
        Me.Label39.Text = "注意：单击图片即可改变当前输出状态"
        '
        'BtnReadKG
        '
        Me.BtnReadKG.Location = New System.Drawing.Point(78, 128)
        Me.BtnReadKG.Name = "BtnReadKG"
        Me.BtnReadKG.Size = New System.Drawing.Size(103, 29)
        Me.BtnReadKG.TabIndex = 19
        Me.BtnReadKG.Text = "读取"
        Me.BtnReadKG.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(10, 20)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(107, 12)
        Me.Label38.TabIndex = 9
        Me.Label38.Text = "继电器1输出状态："
        '
        'PicHe
        '
        Me.PicHe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicHe.Image = CType(resources.GetObject("PicHe.Image"), System.Drawing.Image)
        Me.PicHe.Location = New System.Drawing.Point(123, 15)
        Me.PicHe.Name = "PicHe"
        Me.PicHe.Size = New System.Drawing.Size(63, 25)
        Me.PicHe.TabIndex = 7
        Me.PicHe.TabStop = False
        Me.PicHe.Visible = False
        '
        'PicFen
        '
        Me.PicFen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicFen.Image = CType(resources.GetObject("PicFen.Image"), System.Drawing.Image)
        Me.PicFen.Location = New System.Drawing.Point(123, 15)
        Me.PicFen.Name = "PicFen"
        Me.PicFen.Size = New System.Drawing.Size(59, 22)
        Me.PicFen.TabIndex = 8
        Me.PicFen.TabStop = False
        Me.PicFen.Visible = False
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage10.Controls.Add(Me.GroupBox17)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(810, 399)
        Me.TabPage10.TabIndex = 1
        Me.TabPage10.Text = "控制字关联"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.TxtCS)
        Me.GroupBox17.Controls.Add(Me.CB)
        Me.GroupBox17.Controls.Add(Me.Label89)
        Me.GroupBox17.Controls.Add(Me.Label63)
        Me.GroupBox17.Controls.Add(Me.CmbKZZ)
        Me.GroupBox17.Controls.Add(Me.TxtTimeJG)
        Me.GroupBox17.Controls.Add(Me.BtnReadKZ)
        Me.GroupBox17.Controls.Add(Me.Label62)
        Me.GroupBox17.Controls.Add(Me.BtnSetKZ)
        Me.GroupBox17.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(622, 369)
        Me.GroupBox17.TabIndex = 4
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "控制字"
        '
        'TxtCS
        '
        Me.TxtCS.BackColor = System.Drawing.Color.LightGray
        Me.TxtCS.Enabled = False
        Me.TxtCS.Location = New System.Drawing.Point(270, 56)
        Me.TxtCS.Name = "TxtCS"
        Me.TxtCS.Size = New System.Drawing.Size(37, 21)
        Me.TxtCS.TabIndex = 6
        Me.TxtCS.Text = "1"
        '
        'CB
        '
        Me.CB.CheckOnClick = True
        Me.CB.FormattingEnabled = True
        Me.CB.Location = New System.Drawing.Point(12, 83)
        Me.CB.MultiColumn = True
        Me.CB.Name = "CB"
        Me.CB.Size = New System.Drawing.Size(593, 260)
        Me.CB.TabIndex = 24
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(15, 28)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(77, 12)
        Me.Label89.TabIndex = 23
        Me.Label89.Text = "控制字关联："
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(191, 60)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(83, 12)
        Me.Label63.TabIndex = 5
        Me.Label63.Text = "上传次数(次):"
        '
        'CmbKZZ
        '
        Me.CmbKZZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKZZ.FormattingEnabled = True
        Me.CmbKZZ.Location = New System.Drawing.Point(96, 25)
        Me.CmbKZZ.Name = "CmbKZZ"
        Me.CmbKZZ.Size = New System.Drawing.Size(155, 20)
        Me.CmbKZZ.TabIndex = 22
        '
        'TxtTimeJG
        '
        Me.TxtTimeJG.BackColor = System.Drawing.Color.LightGray
        Me.TxtTimeJG.Enabled = False
        Me.TxtTimeJG.Location = New System.Drawing.Point(118, 56)
        Me.TxtTimeJG.Name = "TxtTimeJG"
        Me.TxtTimeJG.Size = New System.Drawing.Size(37, 21)
        Me.TxtTimeJG.TabIndex = 4
        Me.TxtTimeJG.Text = "1"
        '
        'BtnReadKZ
        '
        Me.BtnReadKZ.Location = New System.Drawing.Point(257, 22)
        Me.BtnReadKZ.Name = "BtnReadKZ"
        Me.BtnReadKZ.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadKZ.TabIndex = 20
        Me.BtnReadKZ.Text = "读取"
        Me.BtnReadKZ.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(10, 60)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(113, 12)
        Me.Label62.TabIndex = 3
        Me.Label62.Text = "上传间隔(1-250秒):"
        '
        'BtnSetKZ
        '
        Me.BtnSetKZ.Location = New System.Drawing.Point(350, 22)
        Me.BtnSetKZ.Name = "BtnSetKZ"
        Me.BtnSetKZ.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetKZ.TabIndex = 21
        Me.BtnSetKZ.Text = "设置"
        Me.BtnSetKZ.UseVisualStyleBackColor = True
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.GroupBox24)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(810, 399)
        Me.TabPage11.TabIndex = 2
        Me.TabPage11.Text = "报警上下限"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.BtnSetBJ)
        Me.GroupBox24.Controls.Add(Me.BtnReadBJ)
        Me.GroupBox24.Controls.Add(Me.GroupBox29)
        Me.GroupBox24.Controls.Add(Me.GroupBox28)
        Me.GroupBox24.Controls.Add(Me.GroupBox27)
        Me.GroupBox24.Controls.Add(Me.GroupBox30)
        Me.GroupBox24.Controls.Add(Me.GroupBox25)
        Me.GroupBox24.Controls.Add(Me.TextBox6)
        Me.GroupBox24.Controls.Add(Me.Label69)
        Me.GroupBox24.Controls.Add(Me.Label68)
        Me.GroupBox24.Controls.Add(Me.TextBox5)
        Me.GroupBox24.Controls.Add(Me.Label67)
        Me.GroupBox24.Location = New System.Drawing.Point(21, 12)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(606, 289)
        Me.GroupBox24.TabIndex = 6
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "报警上下限设置"
        '
        'BtnSetBJ
        '
        Me.BtnSetBJ.Location = New System.Drawing.Point(338, 243)
        Me.BtnSetBJ.Name = "BtnSetBJ"
        Me.BtnSetBJ.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetBJ.TabIndex = 19
        Me.BtnSetBJ.Text = "设置"
        Me.BtnSetBJ.UseVisualStyleBackColor = True
        '
        'BtnReadBJ
        '
        Me.BtnReadBJ.Location = New System.Drawing.Point(245, 243)
        Me.BtnReadBJ.Name = "BtnReadBJ"
        Me.BtnReadBJ.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadBJ.TabIndex = 18
        Me.BtnReadBJ.Text = "读取"
        Me.BtnReadBJ.UseVisualStyleBackColor = True
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.TxtBJ2)
        Me.GroupBox29.Controls.Add(Me.Label82)
        Me.GroupBox29.Controls.Add(Me.TxtBJ1)
        Me.GroupBox29.Controls.Add(Me.Label83)
        Me.GroupBox29.Controls.Add(Me.TxtBJ0)
        Me.GroupBox29.Controls.Add(Me.Label84)
        Me.GroupBox29.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(142, 95)
        Me.GroupBox29.TabIndex = 15
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "电压"
        '
        'TxtBJ2
        '
        Me.TxtBJ2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ2.Location = New System.Drawing.Point(81, 63)
        Me.TxtBJ2.Name = "TxtBJ2"
        Me.TxtBJ2.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ2.TabIndex = 9
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(6, 67)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(77, 12)
        Me.Label82.TabIndex = 8
        Me.Label82.Text = "C相电压(V)："
        '
        'TxtBJ1
        '
        Me.TxtBJ1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ1.Location = New System.Drawing.Point(81, 39)
        Me.TxtBJ1.Name = "TxtBJ1"
        Me.TxtBJ1.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ1.TabIndex = 6
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(6, 43)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(77, 12)
        Me.Label83.TabIndex = 5
        Me.Label83.Text = "B相电压(V)："
        '
        'TxtBJ0
        '
        Me.TxtBJ0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ0.Location = New System.Drawing.Point(81, 13)
        Me.TxtBJ0.Name = "TxtBJ0"
        Me.TxtBJ0.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ0.TabIndex = 3
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(6, 17)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(77, 12)
        Me.Label84.TabIndex = 2
        Me.Label84.Text = "A相电压(V)："
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.TxtBJ26)
        Me.GroupBox28.Controls.Add(Me.TxtBJ23)
        Me.GroupBox28.Controls.Add(Me.Label79)
        Me.GroupBox28.Controls.Add(Me.TxtBJ25)
        Me.GroupBox28.Controls.Add(Me.TxtBJ22)
        Me.GroupBox28.Controls.Add(Me.Label80)
        Me.GroupBox28.Controls.Add(Me.TxtBJ24)
        Me.GroupBox28.Controls.Add(Me.TxtBJ21)
        Me.GroupBox28.Controls.Add(Me.Label81)
        Me.GroupBox28.Location = New System.Drawing.Point(250, 129)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(196, 99)
        Me.GroupBox28.TabIndex = 14
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "第4路电流"
        '
        'TxtBJ26
        '
        Me.TxtBJ26.BackColor = System.Drawing.Color.Yellow
        Me.TxtBJ26.Location = New System.Drawing.Point(137, 67)
        Me.TxtBJ26.Name = "TxtBJ26"
        Me.TxtBJ26.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ26.TabIndex = 10
        '
        'TxtBJ23
        '
        Me.TxtBJ23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ23.Location = New System.Drawing.Point(81, 67)
        Me.TxtBJ23.Name = "TxtBJ23"
        Me.TxtBJ23.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ23.TabIndex = 9
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(6, 71)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(77, 12)
        Me.Label79.TabIndex = 8
        Me.Label79.Text = "C相电流(A)："
        '
        'TxtBJ25
        '
        Me.TxtBJ25.BackColor = System.Drawing.Color.Yellow
        Me.TxtBJ25.Location = New System.Drawing.Point(137, 40)
        Me.TxtBJ25.Name = "TxtBJ25"
        Me.TxtBJ25.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ25.TabIndex = 7
        '
        'TxtBJ22
        '
        Me.TxtBJ22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ22.Location = New System.Drawing.Point(81, 40)
        Me.TxtBJ22.Name = "TxtBJ22"
        Me.TxtBJ22.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ22.TabIndex = 6
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(6, 44)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(77, 12)
        Me.Label80.TabIndex = 5
        Me.Label80.Text = "B相电流(A)："
        '
        'TxtBJ24
        '
        Me.TxtBJ24.BackColor = System.Drawing.Color.Yellow
        Me.TxtBJ24.Location = New System.Drawing.Point(137, 13)
        Me.TxtBJ24.Name = "TxtBJ24"
        Me.TxtBJ24.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ24.TabIndex = 4
        '
        'TxtBJ21
        '
        Me.TxtBJ21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ21.Location = New System.Drawing.Point(81, 13)
        Me.TxtBJ21.Name = "TxtBJ21"
        Me.TxtBJ21.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ21.TabIndex = 3
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(6, 17)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(77, 12)
        Me.Label81.TabIndex = 2
        Me.Label81.Text = "A相电流(A)："
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.TxtBJ20)
        Me.GroupBox27.Controls.Add(Me.TxtBJ17)
        Me.GroupBox27.Controls.Add(Me.Label76)
        Me.GroupBox27.Controls.Add(Me.TxtBJ19)
        Me.GroupBox27.Controls.Add(Me.TxtBJ16)
        Me.GroupBox27.Controls.Add(Me.Label77)
        Me.GroupBox27.Controls.Add(Me.TxtBJ18)
        Me.GroupBox27.Controls.Add(Me.TxtBJ15)
        Me.GroupBox27.Controls.Add(Me.Label78)
        Me.GroupBox27.Location = New System.Drawing.Point(17, 128)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(196, 99)
        Me.GroupBox27.TabIndex = 13
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "第3路电流"
        '
        'TxtBJ20
        '
        Me.TxtBJ20.BackColor = System.Drawing.Color.Yellow
        Me.TxtBJ20.Location = New System.Drawing.Point(137, 67)
        Me.TxtBJ20.Name = "TxtBJ20"
        Me.TxtBJ20.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ20.TabIndex = 10
        '
        'TxtBJ17
        '
        Me.TxtBJ17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ17.Location = New System.Drawing.Point(81, 67)
        Me.TxtBJ17.Name = "TxtBJ17"
        Me.TxtBJ17.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ17.TabIndex = 9
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(6, 71)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(77, 12)
        Me.Label76.TabIndex = 8
        Me.Label76.Text = "C相电流(A)："
        '
        'TxtBJ19
        '
        Me.TxtBJ19.BackColor = System.Drawing.Color.Yellow
        Me.TxtBJ19.Location = New System.Drawing.Point(137, 40)
        Me.TxtBJ19.Name = "TxtBJ19"
        Me.TxtBJ19.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ19.TabIndex = 7
        '
        'TxtBJ16
        '
        Me.TxtBJ16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ16.Location = New System.Drawing.Point(81, 40)
        Me.TxtBJ16.Name = "TxtBJ16"
        Me.TxtBJ16.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ16.TabIndex = 6
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(6, 44)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(77, 12)
        Me.Label77.TabIndex = 5
        Me.Label77.Text = "B相电流(A)："
        '
        'TxtBJ18
        '
        Me.TxtBJ18.BackColor = System.Drawing.Color.Yellow
        Me.TxtBJ18.Location = New System.Drawing.Point(137, 13)
        Me.TxtBJ18.Name = "TxtBJ18"
        Me.TxtBJ18.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ18.TabIndex = 4
        '
        'TxtBJ15
        '
        Me.TxtBJ15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ15.Location = New System.Drawing.Point(81, 13)
        Me.TxtBJ15.Name = "TxtBJ15"
        Me.TxtBJ15.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ15.TabIndex = 3
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(6, 17)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(77, 12)
        Me.Label78.TabIndex = 2
        Me.Label78.Text = "A相电流(A)："
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.TxtBJ14)
        Me.GroupBox30.Controls.Add(Me.TxtBJ11)
        Me.GroupBox30.Controls.Add(Me.Label64)
        Me.GroupBox30.Controls.Add(Me.TxtBJ13)
        Me.GroupBox30.Controls.Add(Me.TxtBJ10)
        Me.GroupBox30.Controls.Add(Me.Label65)
        Me.GroupBox30.Controls.Add(Me.TxtBJ12)
        Me.GroupBox30.Controls.Add(Me.TxtBJ9)
        Me.GroupBox30.Controls.Add(Me.Label66)
        Me.GroupBox30.Location = New System.Drawing.Point(390, 10)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(196, 99)
        Me.GroupBox30.TabIndex = 12
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "第2路电流"
        '
        'TxtBJ14
        '
        Me.TxtBJ14.BackColor = System.Drawing.Color.Yellow
        Me.TxtBJ14.Location = New System.Drawing.Point(137, 67)
        Me.TxtBJ14.Name = "TxtBJ14"
        Me.TxtBJ14.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ14.TabIndex = 10
        '
        'TxtBJ11
        '
        Me.TxtBJ11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ11.Location = New System.Drawing.Point(81, 67)
        Me.TxtBJ11.Name = "TxtBJ11"
        Me.TxtBJ11.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ11.TabIndex = 9
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(6, 71)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(77, 12)
        Me.Label64.TabIndex = 8
        Me.Label64.Text = "C相电流(A)："
        '
        'TxtBJ13
        '
        Me.TxtBJ13.BackColor = System.Drawing.Color.Yellow
        Me.TxtBJ13.Location = New System.Drawing.Point(137, 40)
        Me.TxtBJ13.Name = "TxtBJ13"
        Me.TxtBJ13.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ13.TabIndex = 7
        '
        'TxtBJ10
        '
        Me.TxtBJ10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ10.Location = New System.Drawing.Point(81, 40)
        Me.TxtBJ10.Name = "TxtBJ10"
        Me.TxtBJ10.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ10.TabIndex = 6
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(6, 44)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(77, 12)
        Me.Label65.TabIndex = 5
        Me.Label65.Text = "B相电流(A)："
        '
        'TxtBJ12
        '
        Me.TxtBJ12.BackColor = System.Drawing.Color.Yellow
        Me.TxtBJ12.Location = New System.Drawing.Point(137, 13)
        Me.TxtBJ12.Name = "TxtBJ12"
        Me.TxtBJ12.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ12.TabIndex = 4
        '
        'TxtBJ9
        '
        Me.TxtBJ9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ9.Location = New System.Drawing.Point(81, 13)
        Me.TxtBJ9.Name = "TxtBJ9"
        Me.TxtBJ9.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ9.TabIndex = 3
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(6, 17)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(77, 12)
        Me.Label66.TabIndex = 2
        Me.Label66.Text = "A相电流(A)："
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.TxtBJ8)
        Me.GroupBox25.Controls.Add(Me.TxtBJ5)
        Me.GroupBox25.Controls.Add(Me.Label72)
        Me.GroupBox25.Controls.Add(Me.TxtBJ7)
        Me.GroupBox25.Controls.Add(Me.TxtBJ4)
        Me.GroupBox25.Controls.Add(Me.Label71)
        Me.GroupBox25.Controls.Add(Me.TxtBJ6)
        Me.GroupBox25.Controls.Add(Me.TxtBJ3)
        Me.GroupBox25.Controls.Add(Me.Label70)
        Me.GroupBox25.Location = New System.Drawing.Point(171, 10)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(196, 99)
        Me.GroupBox25.TabIndex = 11
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "第1路电流"
        '
        'TxtBJ8
        '
        Me.TxtBJ8.BackColor = System.Drawing.Color.Yellow
        Me.TxtBJ8.Location = New System.Drawing.Point(137, 67)
        Me.TxtBJ8.Name = "TxtBJ8"
        Me.TxtBJ8.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ8.TabIndex = 10
        '
        'TxtBJ5
        '
        Me.TxtBJ5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ5.Location = New System.Drawing.Point(81, 67)
        Me.TxtBJ5.Name = "TxtBJ5"
        Me.TxtBJ5.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ5.TabIndex = 9
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(6, 71)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(77, 12)
        Me.Label72.TabIndex = 8
        Me.Label72.Text = "C相电流(A)："
        '
        'TxtBJ7
        '
        Me.TxtBJ7.BackColor = System.Drawing.Color.Yellow
        Me.TxtBJ7.Location = New System.Drawing.Point(137, 40)
        Me.TxtBJ7.Name = "TxtBJ7"
        Me.TxtBJ7.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ7.TabIndex = 7
        '
        'TxtBJ4
        '
        Me.TxtBJ4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ4.Location = New System.Drawing.Point(81, 40)
        Me.TxtBJ4.Name = "TxtBJ4"
        Me.TxtBJ4.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ4.TabIndex = 6
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(6, 44)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(77, 12)
        Me.Label71.TabIndex = 5
        Me.Label71.Text = "B相电流(A)："
        '
        'TxtBJ6
        '
        Me.TxtBJ6.BackColor = System.Drawing.Color.Yellow
        Me.TxtBJ6.Location = New System.Drawing.Point(137, 13)
        Me.TxtBJ6.Name = "TxtBJ6"
        Me.TxtBJ6.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ6.TabIndex = 4
        '
        'TxtBJ3
        '
        Me.TxtBJ3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBJ3.Location = New System.Drawing.Point(81, 13)
        Me.TxtBJ3.Name = "TxtBJ3"
        Me.TxtBJ3.Size = New System.Drawing.Size(50, 21)
        Me.TxtBJ3.TabIndex = 3
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(6, 17)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(77, 12)
        Me.Label70.TabIndex = 2
        Me.Label70.Text = "A相电流(A)："
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.Yellow
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox6.Location = New System.Drawing.Point(158, 248)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(39, 14)
        Me.TextBox6.TabIndex = 10
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(123, 249)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(41, 12)
        Me.Label69.TabIndex = 9
        Me.Label69.Text = "下限："
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label68.Location = New System.Drawing.Point(43, 23)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(0, 12)
        Me.Label68.TabIndex = 8
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox5.Location = New System.Drawing.Point(55, 247)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(39, 14)
        Me.TextBox5.TabIndex = 7
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(20, 248)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(41, 12)
        Me.Label67.TabIndex = 6
        Me.Label67.Text = "上限："
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.GroupBox7)
        Me.TabPage12.Controls.Add(Me.GroupBox19)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(810, 399)
        Me.TabPage12.TabIndex = 3
        Me.TabPage12.Text = "开关量输入状态"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Button2)
        Me.GroupBox7.Controls.Add(Me.ChkData13)
        Me.GroupBox7.Controls.Add(Me.ChkData12)
        Me.GroupBox7.Controls.Add(Me.GroupBox20)
        Me.GroupBox7.Location = New System.Drawing.Point(5, 12)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(364, 221)
        Me.GroupBox7.TabIndex = 9
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "多路开关量输入状态"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(142, 173)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(97, 34)
        Me.Button2.TabIndex = 21
        Me.Button2.Text = "读取"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ChkData13
        '
        Me.ChkData13.AutoSize = True
        Me.ChkData13.Location = New System.Drawing.Point(15, 151)
        Me.ChkData13.Name = "ChkData13"
        Me.ChkData13.Size = New System.Drawing.Size(306, 16)
        Me.ChkData13.TabIndex = 14
        Me.ChkData13.Text = "SPD防雷脱扣器，勾选表示：吸合；不勾选表示断开。"
        Me.ChkData13.UseVisualStyleBackColor = True
        '
        'ChkData12
        '
        Me.ChkData12.AutoSize = True
        Me.ChkData12.Location = New System.Drawing.Point(15, 119)
        Me.ChkData12.Name = "ChkData12"
        Me.ChkData12.Size = New System.Drawing.Size(324, 16)
        Me.ChkData12.TabIndex = 13
        Me.ChkData12.Text = "市电油机状态指示，勾选表示：市电；不勾选表示：油机"
        Me.ChkData12.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.ChkData11)
        Me.GroupBox20.Controls.Add(Me.ChkData10)
        Me.GroupBox20.Controls.Add(Me.ChkData9)
        Me.GroupBox20.Controls.Add(Me.ChkData8)
        Me.GroupBox20.Controls.Add(Me.ChkData7)
        Me.GroupBox20.Controls.Add(Me.ChkData6)
        Me.GroupBox20.Controls.Add(Me.ChkData5)
        Me.GroupBox20.Controls.Add(Me.ChkData4)
        Me.GroupBox20.Controls.Add(Me.ChkData3)
        Me.GroupBox20.Controls.Add(Me.ChkData2)
        Me.GroupBox20.Controls.Add(Me.ChkData1)
        Me.GroupBox20.Controls.Add(Me.ChkData0)
        Me.GroupBox20.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox20.Name = "GroupBox20"
    End Sub

End Class
