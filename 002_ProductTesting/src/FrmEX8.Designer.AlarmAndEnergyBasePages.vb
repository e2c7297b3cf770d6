Partial Class FrmEX8
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.LblSetAddr.Location = New System.Drawing.Point(78, 26)
        Me.LblSetAddr.Name = "LblSetAddr"
        Me.LblSetAddr.Size = New System.Drawing.Size(113, 12)
        Me.LblSetAddr.TabIndex = 0
        Me.LblSetAddr.Text = "设备地址(1～247)："
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.GroupBox1)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(824, 419)
        Me.TabPage13.TabIndex = 4
        Me.TabPage13.Text = "电能底数设置"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GclearDN)
        Me.GroupBox1.Controls.Add(Me.PElec)
        Me.GroupBox1.Controls.Add(Me.BtnSetPWD)
        Me.GroupBox1.Controls.Add(Me.TxtPWD)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(38, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(580, 365)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "电能读取和设置"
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
        Me.GclearDN.Size = New System.Drawing.Size(168, 255)
        Me.GclearDN.TabIndex = 67
        Me.GclearDN.TabStop = False
        Me.GclearDN.Text = "清除电能"
        Me.GclearDN.Visible = False
        '
        'LblClearDN7
        '
        Me.LblClearDN7.AutoSize = True
        Me.LblClearDN7.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblClearDN7.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN7.Location = New System.Drawing.Point(6, 227)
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
        Me.LblClearDN6.Location = New System.Drawing.Point(6, 197)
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
        Me.LblClearDN5.Location = New System.Drawing.Point(6, 167)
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
        Me.LblClearDN4.Location = New System.Drawing.Point(6, 137)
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
        Me.LblClearDN3.Location = New System.Drawing.Point(6, 107)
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
        Me.LblClearDN2.Location = New System.Drawing.Point(6, 77)
        Me.LblClearDN2.Name = "LblClearDN2"
        Me.LblClearDN2.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN2.TabIndex = 2
        Me.LblClearDN2.TabStop = True
        Me.LblClearDN2.Text = "清除正向无功电能"
        '
        'LblClearDN1
        '
        Me.LblClearDN1.AutoSize = True
        Me.LblClearDN1.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN1.Location = New System.Drawing.Point(6, 47)
        Me.LblClearDN1.Name = "LblClearDN1"
        Me.LblClearDN1.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN1.TabIndex = 1
        Me.LblClearDN1.TabStop = True
        Me.LblClearDN1.Text = "清除反向有功电能"
        '
        'LblClearDN0
        '
        Me.LblClearDN0.AutoSize = True
        Me.LblClearDN0.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN0.Location = New System.Drawing.Point(6, 17)
        Me.LblClearDN0.Name = "LblClearDN0"
        Me.LblClearDN0.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN0.TabIndex = 0
        Me.LblClearDN0.TabStop = True
        Me.LblClearDN0.Text = "清除正向有功电能"
        '
        'PElec
        '
        Me.PElec.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PElec.Controls.Add(Me.BtnClearElec)
        Me.PElec.Controls.Add(Me.TxtSetDND7)
        Me.PElec.Controls.Add(Me.BtnReadDND)
        Me.PElec.Controls.Add(Me.CmbDNType)
        Me.PElec.Controls.Add(Me.LblDN7)
        Me.PElec.Controls.Add(Me.LblDNType)
        Me.PElec.Controls.Add(Me.TxtSetDND6)
        Me.PElec.Controls.Add(Me.TxtSetDND0)
        Me.PElec.Controls.Add(Me.LblDN6)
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
        Me.PElec.Size = New System.Drawing.Size(367, 299)
        Me.PElec.TabIndex = 8
        '
        'BtnClearElec
        '
        Me.BtnClearElec.Location = New System.Drawing.Point(212, 251)
        Me.BtnClearElec.Name = "BtnClearElec"
        Me.BtnClearElec.Size = New System.Drawing.Size(110, 34)
        Me.BtnClearElec.TabIndex = 68
        Me.BtnClearElec.Text = "设定"
        Me.BtnClearElec.UseVisualStyleBackColor = True
        '
        'TxtSetDND7
        '
        Me.TxtSetDND7.Location = New System.Drawing.Point(170, 224)
        Me.TxtSetDND7.Name = "TxtSetDND7"
        Me.TxtSetDND7.Size = New System.Drawing.Size(143, 21)
        Me.TxtSetDND7.TabIndex = 84
        '
        'BtnReadDND
        '
        Me.BtnReadDND.Location = New System.Drawing.Point(83, 251)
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
        'LblDN7
        '
        Me.LblDN7.AutoSize = True
        Me.LblDN7.Location = New System.Drawing.Point(48, 228)
        Me.LblDN7.Name = "LblDN7"
        Me.LblDN7.Size = New System.Drawing.Size(107, 12)
        Me.LblDN7.TabIndex = 83
        Me.LblDN7.Text = "净无功电能(kWh)："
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
        'TxtSetDND6
        '
        Me.TxtSetDND6.Location = New System.Drawing.Point(170, 194)
        Me.TxtSetDND6.Name = "TxtSetDND6"
        Me.TxtSetDND6.Size = New System.Drawing.Size(143, 21)
        Me.TxtSetDND6.TabIndex = 82
        '
        'TxtSetDND0
        '
        Me.TxtSetDND0.Location = New System.Drawing.Point(170, 29)
        Me.TxtSetDND0.Name = "TxtSetDND0"
        Me.TxtSetDND0.Size = New System.Drawing.Size(143, 21)
        Me.TxtSetDND0.TabIndex = 47
        '
        'LblDN6
        '
        Me.LblDN6.AutoSize = True
        Me.LblDN6.Location = New System.Drawing.Point(12, 198)
        Me.LblDN6.Name = "LblDN6"
        Me.LblDN6.Size = New System.Drawing.Size(143, 12)
        Me.LblDN6.TabIndex = 81
        Me.LblDN6.Text = "绝对值和无功电能(kWh)："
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
        Me.LblDN5.Text = "净有功电能(kWh)："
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
        Me.LblDN4.Location = New System.Drawing.Point(12, 141)
        Me.LblDN4.Name = "LblDN4"
        Me.LblDN4.Size = New System.Drawing.Size(143, 12)
        Me.LblDN4.TabIndex = 76
        Me.LblDN4.Text = "绝对值和有功电能(kWh)："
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
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Panel1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(824, 419)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "报警设置"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label141)
        Me.Panel1.Controls.Add(Me.Label140)
        Me.Panel1.Controls.Add(Me.Label139)
        Me.Panel1.Controls.Add(Me.Label138)
        Me.Panel1.Controls.Add(Me.Label137)
        Me.Panel1.Controls.Add(Me.Label136)
        Me.Panel1.Controls.Add(Me.Label135)
        Me.Panel1.Controls.Add(Me.Label134)
        Me.Panel1.Controls.Add(Me.TxtWarnData0)
        Me.Panel1.Controls.Add(Me.TxtWarnData1)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.TxtWarnData2)
        Me.Panel1.Controls.Add(Me.CmbWarnSX0)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.TxtWarnData3)
        Me.Panel1.Controls.Add(Me.CmbWarnPara0)
        Me.Panel1.Controls.Add(Me.CmbWarnSX1)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.CmbWarnKG30)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.TxtWarnData4)
        Me.Panel1.Controls.Add(Me.CmbWarnKG20)
        Me.Panel1.Controls.Add(Me.CmbWarnPara1)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.CmbWarnSX2)
        Me.Panel1.Controls.Add(Me.CmbWarnStart0)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.CmbWarnKG31)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.TxtWarnData5)
        Me.Panel1.Controls.Add(Me.CmbWarnKG21)
        Me.Panel1.Controls.Add(Me.CmbWarnPara2)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.CmbWarnSX3)
        Me.Panel1.Controls.Add(Me.CmbWarnStart1)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.Label48)
        Me.Panel1.Controls.Add(Me.CmbWarnKG32)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.TxtWarnData6)
        Me.Panel1.Controls.Add(Me.CmbWarnKG22)
        Me.Panel1.Controls.Add(Me.CmbWarnPara3)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.CmbWarnSX4)
        Me.Panel1.Controls.Add(Me.CmbWarnStart2)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.Label44)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.CmbWarnKG33)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.Label76)
        Me.Panel1.Controls.Add(Me.CmbWarnKG23)
        Me.Panel1.Controls.Add(Me.Label46)
        Me.Panel1.Controls.Add(Me.CmbWarnPara4)
        Me.Panel1.Controls.Add(Me.CmbWarnStart3)
        Me.Panel1.Controls.Add(Me.CmbWarnSX5)
        Me.Panel1.Controls.Add(Me.Label47)
        Me.Panel1.Controls.Add(Me.Label53)
        Me.Panel1.Controls.Add(Me.TxtWarnData7)
        Me.Panel1.Controls.Add(Me.CmbWarnKG34)
        Me.Panel1.Controls.Add(Me.Label54)
        Me.Panel1.Controls.Add(Me.Label61)
        Me.Panel1.Controls.Add(Me.CmbWarnKG24)
        Me.Panel1.Controls.Add(Me.CmbWarnSX6)
        Me.Panel1.Controls.Add(Me.Label56)
        Me.Panel1.Controls.Add(Me.CmbWarnPara5)
        Me.Panel1.Controls.Add(Me.CmbWarnStart4)
        Me.Panel1.Controls.Add(Me.Label62)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.Label133)
        Me.Panel1.Controls.Add(Me.CmbWarnKG35)
        Me.Panel1.Controls.Add(Me.Label79)
        Me.Panel1.Controls.Add(Me.Label63)
        Me.Panel1.Controls.Add(Me.Label98)
        Me.Panel1.Controls.Add(Me.CmbWarnKG25)
        Me.Panel1.Controls.Add(Me.CmbWarnPara6)
        Me.Panel1.Controls.Add(Me.Label66)
        Me.Panel1.Controls.Add(Me.TxtWarnData8)
        Me.Panel1.Controls.Add(Me.CmbWarnStart5)
        Me.Panel1.Controls.Add(Me.Label81)
        Me.Panel1.Controls.Add(Me.Label67)
        Me.Panel1.Controls.Add(Me.CmbWarnSX7)
        Me.Panel1.Controls.Add(Me.CmbWarnKG36)
        Me.Panel1.Controls.Add(Me.BtnSetWarnPara)
        Me.Panel1.Controls.Add(Me.Label95)
        Me.Panel1.Controls.Add(Me.Label99)
        Me.Panel1.Controls.Add(Me.CmbWarnKG26)
        Me.Panel1.Controls.Add(Me.Label105)
        Me.Panel1.Controls.Add(Me.Label96)
        Me.Panel1.Controls.Add(Me.CmbWarnPara7)
        Me.Panel1.Controls.Add(Me.CmbWarnStart6)
        Me.Panel1.Controls.Add(Me.BtnReadWarnPara)
        Me.Panel1.Controls.Add(Me.Label97)
        Me.Panel1.Controls.Add(Me.Label100)
        Me.Panel1.Controls.Add(Me.CmbWarnSX8)
        Me.Panel1.Controls.Add(Me.CmbWarnKG37)
        Me.Panel1.Controls.Add(Me.Label101)
        Me.Panel1.Controls.Add(Me.TxtWarnTime)
        Me.Panel1.Controls.Add(Me.CmbWarnKG27)
        Me.Panel1.Controls.Add(Me.Label106)
        Me.Panel1.Controls.Add(Me.Label103)
        Me.Panel1.Controls.Add(Me.Label111)
        Me.Panel1.Controls.Add(Me.CmbWarnStart7)
        Me.Panel1.Controls.Add(Me.CmbWarnPara8)
        Me.Panel1.Controls.Add(Me.Label104)
        Me.Panel1.Controls.Add(Me.Label107)
        Me.Panel1.Controls.Add(Me.CmbWarnKG38)
        Me.Panel1.Controls.Add(Me.Label108)
        Me.Panel1.Controls.Add(Me.CmbWarnKG28)
        Me.Panel1.Controls.Add(Me.Label109)
        Me.Panel1.Controls.Add(Me.CmbWarnStart8)
        Me.Panel1.Controls.Add(Me.Label110)
        Me.Panel1.Location = New System.Drawing.Point(6, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(818, 291)
        Me.Panel1.TabIndex = 0
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(10, 10)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(53, 12)
        Me.Label141.TabIndex = 121
        Me.Label141.Text = "第一组："
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(10, 36)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(53, 12)
        Me.Label140.TabIndex = 120
        Me.Label140.Text = "第二组："
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(10, 62)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(53, 12)
        Me.Label139.TabIndex = 119
        Me.Label139.Text = "第三组："
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(10, 88)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(53, 12)
        Me.Label138.TabIndex = 118
        Me.Label138.Text = "第四组："
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(10, 114)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(53, 12)
        Me.Label137.TabIndex = 117
        Me.Label137.Text = "第五组："
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(10, 140)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(53, 12)
        Me.Label136.TabIndex = 116
        Me.Label136.Text = "第六组："
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(10, 166)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(53, 12)
        Me.Label135.TabIndex = 115
        Me.Label135.Text = "第七组："
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(10, 193)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(53, 12)
        Me.Label134.TabIndex = 114
        Me.Label134.Text = "第八组："
        '
        'TxtWarnData0
        '
        Me.TxtWarnData0.Location = New System.Drawing.Point(734, 7)
        Me.TxtWarnData0.Name = "TxtWarnData0"
        Me.TxtWarnData0.Size = New System.Drawing.Size(72, 21)
        Me.TxtWarnData0.TabIndex = 28
        '
        'TxtWarnData1
        '
        Me.TxtWarnData1.Location = New System.Drawing.Point(734, 33)
        Me.TxtWarnData1.Name = "TxtWarnData1"
        Me.TxtWarnData1.Size = New System.Drawing.Size(72, 21)
        Me.TxtWarnData1.TabIndex = 28
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(686, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 12)
        Me.Label26.TabIndex = 27
        Me.Label26.Text = "报警值："
        '
        'TxtWarnData2
        '
        Me.TxtWarnData2.Location = New System.Drawing.Point(734, 59)
        Me.TxtWarnData2.Name = "TxtWarnData2"
        Me.TxtWarnData2.Size = New System.Drawing.Size(72, 21)
        Me.TxtWarnData2.TabIndex = 28
        '
        'CmbWarnSX0
        '
        Me.CmbWarnSX0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnSX0.FormattingEnabled = True
        Me.CmbWarnSX0.Location = New System.Drawing.Point(616, 7)
        Me.CmbWarnSX0.Name = "CmbWarnSX0"
        Me.CmbWarnSX0.Size = New System.Drawing.Size(70, 20)
        Me.CmbWarnSX0.TabIndex = 26
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(686, 36)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(53, 12)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "报警值："
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(570, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 25
        Me.Label20.Text = "上下限："
        '
        'TxtWarnData3
        '
        Me.TxtWarnData3.Location = New System.Drawing.Point(734, 85)
        Me.TxtWarnData3.Name = "TxtWarnData3"
        Me.TxtWarnData3.Size = New System.Drawing.Size(72, 21)
        Me.TxtWarnData3.TabIndex = 28
        '
        'CmbWarnPara0
        '
        Me.CmbWarnPara0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnPara0.FormattingEnabled = True
        Me.CmbWarnPara0.Location = New System.Drawing.Point(498, 7)
        Me.CmbWarnPara0.Name = "CmbWarnPara0"
        Me.CmbWarnPara0.Size = New System.Drawing.Size(60, 20)
        Me.CmbWarnPara0.TabIndex = 24
        '
        'CmbWarnSX1
        '
        Me.CmbWarnSX1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnSX1.FormattingEnabled = True
        Me.CmbWarnSX1.Location = New System.Drawing.Point(616, 33)
        Me.CmbWarnSX1.Name = "CmbWarnSX1"
        Me.CmbWarnSX1.Size = New System.Drawing.Size(70, 20)
        Me.CmbWarnSX1.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(452, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "报警项："
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(686, 62)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 12)
        Me.Label33.TabIndex = 27
        Me.Label33.Text = "报警值："
        '
        'CmbWarnKG30
        '
        Me.CmbWarnKG30.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG30.FormattingEnabled = True
        Me.CmbWarnKG30.Location = New System.Drawing.Point(380, 7)
        Me.CmbWarnKG30.Name = "CmbWarnKG30"
        Me.CmbWarnKG30.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG30.TabIndex = 22
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(570, 36)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 12)
        Me.Label28.TabIndex = 25
        Me.Label28.Text = "上下限："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(327, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "继电器2："
        '
        'TxtWarnData4
        '
        Me.TxtWarnData4.Location = New System.Drawing.Point(734, 111)
        Me.TxtWarnData4.Name = "TxtWarnData4"
        Me.TxtWarnData4.Size = New System.Drawing.Size(72, 21)
        Me.TxtWarnData4.TabIndex = 28
        '
        'CmbWarnKG20
        '
        Me.CmbWarnKG20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG20.FormattingEnabled = True
        Me.CmbWarnKG20.Location = New System.Drawing.Point(257, 7)
        Me.CmbWarnKG20.Name = "CmbWarnKG20"
        Me.CmbWarnKG20.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG20.TabIndex = 20
        '
        'CmbWarnPara1
        '
        Me.CmbWarnPara1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnPara1.FormattingEnabled = True
        Me.CmbWarnPara1.Location = New System.Drawing.Point(498, 33)
        Me.CmbWarnPara1.Name = "CmbWarnPara1"
        Me.CmbWarnPara1.Size = New System.Drawing.Size(60, 20)
        Me.CmbWarnPara1.TabIndex = 24
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(204, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "继电器1："
        '
        'CmbWarnSX2
        '
        Me.CmbWarnSX2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnSX2.FormattingEnabled = True
        Me.CmbWarnSX2.Location = New System.Drawing.Point(616, 59)
        Me.CmbWarnSX2.Name = "CmbWarnSX2"
        Me.CmbWarnSX2.Size = New System.Drawing.Size(70, 20)
        Me.CmbWarnSX2.TabIndex = 26
        '
        'CmbWarnStart0
        '
        Me.CmbWarnStart0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnStart0.FormattingEnabled = True
        Me.CmbWarnStart0.Location = New System.Drawing.Point(126, 7)
        Me.CmbWarnStart0.Name = "CmbWarnStart0"
        Me.CmbWarnStart0.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnStart0.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(66, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "报警启动："
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(452, 36)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 12)
        Me.Label29.TabIndex = 23
        Me.Label29.Text = "报警项："
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(686, 88)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(53, 12)
        Me.Label42.TabIndex = 27
        Me.Label42.Text = "报警值："
        '
        'CmbWarnKG31
        '
        Me.CmbWarnKG31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG31.FormattingEnabled = True
        Me.CmbWarnKG31.Location = New System.Drawing.Point(380, 33)
        Me.CmbWarnKG31.Name = "CmbWarnKG31"
        Me.CmbWarnKG31.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG31.TabIndex = 22
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(570, 62)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(53, 12)
        Me.Label36.TabIndex = 25
        Me.Label36.Text = "上下限："
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(327, 36)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(59, 12)
        Me.Label30.TabIndex = 21
        Me.Label30.Text = "继电器2："
        '
        'TxtWarnData5
        '
        Me.TxtWarnData5.Location = New System.Drawing.Point(734, 137)
        Me.TxtWarnData5.Name = "TxtWarnData5"
        Me.TxtWarnData5.Size = New System.Drawing.Size(72, 21)
        Me.TxtWarnData5.TabIndex = 28
        '
        'CmbWarnKG21
        '
        Me.CmbWarnKG21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG21.FormattingEnabled = True
        Me.CmbWarnKG21.Location = New System.Drawing.Point(257, 33)
        Me.CmbWarnKG21.Name = "CmbWarnKG21"
        Me.CmbWarnKG21.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG21.TabIndex = 20
        '
        'CmbWarnPara2
        '
        Me.CmbWarnPara2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnPara2.FormattingEnabled = True
        Me.CmbWarnPara2.Location = New System.Drawing.Point(498, 59)
        Me.CmbWarnPara2.Name = "CmbWarnPara2"
        Me.CmbWarnPara2.Size = New System.Drawing.Size(60, 20)
        Me.CmbWarnPara2.TabIndex = 24
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(204, 36)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(59, 12)
        Me.Label31.TabIndex = 19
        Me.Label31.Text = "继电器1："
        '
        'CmbWarnSX3
        '
        Me.CmbWarnSX3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnSX3.FormattingEnabled = True
        Me.CmbWarnSX3.Location = New System.Drawing.Point(616, 85)
        Me.CmbWarnSX3.Name = "CmbWarnSX3"
        Me.CmbWarnSX3.Size = New System.Drawing.Size(70, 20)
        Me.CmbWarnSX3.TabIndex = 26
        '
        'CmbWarnStart1
        '
        Me.CmbWarnStart1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnStart1.FormattingEnabled = True
        Me.CmbWarnStart1.Location = New System.Drawing.Point(126, 33)
        Me.CmbWarnStart1.Name = "CmbWarnStart1"
        Me.CmbWarnStart1.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnStart1.TabIndex = 18
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(66, 36)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(65, 12)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "报警启动："
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(452, 62)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(53, 12)
        Me.Label37.TabIndex = 23
        Me.Label37.Text = "报警项："
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(686, 114)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(53, 12)
        Me.Label48.TabIndex = 27
        Me.Label48.Text = "报警值："
        '
        'CmbWarnKG32
        '
        Me.CmbWarnKG32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG32.FormattingEnabled = True
        Me.CmbWarnKG32.Location = New System.Drawing.Point(380, 59)
        Me.CmbWarnKG32.Name = "CmbWarnKG32"
        Me.CmbWarnKG32.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG32.TabIndex = 22
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(570, 88)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 12)
        Me.Label43.TabIndex = 25
        Me.Label43.Text = "上下限："
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(327, 62)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(59, 12)
        Me.Label39.TabIndex = 21
        Me.Label39.Text = "继电器2："
        '
        'TxtWarnData6
        '
        Me.TxtWarnData6.Location = New System.Drawing.Point(734, 163)
        Me.TxtWarnData6.Name = "TxtWarnData6"
        Me.TxtWarnData6.Size = New System.Drawing.Size(72, 21)
        Me.TxtWarnData6.TabIndex = 28
        '
        'CmbWarnKG22
        '
        Me.CmbWarnKG22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG22.FormattingEnabled = True
        Me.CmbWarnKG22.Location = New System.Drawing.Point(257, 59)
        Me.CmbWarnKG22.Name = "CmbWarnKG22"
        Me.CmbWarnKG22.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG22.TabIndex = 20
        '
        'CmbWarnPara3
        '
        Me.CmbWarnPara3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnPara3.FormattingEnabled = True
        Me.CmbWarnPara3.Location = New System.Drawing.Point(498, 85)
        Me.CmbWarnPara3.Name = "CmbWarnPara3"
        Me.CmbWarnPara3.Size = New System.Drawing.Size(60, 20)
        Me.CmbWarnPara3.TabIndex = 24
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(204, 62)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(59, 12)
        Me.Label40.TabIndex = 19
        Me.Label40.Text = "继电器1："
        '
        'CmbWarnSX4
        '
        Me.CmbWarnSX4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnSX4.FormattingEnabled = True
        Me.CmbWarnSX4.Location = New System.Drawing.Point(616, 111)
        Me.CmbWarnSX4.Name = "CmbWarnSX4"
        Me.CmbWarnSX4.Size = New System.Drawing.Size(70, 20)
        Me.CmbWarnSX4.TabIndex = 26
        '
        'CmbWarnStart2
        '
        Me.CmbWarnStart2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnStart2.FormattingEnabled = True
        Me.CmbWarnStart2.Location = New System.Drawing.Point(126, 59)
        Me.CmbWarnStart2.Name = "CmbWarnStart2"
        Me.CmbWarnStart2.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnStart2.TabIndex = 18
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(66, 62)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 12)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "报警启动："
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(452, 88)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(53, 12)
        Me.Label44.TabIndex = 23
        Me.Label44.Text = "报警项："
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(686, 140)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(53, 12)
        Me.Label60.TabIndex = 27
        Me.Label60.Text = "报警值："
        '
        'CmbWarnKG33
        '
        Me.CmbWarnKG33.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG33.FormattingEnabled = True
        Me.CmbWarnKG33.Location = New System.Drawing.Point(380, 85)
        Me.CmbWarnKG33.Name = "CmbWarnKG33"
        Me.CmbWarnKG33.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG33.TabIndex = 22
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(570, 114)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(53, 12)
        Me.Label49.TabIndex = 25
        Me.Label49.Text = "上下限："
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(327, 88)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(59, 12)
        Me.Label45.TabIndex = 21
        Me.Label45.Text = "继电器2："
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(686, 166)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(53, 12)
        Me.Label76.TabIndex = 27
        Me.Label76.Text = "报警值："
        '
        'CmbWarnKG23
        '
        Me.CmbWarnKG23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG23.FormattingEnabled = True
        Me.CmbWarnKG23.Location = New System.Drawing.Point(257, 85)
        Me.CmbWarnKG23.Name = "CmbWarnKG23"
        Me.CmbWarnKG23.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG23.TabIndex = 20
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(204, 88)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(59, 12)
        Me.Label46.TabIndex = 19
        Me.Label46.Text = "继电器1："
        '
        'CmbWarnPara4
        '
        Me.CmbWarnPara4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnPara4.FormattingEnabled = True
        Me.CmbWarnPara4.Location = New System.Drawing.Point(498, 111)
        Me.CmbWarnPara4.Name = "CmbWarnPara4"
        Me.CmbWarnPara4.Size = New System.Drawing.Size(60, 20)
        Me.CmbWarnPara4.TabIndex = 24
        '
        'CmbWarnStart3
        '
        Me.CmbWarnStart3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnStart3.FormattingEnabled = True
        Me.CmbWarnStart3.Location = New System.Drawing.Point(126, 85)
        Me.CmbWarnStart3.Name = "CmbWarnStart3"
        Me.CmbWarnStart3.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnStart3.TabIndex = 18
        '
        'CmbWarnSX5
        '
        Me.CmbWarnSX5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnSX5.FormattingEnabled = True
        Me.CmbWarnSX5.Location = New System.Drawing.Point(616, 137)
        Me.CmbWarnSX5.Name = "CmbWarnSX5"
        Me.CmbWarnSX5.Size = New System.Drawing.Size(70, 20)
        Me.CmbWarnSX5.TabIndex = 26
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(66, 88)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(65, 12)
        Me.Label47.TabIndex = 0
        Me.Label47.Text = "报警启动："
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(452, 114)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(53, 12)
        Me.Label53.TabIndex = 23
        Me.Label53.Text = "报警项："
        '
        'TxtWarnData7
        '
        Me.TxtWarnData7.Location = New System.Drawing.Point(734, 190)
        Me.TxtWarnData7.Name = "TxtWarnData7"
        Me.TxtWarnData7.Size = New System.Drawing.Size(72, 21)
        Me.TxtWarnData7.TabIndex = 28
        '
        'CmbWarnKG34
        '
        Me.CmbWarnKG34.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG34.FormattingEnabled = True
        Me.CmbWarnKG34.Location = New System.Drawing.Point(380, 111)
        Me.CmbWarnKG34.Name = "CmbWarnKG34"
        Me.CmbWarnKG34.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG34.TabIndex = 22
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(327, 114)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(59, 12)
        Me.Label54.TabIndex = 21
        Me.Label54.Text = "继电器2："
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(570, 140)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(53, 12)
        Me.Label61.TabIndex = 25
        Me.Label61.Text = "上下限："
        '
        'CmbWarnKG24
        '
        Me.CmbWarnKG24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG24.FormattingEnabled = True
        Me.CmbWarnKG24.Location = New System.Drawing.Point(257, 111)
        Me.CmbWarnKG24.Name = "CmbWarnKG24"
        Me.CmbWarnKG24.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG24.TabIndex = 20
        '
        'CmbWarnSX6
        '
        Me.CmbWarnSX6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnSX6.FormattingEnabled = True
        Me.CmbWarnSX6.Location = New System.Drawing.Point(616, 163)
        Me.CmbWarnSX6.Name = "CmbWarnSX6"
        Me.CmbWarnSX6.Size = New System.Drawing.Size(70, 20)
        Me.CmbWarnSX6.TabIndex = 26
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(204, 114)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(59, 12)
        Me.Label56.TabIndex = 19
        Me.Label56.Text = "继电器1："
        '
        'CmbWarnPara5
        '
        Me.CmbWarnPara5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnPara5.FormattingEnabled = True
        Me.CmbWarnPara5.Location = New System.Drawing.Point(498, 137)
        Me.CmbWarnPara5.Name = "CmbWarnPara5"
        Me.CmbWarnPara5.Size = New System.Drawing.Size(60, 20)
        Me.CmbWarnPara5.TabIndex = 24
        '
        'CmbWarnStart4
        '
        Me.CmbWarnStart4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnStart4.FormattingEnabled = True
        Me.CmbWarnStart4.Location = New System.Drawing.Point(126, 111)
        Me.CmbWarnStart4.Name = "CmbWarnStart4"
        Me.CmbWarnStart4.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnStart4.TabIndex = 18
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(452, 140)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(53, 12)
        Me.Label62.TabIndex = 23
        Me.Label62.Text = "报警项："
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(66, 114)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(65, 12)
        Me.Label58.TabIndex = 0
        Me.Label58.Text = "报警启动："
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(10, 219)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(53, 12)
        Me.Label133.TabIndex = 113
        Me.Label133.Text = "第九组："
        '
        'CmbWarnKG35
        '
        Me.CmbWarnKG35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG35.FormattingEnabled = True
        Me.CmbWarnKG35.Location = New System.Drawing.Point(380, 137)
        Me.CmbWarnKG35.Name = "CmbWarnKG35"
        Me.CmbWarnKG35.Size = New System.Drawing.Size(66, 20)
        Me.CmbWarnKG35.TabIndex = 22
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(570, 166)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(53, 12)
        Me.Label79.TabIndex = 25
        Me.Label79.Text = "上下限："
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(327, 140)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(59, 12)
        Me.Label63.TabIndex = 21
        Me.Label63.Text = "继电器2："
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(686, 193)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(53, 12)
        Me.Label98.TabIndex = 27
        Me.Label98.Text = "报警值："
        '
        'CmbWarnKG25
        '
        Me.CmbWarnKG25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWarnKG25.FormattingEnabled = True
    End Sub
End Class
