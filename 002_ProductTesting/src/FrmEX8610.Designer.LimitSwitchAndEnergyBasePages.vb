Partial Class FrmEX8610
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEX8610))
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(138, 20)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(17, 12)
        Me.Label73.TabIndex = 15
        Me.Label73.Text = "月"
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(32, 16)
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(33, 21)
        Me.TxtYear.TabIndex = 12
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(64, 20)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(17, 12)
        Me.Label74.TabIndex = 13
        Me.Label74.Text = "年"
        '
        'GclearDN
        '
        Me.GclearDN.Controls.Add(Me.LblClearDN7)
        Me.GclearDN.Controls.Add(Me.LblClearDN6)
        Me.GclearDN.Controls.Add(Me.LblClearDN5)
        Me.GclearDN.Controls.Add(Me.LblClearDN4)
        Me.GclearDN.Controls.Add(Me.LblClearDN3)
        Me.GclearDN.Controls.Add(Me.LblClearDN2)
        Me.GclearDN.Controls.Add(Me.LblClearDN1)
        Me.GclearDN.Controls.Add(Me.LblClearDN0)
        Me.GclearDN.Enabled = False
        Me.GclearDN.Location = New System.Drawing.Point(395, 49)
        Me.GclearDN.Name = "GclearDN"
        Me.GclearDN.Size = New System.Drawing.Size(242, 61)
        Me.GclearDN.TabIndex = 67
        Me.GclearDN.TabStop = False
        Me.GclearDN.Text = "清除电能"
        '
        'LblClearDN7
        '
        Me.LblClearDN7.AutoSize = True
        Me.LblClearDN7.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblClearDN7.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN7.Location = New System.Drawing.Point(6, 236)
        Me.LblClearDN7.Name = "LblClearDN7"
        Me.LblClearDN7.Size = New System.Drawing.Size(105, 14)
        Me.LblClearDN7.TabIndex = 7
        Me.LblClearDN7.TabStop = True
        Me.LblClearDN7.Text = "清除净无功电能"
        '
        'LblClearDN6
        '
        Me.LblClearDN6.AutoSize = True
        Me.LblClearDN6.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblClearDN6.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN6.Location = New System.Drawing.Point(6, 206)
        Me.LblClearDN6.Name = "LblClearDN6"
        Me.LblClearDN6.Size = New System.Drawing.Size(147, 14)
        Me.LblClearDN6.TabIndex = 6
        Me.LblClearDN6.TabStop = True
        Me.LblClearDN6.Text = "清除绝对值和无功电能"
        '
        'LblClearDN5
        '
        Me.LblClearDN5.AutoSize = True
        Me.LblClearDN5.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblClearDN5.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN5.Location = New System.Drawing.Point(6, 176)
        Me.LblClearDN5.Name = "LblClearDN5"
        Me.LblClearDN5.Size = New System.Drawing.Size(105, 14)
        Me.LblClearDN5.TabIndex = 5
        Me.LblClearDN5.TabStop = True
        Me.LblClearDN5.Text = "清除净有功电能"
        '
        'LblClearDN4
        '
        Me.LblClearDN4.AutoSize = True
        Me.LblClearDN4.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblClearDN4.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN4.Location = New System.Drawing.Point(6, 146)
        Me.LblClearDN4.Name = "LblClearDN4"
        Me.LblClearDN4.Size = New System.Drawing.Size(147, 14)
        Me.LblClearDN4.TabIndex = 4
        Me.LblClearDN4.TabStop = True
        Me.LblClearDN4.Text = "清除绝对值和有功电能"
        '
        'LblClearDN3
        '
        Me.LblClearDN3.AutoSize = True
        Me.LblClearDN3.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN3.Location = New System.Drawing.Point(6, 116)
        Me.LblClearDN3.Name = "LblClearDN3"
        Me.LblClearDN3.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN3.TabIndex = 3
        Me.LblClearDN3.TabStop = True
        Me.LblClearDN3.Text = "清除反向无功电能"
        '
        'LblClearDN2
        '
        Me.LblClearDN2.AutoSize = True
        Me.LblClearDN2.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN2.Location = New System.Drawing.Point(6, 86)
        Me.LblClearDN2.Name = "LblClearDN2"
        Me.LblClearDN2.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN2.TabIndex = 2
        Me.LblClearDN2.TabStop = True
        Me.LblClearDN2.Text = "清除正向无功电能"
        '
        'LblClearDN1
        '
        Me.LblClearDN1.AutoSize = True
        Me.LblClearDN1.Enabled = False
        Me.LblClearDN1.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN1.Location = New System.Drawing.Point(120, 25)
        Me.LblClearDN1.Name = "LblClearDN1"
        Me.LblClearDN1.Size = New System.Drawing.Size(91, 14)
        Me.LblClearDN1.TabIndex = 1
        Me.LblClearDN1.TabStop = True
        Me.LblClearDN1.Text = "清除费率电量"
        '
        'LblClearDN0
        '
        Me.LblClearDN0.AutoSize = True
        Me.LblClearDN0.Enabled = False
        Me.LblClearDN0.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN0.Location = New System.Drawing.Point(6, 26)
        Me.LblClearDN0.Name = "LblClearDN0"
        Me.LblClearDN0.Size = New System.Drawing.Size(91, 14)
        Me.LblClearDN0.TabIndex = 0
        Me.LblClearDN0.TabStop = True
        Me.LblClearDN0.Text = "清除常规电量"
        '
        'PElec
        '
        Me.PElec.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PElec.Controls.Add(Me.BtnClearElec)
        Me.PElec.Controls.Add(Me.BtnReadDND)
        Me.PElec.Controls.Add(Me.CmbDNType)
        Me.PElec.Controls.Add(Me.LblDNType)
        Me.PElec.Controls.Add(Me.TxtSetDND0)
        Me.PElec.Controls.Add(Me.LblDN2)
        Me.PElec.Controls.Add(Me.TxtSetDND5)
        Me.PElec.Controls.Add(Me.LblDN1)
        Me.PElec.Controls.Add(Me.LblDN3)
        Me.PElec.Controls.Add(Me.TxtSetDND1)
        Me.PElec.Controls.Add(Me.LblDN0)
        Me.PElec.Controls.Add(Me.LblDN5)
        Me.PElec.Controls.Add(Me.TxtSetDND2)
        Me.PElec.Controls.Add(Me.TxtSetDND4)
        Me.PElec.Controls.Add(Me.TxtSetDND3)
        Me.PElec.Controls.Add(Me.LblDN4)
        Me.PElec.Enabled = False
        Me.PElec.Location = New System.Drawing.Point(12, 49)
        Me.PElec.Name = "PElec"
        Me.PElec.Size = New System.Drawing.Size(367, 255)
        Me.PElec.TabIndex = 8
        '
        'BtnClearElec
        '
        Me.BtnClearElec.Location = New System.Drawing.Point(205, 207)
        Me.BtnClearElec.Name = "BtnClearElec"
        Me.BtnClearElec.Size = New System.Drawing.Size(110, 34)
        Me.BtnClearElec.TabIndex = 68
        Me.BtnClearElec.Text = "设定"
        Me.BtnClearElec.UseVisualStyleBackColor = True
        '
        'BtnReadDND
        '
        Me.BtnReadDND.Location = New System.Drawing.Point(76, 207)
        Me.BtnReadDND.Name = "BtnReadDND"
        Me.BtnReadDND.Size = New System.Drawing.Size(110, 34)
        Me.BtnReadDND.TabIndex = 59
        Me.BtnReadDND.Text = "读取"
        Me.BtnReadDND.UseVisualStyleBackColor = True
        '
        'CmbDNType
        '
        Me.CmbDNType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDNType.FormattingEnabled = True
        Me.CmbDNType.Location = New System.Drawing.Point(104, 3)
        Me.CmbDNType.Name = "CmbDNType"
        Me.CmbDNType.Size = New System.Drawing.Size(129, 20)
        Me.CmbDNType.TabIndex = 70
        '
        'LblDNType
        '
        Me.LblDNType.AutoSize = True
        Me.LblDNType.Location = New System.Drawing.Point(45, 7)
        Me.LblDNType.Name = "LblDNType"
        Me.LblDNType.Size = New System.Drawing.Size(65, 12)
        Me.LblDNType.TabIndex = 69
        Me.LblDNType.Text = "电能类型："
        '
        'TxtSetDND0
        '
        Me.TxtSetDND0.Location = New System.Drawing.Point(170, 29)
        Me.TxtSetDND0.Name = "TxtSetDND0"
        Me.TxtSetDND0.Size = New System.Drawing.Size(143, 21)
        Me.TxtSetDND0.TabIndex = 47
        '
        'LblDN2
        '
        Me.LblDN2.AutoSize = True
        Me.LblDN2.Location = New System.Drawing.Point(24, 87)
        Me.LblDN2.Name = "LblDN2"
        Me.LblDN2.Size = New System.Drawing.Size(131, 12)
        Me.LblDN2.TabIndex = 70
        Me.LblDN2.Text = "正向无功电能(kvarh)："
        '
        'TxtSetDND5
        '
        Me.TxtSetDND5.Location = New System.Drawing.Point(170, 167)
        Me.TxtSetDND5.Name = "TxtSetDND5"
        Me.TxtSetDND5.Size = New System.Drawing.Size(143, 21)
        Me.TxtSetDND5.TabIndex = 80
        '
        'LblDN1
        '
        Me.LblDN1.AutoSize = True
        Me.LblDN1.Location = New System.Drawing.Point(36, 60)
        Me.LblDN1.Name = "LblDN1"
        Me.LblDN1.Size = New System.Drawing.Size(119, 12)
        Me.LblDN1.TabIndex = 67
        Me.LblDN1.Text = "反向有功电能(kWh)："
        '
        'LblDN3
        '
        Me.LblDN3.AutoSize = True
        Me.LblDN3.Location = New System.Drawing.Point(24, 114)
        Me.LblDN3.Name = "LblDN3"
        Me.LblDN3.Size = New System.Drawing.Size(131, 12)
        Me.LblDN3.TabIndex = 73
        Me.LblDN3.Text = "反向无功电能(kvarh)："
        '
        'TxtSetDND1
        '
        Me.TxtSetDND1.Location = New System.Drawing.Point(170, 56)
        Me.TxtSetDND1.Name = "TxtSetDND1"
        Me.TxtSetDND1.Size = New System.Drawing.Size(143, 21)
        Me.TxtSetDND1.TabIndex = 68
        '
        'LblDN0
        '
        Me.LblDN0.AutoSize = True
        Me.LblDN0.Location = New System.Drawing.Point(36, 33)
        Me.LblDN0.Name = "LblDN0"
        Me.LblDN0.Size = New System.Drawing.Size(119, 12)
        Me.LblDN0.TabIndex = 46
        Me.LblDN0.Text = "正向有功电能(kWh)："
        '
        'LblDN5
        '
        Me.LblDN5.AutoSize = True
        Me.LblDN5.Location = New System.Drawing.Point(48, 171)
        Me.LblDN5.Name = "LblDN5"
        Me.LblDN5.Size = New System.Drawing.Size(107, 12)
        Me.LblDN5.TabIndex = 79
        Me.LblDN5.Text = "总无功电度(kWh)："
        '
        'TxtSetDND2
        '
        Me.TxtSetDND2.Location = New System.Drawing.Point(170, 83)
        Me.TxtSetDND2.Name = "TxtSetDND2"
        Me.TxtSetDND2.Size = New System.Drawing.Size(143, 21)
        Me.TxtSetDND2.TabIndex = 71
        '
        'TxtSetDND4
        '
        Me.TxtSetDND4.Location = New System.Drawing.Point(170, 137)
        Me.TxtSetDND4.Name = "TxtSetDND4"
        Me.TxtSetDND4.Size = New System.Drawing.Size(143, 21)
        Me.TxtSetDND4.TabIndex = 77
        '
        'TxtSetDND3
        '
        Me.TxtSetDND3.Location = New System.Drawing.Point(170, 110)
        Me.TxtSetDND3.Name = "TxtSetDND3"
        Me.TxtSetDND3.Size = New System.Drawing.Size(143, 21)
        Me.TxtSetDND3.TabIndex = 74
        '
        'LblDN4
        '
        Me.LblDN4.AutoSize = True
        Me.LblDN4.Location = New System.Drawing.Point(46, 141)
        Me.LblDN4.Name = "LblDN4"
        Me.LblDN4.Size = New System.Drawing.Size(107, 12)
        Me.LblDN4.TabIndex = 76
        Me.LblDN4.Text = "总有功电度(kWh)："
        '
        'BtnSetPWD
        '
        Me.BtnSetPWD.Location = New System.Drawing.Point(293, 20)
        Me.BtnSetPWD.Name = "BtnSetPWD"
        Me.BtnSetPWD.Size = New System.Drawing.Size(48, 23)
        Me.BtnSetPWD.TabIndex = 6
        Me.BtnSetPWD.Text = "设置"
        Me.BtnSetPWD.UseVisualStyleBackColor = True
        '
        'TxtPWD
        '
        Me.TxtPWD.Location = New System.Drawing.Point(177, 21)
        Me.TxtPWD.Name = "TxtPWD"
        Me.TxtPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPWD.Size = New System.Drawing.Size(110, 21)
        Me.TxtPWD.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "请输入设置电能时所需密码："
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.GKG)
        Me.TabPage7.Location = New System.Drawing.Point(4, 21)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(828, 420)
        Me.TabPage7.TabIndex = 2
        Me.TabPage7.Text = "开关量测试"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'GKG
        '
        Me.GKG.Controls.Add(Me.GroupBox22)
        Me.GKG.Controls.Add(Me.GroupBox23)
        Me.GKG.Controls.Add(Me.GkgOut1)
        Me.GKG.Controls.Add(Me.Button3)
        Me.GKG.Controls.Add(Me.GKGOut)
        Me.GKG.Controls.Add(Me.GKGIN)
        Me.GKG.Location = New System.Drawing.Point(24, 12)
        Me.GKG.Name = "GKG"
        Me.GKG.Size = New System.Drawing.Size(753, 348)
        Me.GKG.TabIndex = 2
        Me.GKG.TabStop = False
        Me.GKG.Text = "开关测试"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.Label94)
        Me.GroupBox22.Controls.Add(Me.Label200)
        Me.GroupBox22.Controls.Add(Me.PINOff6)
        Me.GroupBox22.Controls.Add(Me.PINOn6)
        Me.GroupBox22.Controls.Add(Me.PINOn7)
        Me.GroupBox22.Controls.Add(Me.PINOff7)
        Me.GroupBox22.Location = New System.Drawing.Point(377, 109)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(346, 85)
        Me.GroupBox22.TabIndex = 63
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "开关量输入状态"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(170, 33)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(29, 12)
        Me.Label94.TabIndex = 62
        Me.Label94.Text = "DI7:"
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Location = New System.Drawing.Point(15, 33)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(29, 12)
        Me.Label200.TabIndex = 60
        Me.Label200.Text = "DI6:"
        '
        'PINOff6
        '
        Me.PINOff6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PINOff6.Image = CType(resources.GetObject("PINOff6.Image"), System.Drawing.Image)
        Me.PINOff6.Location = New System.Drawing.Point(48, 33)
        Me.PINOff6.Name = "PINOff6"
        Me.PINOff6.Size = New System.Drawing.Size(55, 23)
        Me.PINOff6.TabIndex = 61
        Me.PINOff6.TabStop = False
        Me.PINOff6.Visible = False
        '
        'PINOn6
        '
        Me.PINOn6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PINOn6.Image = CType(resources.GetObject("PINOn6.Image"), System.Drawing.Image)
        Me.PINOn6.Location = New System.Drawing.Point(48, 33)
        Me.PINOn6.Name = "PINOn6"
        Me.PINOn6.Size = New System.Drawing.Size(55, 23)
        Me.PINOn6.TabIndex = 66
        Me.PINOn6.TabStop = False
        Me.PINOn6.Visible = False
        '
        'PINOn7
        '
        Me.PINOn7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PINOn7.Image = CType(resources.GetObject("PINOn7.Image"), System.Drawing.Image)
        Me.PINOn7.Location = New System.Drawing.Point(205, 33)
        Me.PINOn7.Name = "PINOn7"
        Me.PINOn7.Size = New System.Drawing.Size(55, 23)
        Me.PINOn7.TabIndex = 67
        Me.PINOn7.TabStop = False
        Me.PINOn7.Visible = False
        '
        'PINOff7
        '
        Me.PINOff7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PINOff7.Image = CType(resources.GetObject("PINOff7.Image"), System.Drawing.Image)
        Me.PINOff7.Location = New System.Drawing.Point(205, 33)
        Me.PINOff7.Name = "PINOff7"
        Me.PINOff7.Size = New System.Drawing.Size(55, 23)
        Me.PINOff7.TabIndex = 63
        Me.PINOff7.TabStop = False
        Me.PINOff7.Visible = False
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.Label201)
        Me.GroupBox23.Controls.Add(Me.Label202)
        Me.GroupBox23.Controls.Add(Me.PINOff4)
        Me.GroupBox23.Controls.Add(Me.PINOff5)
        Me.GroupBox23.Controls.Add(Me.PINOn4)
        Me.GroupBox23.Controls.Add(Me.PINOn5)
        Me.GroupBox23.Location = New System.Drawing.Point(379, 20)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(346, 83)
        Me.GroupBox23.TabIndex = 62
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "开关量输入状态"
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Location = New System.Drawing.Point(168, 37)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(29, 12)
        Me.Label201.TabIndex = 58
        Me.Label201.Text = "DI5:"
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.Location = New System.Drawing.Point(13, 37)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(29, 12)
        Me.Label202.TabIndex = 56
        Me.Label202.Text = "DI4:"
        '
        'PINOff4
        '
        Me.PINOff4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOff4.Image = CType(resources.GetObject("PINOff4.Image"), System.Drawing.Image)
        Me.PINOff4.Location = New System.Drawing.Point(48, 37)
        Me.PINOff4.Name = "PINOff4"
        Me.PINOff4.Size = New System.Drawing.Size(55, 23)
        Me.PINOff4.TabIndex = 57
        Me.PINOff4.TabStop = False
        Me.PINOff4.Visible = False
        '
        'PINOff5
        '
        Me.PINOff5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOff5.Image = CType(resources.GetObject("PINOff5.Image"), System.Drawing.Image)
        Me.PINOff5.Location = New System.Drawing.Point(203, 37)
        Me.PINOff5.Name = "PINOff5"
        Me.PINOff5.Size = New System.Drawing.Size(55, 23)
        Me.PINOff5.TabIndex = 59
        Me.PINOff5.TabStop = False
        Me.PINOff5.Visible = False
        '
        'PINOn4
        '
        Me.PINOn4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOn4.Image = CType(resources.GetObject("PINOn4.Image"), System.Drawing.Image)
        Me.PINOn4.Location = New System.Drawing.Point(48, 37)
        Me.PINOn4.Name = "PINOn4"
        Me.PINOn4.Size = New System.Drawing.Size(55, 23)
        Me.PINOn4.TabIndex = 64
        Me.PINOn4.TabStop = False
        Me.PINOn4.Visible = False
        '
        'PINOn5
        '
        Me.PINOn5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOn5.Image = CType(resources.GetObject("PINOn5.Image"), System.Drawing.Image)
        Me.PINOn5.Location = New System.Drawing.Point(203, 37)
        Me.PINOn5.Name = "PINOn5"
        Me.PINOn5.Size = New System.Drawing.Size(55, 23)
        Me.PINOn5.TabIndex = 65
        Me.PINOn5.TabStop = False
        Me.PINOn5.Visible = False
        '
        'GkgOut1
        '
        Me.GkgOut1.Controls.Add(Me.Label23)
        Me.GkgOut1.Controls.Add(Me.Label22)
        Me.GkgOut1.Controls.Add(Me.PINOn2)
        Me.GkgOut1.Controls.Add(Me.PINOff2)
        Me.GkgOut1.Controls.Add(Me.PINOn3)
        Me.GkgOut1.Controls.Add(Me.PINOff3)
        Me.GkgOut1.Location = New System.Drawing.Point(6, 109)
        Me.GkgOut1.Name = "GkgOut1"
        Me.GkgOut1.Size = New System.Drawing.Size(346, 85)
        Me.GkgOut1.TabIndex = 61
        Me.GkgOut1.TabStop = False
        Me.GkgOut1.Text = "开关量输入状态"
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
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(328, 309)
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
        Me.GKGOut.Controls.Add(Me.POutOn1)
        Me.GKGOut.Controls.Add(Me.POutOff1)
        Me.GKGOut.Controls.Add(Me.POutOn0)
        Me.GKGOut.Controls.Add(Me.POutOff0)
        Me.GKGOut.Location = New System.Drawing.Point(208, 204)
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
        Me.GKGIN.Controls.Add(Me.PINOn1)
        Me.GKGIN.Controls.Add(Me.PINOff0)
        Me.GKGIN.Controls.Add(Me.PINOff1)
        Me.GKGIN.Controls.Add(Me.PINOn0)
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
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox30)
        Me.TabPage6.Controls.Add(Me.fraRelay5)
        Me.TabPage6.Controls.Add(Me.BtnSetJDQ)
        Me.TabPage6.Controls.Add(Me.BtnReadJDQ)
        Me.TabPage6.Controls.Add(Me.fraRelay11)
        Me.TabPage6.Controls.Add(Me.fraRelay10)
        Me.TabPage6.Controls.Add(Me.fraRelay9)
        Me.TabPage6.Controls.Add(Me.fraRelay8)
        Me.TabPage6.Controls.Add(Me.fraRelay7)
        Me.TabPage6.Controls.Add(Me.fraRelay6)
        Me.TabPage6.Controls.Add(Me.fraRelay4)
        Me.TabPage6.Controls.Add(Me.fraRelay3)
        Me.TabPage6.Controls.Add(Me.fraRelay2)
        Me.TabPage6.Controls.Add(Me.fraRelay1)
        Me.TabPage6.Controls.Add(Me.fraRelay0)
        Me.TabPage6.Controls.Add(Me.fraRelay12)
        Me.TabPage6.Location = New System.Drawing.Point(4, 21)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(828, 420)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "越限控制"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.CmbJDQ)
        Me.GroupBox30.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(110, 46)
        Me.GroupBox30.TabIndex = 102
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "继电器选择"
        '
        'CmbJDQ
        '
        Me.CmbJDQ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJDQ.FormattingEnabled = True
        Me.CmbJDQ.Location = New System.Drawing.Point(5, 18)
        Me.CmbJDQ.Name = "CmbJDQ"
        Me.CmbJDQ.Size = New System.Drawing.Size(102, 20)
        Me.CmbJDQ.TabIndex = 2
        '
        'fraRelay5
        '
        Me.fraRelay5.Controls.Add(Me.TxtMCtimer0)
        Me.fraRelay5.Controls.Add(Me.Label10)
        Me.fraRelay5.Location = New System.Drawing.Point(150, 81)
        Me.fraRelay5.Name = "fraRelay5"
        Me.fraRelay5.Size = New System.Drawing.Size(125, 46)
        Me.fraRelay5.TabIndex = 101
        Me.fraRelay5.TabStop = False
        Me.fraRelay5.Text = "脉冲宽度"
        '
        'TxtMCtimer0
        '
        Me.TxtMCtimer0.Location = New System.Drawing.Point(6, 15)
        Me.TxtMCtimer0.Name = "TxtMCtimer0"
        Me.TxtMCtimer0.Size = New System.Drawing.Size(42, 21)
        Me.TxtMCtimer0.TabIndex = 11
        Me.TxtMCtimer0.Text = "1"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(46, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 12)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "(0.2～25)秒"
        '
        'BtnSetJDQ
        '
        Me.BtnSetJDQ.Location = New System.Drawing.Point(735, 159)
        Me.BtnSetJDQ.Name = "BtnSetJDQ"
        Me.BtnSetJDQ.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetJDQ.TabIndex = 100
        Me.BtnSetJDQ.Text = "设置"
        Me.BtnSetJDQ.UseVisualStyleBackColor = True
        '
        'BtnReadJDQ
        '
        Me.BtnReadJDQ.Location = New System.Drawing.Point(733, 118)
        Me.BtnReadJDQ.Name = "BtnReadJDQ"
        Me.BtnReadJDQ.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadJDQ.TabIndex = 99
        Me.BtnReadJDQ.Text = "读取"
        Me.BtnReadJDQ.UseVisualStyleBackColor = True
        '
        'fraRelay11
        '
        Me.fraRelay11.Controls.Add(Me.Reg30Bit0)
        Me.fraRelay11.Controls.Add(Me.Reg30Bit1)
        Me.fraRelay11.Controls.Add(Me.Reg30Bit2)
        Me.fraRelay11.Controls.Add(Me.Reg30Bit3)
        Me.fraRelay11.Controls.Add(Me.CheckBox17)
        Me.fraRelay11.Controls.Add(Me.Reg30Bit4)
        Me.fraRelay11.Location = New System.Drawing.Point(539, 138)
        Me.fraRelay11.Name = "fraRelay11"
        Me.fraRelay11.Size = New System.Drawing.Size(194, 43)
        Me.fraRelay11.TabIndex = 98
        Me.fraRelay11.TabStop = False
        Me.fraRelay11.Text = "电量"
        '
        'Reg30Bit0
        '
        Me.Reg30Bit0.AutoSize = True
        Me.Reg30Bit0.Location = New System.Drawing.Point(138, 20)
        Me.Reg30Bit0.Name = "Reg30Bit0"
        Me.Reg30Bit0.Size = New System.Drawing.Size(48, 16)
        Me.Reg30Bit0.TabIndex = 5
        Me.Reg30Bit0.Text = "FREQ"
        Me.Reg30Bit0.UseVisualStyleBackColor = True
        '
        'Reg30Bit1
        '
        Me.Reg30Bit1.AutoSize = True
        Me.Reg30Bit1.Location = New System.Drawing.Point(102, 19)
        Me.Reg30Bit1.Name = "Reg30Bit1"
        Me.Reg30Bit1.Size = New System.Drawing.Size(36, 16)
        Me.Reg30Bit1.TabIndex = 4
        Me.Reg30Bit1.Text = "PF"
        Me.Reg30Bit1.UseVisualStyleBackColor = True
        '
        'Reg30Bit2
        '
        Me.Reg30Bit2.AutoSize = True
        Me.Reg30Bit2.Location = New System.Drawing.Point(73, 20)
        Me.Reg30Bit2.Name = "Reg30Bit2"
        Me.Reg30Bit2.Size = New System.Drawing.Size(30, 16)
        Me.Reg30Bit2.TabIndex = 8
        Me.Reg30Bit2.Text = "S"
        Me.Reg30Bit2.UseVisualStyleBackColor = True
        '
        'Reg30Bit3
        '
        Me.Reg30Bit3.AutoSize = True
        Me.Reg30Bit3.Location = New System.Drawing.Point(39, 20)
        Me.Reg30Bit3.Name = "Reg30Bit3"
        Me.Reg30Bit3.Size = New System.Drawing.Size(30, 16)
        Me.Reg30Bit3.TabIndex = 2
        Me.Reg30Bit3.Text = "Q"
        Me.Reg30Bit3.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Location = New System.Drawing.Point(93, 81)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(42, 16)
        Me.CheckBox17.TabIndex = 3
        Me.CheckBox17.Text = "Ubn"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'Reg30Bit4
        '
        Me.Reg30Bit4.AutoSize = True
        Me.Reg30Bit4.Location = New System.Drawing.Point(7, 20)
        Me.Reg30Bit4.Name = "Reg30Bit4"
        Me.Reg30Bit4.Size = New System.Drawing.Size(30, 16)
        Me.Reg30Bit4.TabIndex = 1
        Me.Reg30Bit4.Text = "P"
        Me.Reg30Bit4.UseVisualStyleBackColor = True
        '
        'fraRelay10
        '
        Me.fraRelay10.Controls.Add(Me.Reg30Bit5)
        Me.fraRelay10.Controls.Add(Me.Reg30Bit6)
        Me.fraRelay10.Controls.Add(Me.Reg30Bit7)
        Me.fraRelay10.Controls.Add(Me.Reg30Bit8)
        Me.fraRelay10.Controls.Add(Me.CheckBox24)
        Me.fraRelay10.Controls.Add(Me.Reg2FBit0)
        Me.fraRelay10.Location = New System.Drawing.Point(326, 138)
        Me.fraRelay10.Name = "fraRelay10"
        Me.fraRelay10.Size = New System.Drawing.Size(207, 43)
        Me.fraRelay10.TabIndex = 97
        Me.fraRelay10.TabStop = False
        Me.fraRelay10.Text = "电流"
        '
        'Reg30Bit5
        '
        Me.Reg30Bit5.AutoSize = True
        Me.Reg30Bit5.Location = New System.Drawing.Point(168, 20)
        Me.Reg30Bit5.Name = "Reg30Bit5"
        Me.Reg30Bit5.Size = New System.Drawing.Size(36, 16)
        Me.Reg30Bit5.TabIndex = 5
        Me.Reg30Bit5.Text = "In"
        Me.Reg30Bit5.UseVisualStyleBackColor = True
        '
        'Reg30Bit6
        '
        Me.Reg30Bit6.AutoSize = True
        Me.Reg30Bit6.Location = New System.Drawing.Point(131, 19)
        Me.Reg30Bit6.Name = "Reg30Bit6"
        Me.Reg30Bit6.Size = New System.Drawing.Size(36, 16)
        Me.Reg30Bit6.TabIndex = 4
        Me.Reg30Bit6.Text = "Ic"
        Me.Reg30Bit6.UseVisualStyleBackColor = True
        '
        'Reg30Bit7
        '
        Me.Reg30Bit7.AutoSize = True
        Me.Reg30Bit7.Location = New System.Drawing.Point(92, 20)
        Me.Reg30Bit7.Name = "Reg30Bit7"
        Me.Reg30Bit7.Size = New System.Drawing.Size(36, 16)
        Me.Reg30Bit7.TabIndex = 8
        Me.Reg30Bit7.Text = "Ib"
        Me.Reg30Bit7.UseVisualStyleBackColor = True
        '
        'Reg30Bit8
        '
        Me.Reg30Bit8.AutoSize = True
        Me.Reg30Bit8.Location = New System.Drawing.Point(54, 20)
        Me.Reg30Bit8.Name = "Reg30Bit8"
        Me.Reg30Bit8.Size = New System.Drawing.Size(36, 16)
        Me.Reg30Bit8.TabIndex = 2
        Me.Reg30Bit8.Text = "Ia"
        Me.Reg30Bit8.UseVisualStyleBackColor = True
        '
        'CheckBox24
        '
        Me.CheckBox24.AutoSize = True
        Me.CheckBox24.Location = New System.Drawing.Point(93, 81)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(42, 16)
        Me.CheckBox24.TabIndex = 3
        Me.CheckBox24.Text = "Ubn"
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'Reg2FBit0
        '
        Me.Reg2FBit0.AutoSize = True
        Me.Reg2FBit0.Location = New System.Drawing.Point(7, 20)
        Me.Reg2FBit0.Name = "Reg2FBit0"
        Me.Reg2FBit0.Size = New System.Drawing.Size(48, 16)
        Me.Reg2FBit0.TabIndex = 1
        Me.Reg2FBit0.Text = "Iblk"
        Me.Reg2FBit0.UseVisualStyleBackColor = True
        '
        'fraRelay9
        '
        Me.fraRelay9.Controls.Add(Me.Reg30Bit9)
        Me.fraRelay9.Controls.Add(Me.Reg30Bit10)
        Me.fraRelay9.Controls.Add(Me.Reg30Bit11)
        Me.fraRelay9.Controls.Add(Me.Reg30Bit12)
        Me.fraRelay9.Controls.Add(Me.Reg30Bit13)
        Me.fraRelay9.Controls.Add(Me.Reg30Bit14)
        Me.fraRelay9.Controls.Add(Me.CheckBox7)
        Me.fraRelay9.Controls.Add(Me.Reg30Bit15)
        Me.fraRelay9.Location = New System.Drawing.Point(11, 138)
        Me.fraRelay9.Name = "fraRelay9"
        Me.fraRelay9.Size = New System.Drawing.Size(307, 43)
        Me.fraRelay9.TabIndex = 96
        Me.fraRelay9.TabStop = False
        Me.fraRelay9.Text = "电压"
        '
        'Reg30Bit9
        '
        Me.Reg30Bit9.AutoSize = True
        Me.Reg30Bit9.Location = New System.Drawing.Point(263, 20)
        Me.Reg30Bit9.Name = "Reg30Bit9"
        Me.Reg30Bit9.Size = New System.Drawing.Size(42, 16)
        Me.Reg30Bit9.TabIndex = 7
        Me.Reg30Bit9.Text = "Uca"
        Me.Reg30Bit9.UseVisualStyleBackColor = True
        '
        'Reg30Bit10
        '
        Me.Reg30Bit10.AutoSize = True
        Me.Reg30Bit10.Location = New System.Drawing.Point(221, 20)
        Me.Reg30Bit10.Name = "Reg30Bit10"
        Me.Reg30Bit10.Size = New System.Drawing.Size(42, 16)
        Me.Reg30Bit10.TabIndex = 6
        Me.Reg30Bit10.Text = "Ubc"
        Me.Reg30Bit10.UseVisualStyleBackColor = True
        '
        'Reg30Bit11
        '
        Me.Reg30Bit11.AutoSize = True
        Me.Reg30Bit11.Location = New System.Drawing.Point(179, 20)
        Me.Reg30Bit11.Name = "Reg30Bit11"
        Me.Reg30Bit11.Size = New System.Drawing.Size(42, 16)
        Me.Reg30Bit11.TabIndex = 5
        Me.Reg30Bit11.Text = "Uab"
        Me.Reg30Bit11.UseVisualStyleBackColor = True
        '
        'Reg30Bit12
        '
        Me.Reg30Bit12.AutoSize = True
        Me.Reg30Bit12.Location = New System.Drawing.Point(138, 20)
        Me.Reg30Bit12.Name = "Reg30Bit12"
        Me.Reg30Bit12.Size = New System.Drawing.Size(42, 16)
        Me.Reg30Bit12.TabIndex = 4
        Me.Reg30Bit12.Text = "Ucn"
        Me.Reg30Bit12.UseVisualStyleBackColor = True
        '
        'Reg30Bit13
        '
        Me.Reg30Bit13.AutoSize = True
        Me.Reg30Bit13.Location = New System.Drawing.Point(97, 20)
        Me.Reg30Bit13.Name = "Reg30Bit13"
        Me.Reg30Bit13.Size = New System.Drawing.Size(42, 16)
        Me.Reg30Bit13.TabIndex = 8
        Me.Reg30Bit13.Text = "Ubn"
        Me.Reg30Bit13.UseVisualStyleBackColor = True
        '
        'Reg30Bit14
        '
        Me.Reg30Bit14.AutoSize = True
        Me.Reg30Bit14.Location = New System.Drawing.Point(55, 20)
        Me.Reg30Bit14.Name = "Reg30Bit14"
        Me.Reg30Bit14.Size = New System.Drawing.Size(42, 16)
        Me.Reg30Bit14.TabIndex = 2
        Me.Reg30Bit14.Text = "Uan"
        Me.Reg30Bit14.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(93, 81)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(42, 16)
        Me.CheckBox7.TabIndex = 3
        Me.CheckBox7.Text = "Ubn"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'Reg30Bit15
        '
        Me.Reg30Bit15.AutoSize = True
        Me.Reg30Bit15.Location = New System.Drawing.Point(7, 20)
        Me.Reg30Bit15.Name = "Reg30Bit15"
        Me.Reg30Bit15.Size = New System.Drawing.Size(48, 16)
        Me.Reg30Bit15.TabIndex = 1
        Me.Reg30Bit15.Text = "Ublk"
        Me.Reg30Bit15.UseVisualStyleBackColor = True
        '
        'fraRelay8
        '
        Me.fraRelay8.Controls.Add(Me.Reg2FBit1)
        Me.fraRelay8.Location = New System.Drawing.Point(554, 81)
        Me.fraRelay8.Name = "fraRelay8"
        Me.fraRelay8.Size = New System.Drawing.Size(58, 43)
        Me.fraRelay8.TabIndex = 95
        Me.fraRelay8.TabStop = False
        Me.fraRelay8.Text = "REV"
        '
        'Reg2FBit1
        '
        Me.Reg2FBit1.AutoSize = True
        Me.Reg2FBit1.Location = New System.Drawing.Point(4, 20)
        Me.Reg2FBit1.Name = "Reg2FBit1"
        Me.Reg2FBit1.Size = New System.Drawing.Size(48, 16)
        Me.Reg2FBit1.TabIndex = 1
        Me.Reg2FBit1.Text = "相序"
        Me.Reg2FBit1.UseVisualStyleBackColor = True
        '
        'fraRelay7
        '
        Me.fraRelay7.Controls.Add(Me.Reg2FBit2)
        Me.fraRelay7.Controls.Add(Me.Reg2FBit3)
        Me.fraRelay7.Controls.Add(Me.Reg2FBit4)
        Me.fraRelay7.Location = New System.Drawing.Point(421, 81)
        Me.fraRelay7.Name = "fraRelay7"
        Me.fraRelay7.Size = New System.Drawing.Size(116, 43)
        Me.fraRelay7.TabIndex = 94
        Me.fraRelay7.TabStop = False
        Me.fraRelay7.Text = "电压失压"
        '
        'Reg2FBit2
        '
        Me.Reg2FBit2.AutoSize = True
        Me.Reg2FBit2.Location = New System.Drawing.Point(78, 20)
        Me.Reg2FBit2.Name = "Reg2FBit2"
        Me.Reg2FBit2.Size = New System.Drawing.Size(36, 16)
        Me.Reg2FBit2.TabIndex = 3
        Me.Reg2FBit2.Text = "Uc"
        Me.Reg2FBit2.UseVisualStyleBackColor = True
        '
        'Reg2FBit3
        '
        Me.Reg2FBit3.AutoSize = True
        Me.Reg2FBit3.Location = New System.Drawing.Point(40, 20)
        Me.Reg2FBit3.Name = "Reg2FBit3"
        Me.Reg2FBit3.Size = New System.Drawing.Size(36, 16)
        Me.Reg2FBit3.TabIndex = 2
        Me.Reg2FBit3.Text = "Ub"
        Me.Reg2FBit3.UseVisualStyleBackColor = True
        '
        'Reg2FBit4
        '
        Me.Reg2FBit4.AutoSize = True
        Me.Reg2FBit4.Location = New System.Drawing.Point(3, 20)
        Me.Reg2FBit4.Name = "Reg2FBit4"
        Me.Reg2FBit4.Size = New System.Drawing.Size(36, 16)
        Me.Reg2FBit4.TabIndex = 1
        Me.Reg2FBit4.Text = "Ua"
        Me.Reg2FBit4.UseVisualStyleBackColor = True
        '
        'fraRelay6
        '
        Me.fraRelay6.Controls.Add(Me.Reg2FBit5)
        Me.fraRelay6.Controls.Add(Me.Reg2FBit6)
        Me.fraRelay6.Controls.Add(Me.Reg2FBit7)
        Me.fraRelay6.Location = New System.Drawing.Point(287, 81)
        Me.fraRelay6.Name = "fraRelay6"
        Me.fraRelay6.Size = New System.Drawing.Size(120, 43)
        Me.fraRelay6.TabIndex = 93
        Me.fraRelay6.TabStop = False
        Me.fraRelay6.Text = "电压缺相"
        '
        'Reg2FBit5
        '
        Me.Reg2FBit5.AutoSize = True
        Me.Reg2FBit5.Location = New System.Drawing.Point(82, 20)
        Me.Reg2FBit5.Name = "Reg2FBit5"
        Me.Reg2FBit5.Size = New System.Drawing.Size(36, 16)
        Me.Reg2FBit5.TabIndex = 3
        Me.Reg2FBit5.Text = "Uc"
        Me.Reg2FBit5.UseVisualStyleBackColor = True
        '
        'Reg2FBit6
        '
        Me.Reg2FBit6.AutoSize = True
        Me.Reg2FBit6.Location = New System.Drawing.Point(45, 20)
        Me.Reg2FBit6.Name = "Reg2FBit6"
        Me.Reg2FBit6.Size = New System.Drawing.Size(36, 16)
        Me.Reg2FBit6.TabIndex = 2
        Me.Reg2FBit6.Text = "Ub"
        Me.Reg2FBit6.UseVisualStyleBackColor = True
        '
        'Reg2FBit7
        '
        Me.Reg2FBit7.AutoSize = True
        Me.Reg2FBit7.Location = New System.Drawing.Point(7, 20)
        Me.Reg2FBit7.Name = "Reg2FBit7"
        Me.Reg2FBit7.Size = New System.Drawing.Size(36, 16)
        Me.Reg2FBit7.TabIndex = 1
        Me.Reg2FBit7.Text = "Ua"
        Me.Reg2FBit7.UseVisualStyleBackColor = True
        '
        'fraRelay4
        '
        Me.fraRelay4.Controls.Add(Me.TxtFWtimer0)
        Me.fraRelay4.Controls.Add(Me.Label9)
        Me.fraRelay4.Location = New System.Drawing.Point(16, 81)
        Me.fraRelay4.Name = "fraRelay4"
        Me.fraRelay4.Size = New System.Drawing.Size(117, 46)
        Me.fraRelay4.TabIndex = 92
        Me.fraRelay4.TabStop = False
        Me.fraRelay4.Text = "复位延时"
        '
        'TxtFWtimer0
        '
        Me.TxtFWtimer0.Location = New System.Drawing.Point(6, 15)
        Me.TxtFWtimer0.Name = "TxtFWtimer0"
        Me.TxtFWtimer0.Size = New System.Drawing.Size(42, 21)
        Me.TxtFWtimer0.TabIndex = 11
        Me.TxtFWtimer0.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(50, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "(0～255)秒"
        '
        'fraRelay3
        '
        Me.fraRelay3.Controls.Add(Me.TxtCFtimer0)
        Me.fraRelay3.Controls.Add(Me.Label8)
        Me.fraRelay3.Location = New System.Drawing.Point(658, 16)
        Me.fraRelay3.Name = "fraRelay3"
        Me.fraRelay3.Size = New System.Drawing.Size(117, 46)
        Me.fraRelay3.TabIndex = 91
        Me.fraRelay3.TabStop = False
        Me.fraRelay3.Text = "触发延时"
        '
        'TxtCFtimer0
        '
        Me.TxtCFtimer0.Location = New System.Drawing.Point(6, 15)
        Me.TxtCFtimer0.Name = "TxtCFtimer0"
        Me.TxtCFtimer0.Size = New System.Drawing.Size(42, 21)
        Me.TxtCFtimer0.TabIndex = 11
        Me.TxtCFtimer0.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(50, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "(0～255)秒"
        '
        'fraRelay2
        '
        Me.fraRelay2.Controls.Add(Me.radRelevancy2)
        Me.fraRelay2.Controls.Add(Me.radRelevancy0)
        Me.fraRelay2.Controls.Add(Me.radRelevancy1)
        Me.fraRelay2.Location = New System.Drawing.Point(438, 16)
        Me.fraRelay2.Name = "fraRelay2"
        Me.fraRelay2.Size = New System.Drawing.Size(216, 46)
        Me.fraRelay2.TabIndex = 90
        Me.fraRelay2.TabStop = False
        Me.fraRelay2.Text = "关联控制"
        '
        'radRelevancy2
        '
        Me.radRelevancy2.AutoSize = True
        Me.radRelevancy2.Location = New System.Drawing.Point(124, 19)
        Me.radRelevancy2.Name = "radRelevancy2"
        Me.radRelevancy2.Size = New System.Drawing.Size(83, 16)
        Me.radRelevancy2.TabIndex = 2
        Me.radRelevancy2.TabStop = True
        Me.radRelevancy2.Text = "开关量输入"
        Me.radRelevancy2.UseVisualStyleBackColor = True
        '
        'radRelevancy0
        '
        Me.radRelevancy0.AutoSize = True
        Me.radRelevancy0.Location = New System.Drawing.Point(5, 19)
        Me.radRelevancy0.Name = "radRelevancy0"
        Me.radRelevancy0.Size = New System.Drawing.Size(47, 16)
        Me.radRelevancy0.TabIndex = 1
        Me.radRelevancy0.TabStop = True
    End Sub
End Class
