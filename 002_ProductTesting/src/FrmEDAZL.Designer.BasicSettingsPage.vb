Partial Class FrmEDAZL
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        GMC.Controls.Add(Me.BtnReadMC)
        GMC.Controls.Add(Me.CmbMCData)
        GMC.Controls.Add(Me.Label40)
        Me.GMC.Location = New System.Drawing.Point(17, 335)
        Me.GMC.Name = "GMC"
        Me.GMC.Size = New System.Drawing.Size(287, 79)
        Me.GMC.TabIndex = 8
        Me.GMC.TabStop = False
        Me.GMC.Text = "脉冲输出口设置"
        '
        'BtnSetMC
        '
        Me.BtnSetMC.Location = New System.Drawing.Point(128, 38)
        Me.BtnSetMC.Name = "BtnSetMC"
        Me.BtnSetMC.Size = New System.Drawing.Size(54, 23)
        Me.BtnSetMC.TabIndex = 23
        Me.BtnSetMC.Text = "设置"
        Me.BtnSetMC.UseVisualStyleBackColor = True
        '
        'BtnReadMC
        '
        Me.BtnReadMC.Location = New System.Drawing.Point(64, 38)
        Me.BtnReadMC.Name = "BtnReadMC"
        Me.BtnReadMC.Size = New System.Drawing.Size(54, 23)
        Me.BtnReadMC.TabIndex = 22
        Me.BtnReadMC.Text = "读取"
        Me.BtnReadMC.UseVisualStyleBackColor = True
        '
        'CmbMCData
        '
        Me.CmbMCData.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMCData.FormattingEnabled = True
        Me.CmbMCData.Location = New System.Drawing.Point(102, 13)
        Me.CmbMCData.Name = "CmbMCData"
        Me.CmbMCData.Size = New System.Drawing.Size(123, 20)
        Me.CmbMCData.TabIndex = 5
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(7, 18)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(89, 12)
        Me.Label40.TabIndex = 4
        Me.Label40.Text = "脉冲输出设置："
        '
        'GroupBox5
        '
        GroupBox5.Controls.Add(Me.TxtSetIBB)
        GroupBox5.Controls.Add(Me.LblSetIBB)
        GroupBox5.Controls.Add(Me.Button1)
        GroupBox5.Controls.Add(Me.Button2)
        GroupBox5.Controls.Add(Me.TxtSetI0)
        GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Location = New System.Drawing.Point(337, 13)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(459, 74)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "电流量程设置"
        '
        'TxtSetIBB
        '
        Me.TxtSetIBB.Location = New System.Drawing.Point(313, 20)
        Me.TxtSetIBB.Name = "TxtSetIBB"
        Me.TxtSetIBB.Size = New System.Drawing.Size(55, 21)
        Me.TxtSetIBB.TabIndex = 23
        '
        'LblSetIBB
        '
        Me.LblSetIBB.AutoSize = True
        Me.LblSetIBB.Location = New System.Drawing.Point(191, 23)
        Me.LblSetIBB.Name = "LblSetIBB"
        Me.LblSetIBB.Size = New System.Drawing.Size(119, 12)
        Me.LblSetIBB.TabIndex = 22
        Me.LblSetIBB.Text = "电流变比(1～1000)："
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(193, 44)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(54, 23)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "设置"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(129, 44)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(54, 23)
        Me.Button2.TabIndex = 20
        Me.Button2.Text = "读取"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TxtSetI0
        '
        Me.TxtSetI0.Location = New System.Drawing.Point(125, 20)
        Me.TxtSetI0.Name = "TxtSetI0"
        Me.TxtSetI0.Size = New System.Drawing.Size(55, 21)
        Me.TxtSetI0.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(131, 12)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "电流量程(50～1000A)："
        '
        'GroupBox2
        '
        GroupBox2.Controls.Add(Me.CmbLS)
        GroupBox2.Controls.Add(Me.Label10)
        GroupBox2.Controls.Add(Me.BtnSetLS)
        GroupBox2.Controls.Add(Me.BtnReadLS)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 285)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(287, 46)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "路数设置"
        '
        'CmbLS
        '
        Me.CmbLS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbLS.FormattingEnabled = True
        Me.CmbLS.Location = New System.Drawing.Point(55, 17)
        Me.CmbLS.Name = "CmbLS"
        Me.CmbLS.Size = New System.Drawing.Size(79, 20)
        Me.CmbLS.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "路数："
        '
        'BtnSetLS
        '
        Me.BtnSetLS.Location = New System.Drawing.Point(206, 17)
        Me.BtnSetLS.Name = "BtnSetLS"
        Me.BtnSetLS.Size = New System.Drawing.Size(54, 23)
        Me.BtnSetLS.TabIndex = 19
        Me.BtnSetLS.Text = "设置"
        Me.BtnSetLS.UseVisualStyleBackColor = True
        '
        'BtnReadLS
        '
        Me.BtnReadLS.Location = New System.Drawing.Point(142, 17)
        Me.BtnReadLS.Name = "BtnReadLS"
        Me.BtnReadLS.Size = New System.Drawing.Size(54, 23)
        Me.BtnReadLS.TabIndex = 18
        Me.BtnReadLS.Text = "读取"
        Me.BtnReadLS.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        GroupBox1.Controls.Add(Me.Panel1)
        GroupBox1.Controls.Add(Me.BtnSetPWD)
        GroupBox1.Controls.Add(Me.TxtPWD)
        GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(338, 173)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(458, 233)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "电能读取和设置"
        '
        'Panel1
        '
        Panel1.Controls.Add(Me.BtnSetDN3)
        Panel1.Controls.Add(Me.BtnSetDN2)
        Panel1.Controls.Add(Me.BtnSetDN1)
        Panel1.Controls.Add(Me.BtnSetDN0)
        Panel1.Controls.Add(Me.BtnReadDN)
        Panel1.Controls.Add(Me.GclearDN)
        Panel1.Controls.Add(Me.TxtDN3)
        Panel1.Controls.Add(Me.TxtDN2)
        Panel1.Controls.Add(Me.TxtDN1)
        Panel1.Controls.Add(Me.TxtDN0)
        Panel1.Controls.Add(Me.LblDNDW3)
        Panel1.Controls.Add(Me.LblDN3)
        Panel1.Controls.Add(Me.LblDNDW2)
        Panel1.Controls.Add(Me.LblDN2)
        Panel1.Controls.Add(Me.LblDNDW1)
        Panel1.Controls.Add(Me.LblDN1)
        Panel1.Controls.Add(Me.LblDNDW0)
        Panel1.Controls.Add(Me.LblDN0)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(6, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(446, 165)
        Me.Panel1.TabIndex = 7
        '
        'BtnSetDN3
        '
        Me.BtnSetDN3.Location = New System.Drawing.Point(227, 86)
        Me.BtnSetDN3.Name = "BtnSetDN3"
        Me.BtnSetDN3.Size = New System.Drawing.Size(54, 23)
        Me.BtnSetDN3.TabIndex = 63
        Me.BtnSetDN3.Text = "设置"
        Me.BtnSetDN3.UseVisualStyleBackColor = True
        '
        'BtnSetDN2
        '
        Me.BtnSetDN2.Location = New System.Drawing.Point(227, 59)
        Me.BtnSetDN2.Name = "BtnSetDN2"
        Me.BtnSetDN2.Size = New System.Drawing.Size(54, 23)
        Me.BtnSetDN2.TabIndex = 62
        Me.BtnSetDN2.Text = "设置"
        Me.BtnSetDN2.UseVisualStyleBackColor = True
        '
        'BtnSetDN1
        '
        Me.BtnSetDN1.Location = New System.Drawing.Point(227, 32)
        Me.BtnSetDN1.Name = "BtnSetDN1"
        Me.BtnSetDN1.Size = New System.Drawing.Size(54, 23)
        Me.BtnSetDN1.TabIndex = 61
        Me.BtnSetDN1.Text = "设置"
        Me.BtnSetDN1.UseVisualStyleBackColor = True
        '
        'BtnSetDN0
        '
        Me.BtnSetDN0.Location = New System.Drawing.Point(227, 5)
        Me.BtnSetDN0.Name = "BtnSetDN0"
        Me.BtnSetDN0.Size = New System.Drawing.Size(54, 23)
        Me.BtnSetDN0.TabIndex = 60
        Me.BtnSetDN0.Text = "设置"
        Me.BtnSetDN0.UseVisualStyleBackColor = True
        '
        'BtnReadDN
        '
        Me.BtnReadDN.Location = New System.Drawing.Point(162, 114)
        Me.BtnReadDN.Name = "BtnReadDN"
        Me.BtnReadDN.Size = New System.Drawing.Size(98, 29)
        Me.BtnReadDN.TabIndex = 59
        Me.BtnReadDN.Text = "读取"
        Me.BtnReadDN.UseVisualStyleBackColor = True
        '
        'GclearDN
        '
        GclearDN.Controls.Add(Me.LblClearDN3)
        GclearDN.Controls.Add(Me.LblClearDN2)
        GclearDN.Controls.Add(Me.LblClearDN1)
        GclearDN.Controls.Add(Me.LblClearDN0)
        Me.GclearDN.Location = New System.Drawing.Point(287, 3)
        Me.GclearDN.Name = "GclearDN"
        Me.GclearDN.Size = New System.Drawing.Size(154, 118)
        Me.GclearDN.TabIndex = 58
        Me.GclearDN.TabStop = False
        Me.GclearDN.Text = "清除电能"
        '
        'LblClearDN3
        '
        Me.LblClearDN3.AutoSize = True
        Me.LblClearDN3.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN3.Location = New System.Drawing.Point(6, 92)
        Me.LblClearDN3.Name = "LblClearDN3"
        Me.LblClearDN3.Size = New System.Drawing.Size(140, 14)
        Me.LblClearDN3.TabIndex = 3
        Me.LblClearDN3.TabStop = True
        Me.LblClearDN3.Text = "清除2路反向有功电能"
        '
        'LblClearDN2
        '
        Me.LblClearDN2.AutoSize = True
        Me.LblClearDN2.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN2.Location = New System.Drawing.Point(6, 67)
        Me.LblClearDN2.Name = "LblClearDN2"
        Me.LblClearDN2.Size = New System.Drawing.Size(140, 14)
        Me.LblClearDN2.TabIndex = 2
        Me.LblClearDN2.TabStop = True
        Me.LblClearDN2.Text = "清除2路正向有功电能"
        '
        'LblClearDN1
        '
        Me.LblClearDN1.AutoSize = True
        Me.LblClearDN1.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN1.Location = New System.Drawing.Point(6, 42)
        Me.LblClearDN1.Name = "LblClearDN1"
        Me.LblClearDN1.Size = New System.Drawing.Size(140, 14)
        Me.LblClearDN1.TabIndex = 1
        Me.LblClearDN1.TabStop = True
        Me.LblClearDN1.Text = "清除1路反向有功电能"
        '
        'LblClearDN0
        '
        Me.LblClearDN0.AutoSize = True
        Me.LblClearDN0.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN0.Location = New System.Drawing.Point(6, 17)
        Me.LblClearDN0.Name = "LblClearDN0"
        Me.LblClearDN0.Size = New System.Drawing.Size(140, 14)
        Me.LblClearDN0.TabIndex = 0
        Me.LblClearDN0.TabStop = True
        Me.LblClearDN0.Text = "清除1路正向有功电能"
        '
        'TxtDN3
        '
        Me.TxtDN3.Location = New System.Drawing.Point(110, 87)
        Me.TxtDN3.Name = "TxtDN3"
        Me.TxtDN3.Size = New System.Drawing.Size(86, 21)
        Me.TxtDN3.TabIndex = 56
        '
        'TxtDN2
        '
        Me.TxtDN2.Location = New System.Drawing.Point(110, 60)
        Me.TxtDN2.Name = "TxtDN2"
        Me.TxtDN2.Size = New System.Drawing.Size(86, 21)
        Me.TxtDN2.TabIndex = 53
        '
        'TxtDN1
        '
        Me.TxtDN1.Location = New System.Drawing.Point(110, 33)
        Me.TxtDN1.Name = "TxtDN1"
        Me.TxtDN1.Size = New System.Drawing.Size(86, 21)
        Me.TxtDN1.TabIndex = 50
        '
        'TxtDN0
        '
        Me.TxtDN0.Location = New System.Drawing.Point(110, 6)
        Me.TxtDN0.Name = "TxtDN0"
        Me.TxtDN0.Size = New System.Drawing.Size(86, 21)
        Me.TxtDN0.TabIndex = 47
        '
        'LblDNDW3
        '
        Me.LblDNDW3.AutoSize = True
        Me.LblDNDW3.Location = New System.Drawing.Point(202, 91)
        Me.LblDNDW3.Name = "LblDNDW3"
        Me.LblDNDW3.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW3.TabIndex = 57
        Me.LblDNDW3.Text = "kWh"
        '
        'LblDN3
        '
        Me.LblDN3.AutoSize = True
        Me.LblDN3.Location = New System.Drawing.Point(3, 91)
        Me.LblDN3.Name = "LblDN3"
        Me.LblDN3.Size = New System.Drawing.Size(107, 12)
        Me.LblDN3.TabIndex = 55
        Me.LblDN3.Text = "2路反向有功电能："
        '
        'LblDNDW2
        '
        Me.LblDNDW2.AutoSize = True
        Me.LblDNDW2.Location = New System.Drawing.Point(202, 64)
        Me.LblDNDW2.Name = "LblDNDW2"
        Me.LblDNDW2.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW2.TabIndex = 54
        Me.LblDNDW2.Text = "kWh"
        '
        'LblDN2
        '
        Me.LblDN2.AutoSize = True
        Me.LblDN2.Location = New System.Drawing.Point(3, 64)
        Me.LblDN2.Name = "LblDN2"
        Me.LblDN2.Size = New System.Drawing.Size(107, 12)
        Me.LblDN2.TabIndex = 52
        Me.LblDN2.Text = "2路正向有功电能："
        '
        'LblDNDW1
        '
        Me.LblDNDW1.AutoSize = True
        Me.LblDNDW1.Location = New System.Drawing.Point(202, 37)
        Me.LblDNDW1.Name = "LblDNDW1"
        Me.LblDNDW1.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW1.TabIndex = 51
        Me.LblDNDW1.Text = "kWh"
        '
        'LblDN1
        '
        Me.LblDN1.AutoSize = True
        Me.LblDN1.Location = New System.Drawing.Point(3, 37)
        Me.LblDN1.Name = "LblDN1"
        Me.LblDN1.Size = New System.Drawing.Size(107, 12)
        Me.LblDN1.TabIndex = 49
        Me.LblDN1.Text = "1路反向有功电能："
        '
        'LblDNDW0
        '
        Me.LblDNDW0.AutoSize = True
        Me.LblDNDW0.Location = New System.Drawing.Point(202, 10)
        Me.LblDNDW0.Name = "LblDNDW0"
        Me.LblDNDW0.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW0.TabIndex = 48
        Me.LblDNDW0.Text = "kWh"
        '
        'LblDN0
        '
        Me.LblDN0.AutoSize = True
        Me.LblDN0.Location = New System.Drawing.Point(3, 10)
        Me.LblDN0.Name = "LblDN0"
        Me.LblDN0.Size = New System.Drawing.Size(107, 12)
        Me.LblDN0.TabIndex = 46
        Me.LblDN0.Text = "1路正向有功电能："
        '
        'BtnSetPWD
        '
        Me.BtnSetPWD.Location = New System.Drawing.Point(376, 20)
        Me.BtnSetPWD.Name = "BtnSetPWD"
        Me.BtnSetPWD.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetPWD.TabIndex = 6
        Me.BtnSetPWD.Text = "设置"
        Me.BtnSetPWD.UseVisualStyleBackColor = True
        '
        'TxtPWD
        '
        Me.TxtPWD.Location = New System.Drawing.Point(177, 21)
        Me.TxtPWD.Name = "TxtPWD"
        Me.TxtPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPWD.Size = New System.Drawing.Size(193, 21)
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
        'Gtime208
        '
        Gtime208.Controls.Add(Me.Label34)
        Gtime208.Controls.Add(Me.BtnSetTime208)
        Gtime208.Controls.Add(Me.BtnReadTime208)
        Gtime208.Controls.Add(Me.RadioButton4)
        Gtime208.Controls.Add(Me.RadioButton3)
        Gtime208.Controls.Add(Me.TxtSecond)
        Gtime208.Controls.Add(Me.Label30)
        Gtime208.Controls.Add(Me.TxtMinute)
        Gtime208.Controls.Add(Me.Label29)
        Gtime208.Controls.Add(Me.TxtHour)
        Gtime208.Controls.Add(Me.Label28)
        Gtime208.Controls.Add(Me.TxtDay)
        Gtime208.Controls.Add(Me.Label26)
        Gtime208.Controls.Add(Me.TxtMonth)
        Gtime208.Controls.Add(Me.Label25)
        Gtime208.Controls.Add(Me.TxtYear)
        Gtime208.Controls.Add(Me.Label24)
        Me.Gtime208.Location = New System.Drawing.Point(338, 93)
        Me.Gtime208.Name = "Gtime208"
        Me.Gtime208.Size = New System.Drawing.Size(458, 75)
        Me.Gtime208.TabIndex = 4
        Me.Gtime208.TabStop = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(13, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 12)
        Me.Label34.TabIndex = 30
        Me.Label34.Text = "20"
        '
        'BtnSetTime208
        '
        Me.BtnSetTime208.Location = New System.Drawing.Point(321, 43)
        Me.BtnSetTime208.Name = "BtnSetTime208"
        Me.BtnSetTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetTime208.TabIndex = 29
        Me.BtnSetTime208.Text = "设置"
        Me.BtnSetTime208.UseVisualStyleBackColor = True
        '
        'BtnReadTime208
        '
        Me.BtnReadTime208.Location = New System.Drawing.Point(244, 43)
        Me.BtnReadTime208.Name = "BtnReadTime208"
        Me.BtnReadTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadTime208.TabIndex = 28
        Me.BtnReadTime208.Text = "读取"
        Me.BtnReadTime208.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(128, 50)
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
        Me.RadioButton3.Location = New System.Drawing.Point(34, 50)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton3.TabIndex = 26
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "系统时间"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'TxtSecond
        '
        Me.TxtSecond.Location = New System.Drawing.Point(387, 16)
        Me.TxtSecond.Name = "TxtSecond"
        Me.TxtSecond.Size = New System.Drawing.Size(47, 21)
        Me.TxtSecond.TabIndex = 24
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(431, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(17, 12)
        Me.Label30.TabIndex = 25
        Me.Label30.Text = "秒"
        '
        'TxtMinute
        '
        Me.TxtMinute.Location = New System.Drawing.Point(314, 16)
        Me.TxtMinute.Name = "TxtMinute"
        Me.TxtMinute.Size = New System.Drawing.Size(47, 21)
        Me.TxtMinute.TabIndex = 22
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(364, 19)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 12)
        Me.Label29.TabIndex = 23
        Me.Label29.Text = "分"
        '
        'TxtHour
        '
        Me.TxtHour.Location = New System.Drawing.Point(244, 16)
        Me.TxtHour.Name = "TxtHour"
        Me.TxtHour.Size = New System.Drawing.Size(47, 21)
        Me.TxtHour.TabIndex = 20
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(291, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(17, 12)
        Me.Label28.TabIndex = 21
        Me.Label28.Text = "时"
        '
        'TxtDay
        '
        Me.TxtDay.Location = New System.Drawing.Point(161, 16)
        Me.TxtDay.Name = "TxtDay"
        Me.TxtDay.Size = New System.Drawing.Size(47, 21)
        Me.TxtDay.TabIndex = 16
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(211, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 12)
        Me.Label26.TabIndex = 17
        Me.Label26.Text = "日"
        '
        'TxtMonth
        '
        Me.TxtMonth.Location = New System.Drawing.Point(88, 16)
        Me.TxtMonth.Name = "TxtMonth"
        Me.TxtMonth.Size = New System.Drawing.Size(47, 21)
        Me.TxtMonth.TabIndex = 14
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(138, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "月"
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(34, 16)
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(28, 21)
        Me.TxtYear.TabIndex = 12
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(59, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 12)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "年"
        '
        'Gpara
        '
        Gpara.Controls.Add(Me.BtnSetPara)
        Gpara.Controls.Add(Me.BtnReadPara)
        Gpara.Controls.Add(Me.TxtErr)
        Gpara.Controls.Add(Me.Label8)
        Gpara.Controls.Add(Me.TxtCRC)
        Gpara.Controls.Add(Me.Label7)
        Gpara.Controls.Add(Me.TxtLXTime)
        Gpara.Controls.Add(Me.LblSetMC)
        Gpara.Controls.Add(Me.TxtSaveTime)
        Gpara.Controls.Add(Me.LblSetIB)
        Gpara.Controls.Add(Me.TxtAddr645)
        Gpara.Controls.Add(Me.LblSetUbb)
        Gpara.Controls.Add(Me.CmbSetVerfy)
        Gpara.Controls.Add(Me.LblSetVerfy)
        Gpara.Controls.Add(Me.CmbSetBTL)
        Gpara.Controls.Add(Me.LblSetBTL)
        Gpara.Controls.Add(Me.TxtSetAddr)
        Gpara.Controls.Add(Me.LblSetAddr)
        Me.Gpara.Location = New System.Drawing.Point(17, 13)
        Me.Gpara.Name = "Gpara"
        Me.Gpara.Size = New System.Drawing.Size(287, 267)
        Me.Gpara.TabIndex = 0
        Me.Gpara.TabStop = False
        Me.Gpara.Text = "基本参数配置"
        '
        'BtnSetPara
        '
        Me.BtnSetPara.Location = New System.Drawing.Point(161, 239)
        Me.BtnSetPara.Name = "BtnSetPara"
        Me.BtnSetPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetPara.TabIndex = 17
        Me.BtnSetPara.Text = "设置"
        Me.BtnSetPara.UseVisualStyleBackColor = True
        '
        'BtnReadPara
        '
        Me.BtnReadPara.Location = New System.Drawing.Point(43, 239)
        Me.BtnReadPara.Name = "BtnReadPara"
        Me.BtnReadPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadPara.TabIndex = 16
        Me.BtnReadPara.Text = "读取"
        Me.BtnReadPara.UseVisualStyleBackColor = True
        '
        'TxtErr
        '
        Me.TxtErr.Location = New System.Drawing.Point(125, 209)
        Me.TxtErr.Name = "TxtErr"
        Me.TxtErr.Size = New System.Drawing.Size(73, 21)
        Me.TxtErr.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(30, 212)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 12)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "时钟错误次数："
        '
        'TxtCRC
        '
        Me.TxtCRC.Location = New System.Drawing.Point(125, 182)
        Me.TxtCRC.Name = "TxtCRC"
        Me.TxtCRC.Size = New System.Drawing.Size(73, 21)
        Me.TxtCRC.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(66, 185)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "校验和："
        '
        'TxtLXTime
        '
        Me.TxtLXTime.Location = New System.Drawing.Point(125, 153)
        Me.TxtLXTime.Name = "TxtLXTime"
        Me.TxtLXTime.Size = New System.Drawing.Size(73, 21)
        Me.TxtLXTime.TabIndex = 11
        '
        'LblSetMC
        '
        Me.LblSetMC.AutoSize = True
        Me.LblSetMC.Location = New System.Drawing.Point(30, 156)
        Me.LblSetMC.Name = "LblSetMC"
        Me.LblSetMC.Size = New System.Drawing.Size(89, 12)
        Me.LblSetMC.TabIndex = 10
        Me.LblSetMC.Text = "轮显时间(秒)："
        '
        'TxtSaveTime
        '
        Me.TxtSaveTime.Location = New System.Drawing.Point(125, 126)
        Me.TxtSaveTime.Name = "TxtSaveTime"
        Me.TxtSaveTime.Size = New System.Drawing.Size(73, 21)
        Me.TxtSaveTime.TabIndex = 9
        '
        'LblSetIB
        '
        Me.LblSetIB.AutoSize = True
        Me.LblSetIB.Location = New System.Drawing.Point(18, 129)
        Me.LblSetIB.Name = "LblSetIB"
        Me.LblSetIB.Size = New System.Drawing.Size(101, 12)
        Me.LblSetIB.TabIndex = 8
        Me.LblSetIB.Text = "存储时间(分钟)："
        '
        'TxtAddr645
        '
        Me.TxtAddr645.Location = New System.Drawing.Point(125, 99)
        Me.TxtAddr645.Name = "TxtAddr645"
        Me.TxtAddr645.Size = New System.Drawing.Size(150, 21)
        Me.TxtAddr645.TabIndex = 7
        '
        'LblSetUbb
        '
        Me.LblSetUbb.AutoSize = True
        Me.LblSetUbb.Location = New System.Drawing.Point(60, 102)
        Me.LblSetUbb.Name = "LblSetUbb"
        Me.LblSetUbb.Size = New System.Drawing.Size(59, 12)
        Me.LblSetUbb.TabIndex = 6
        Me.LblSetUbb.Text = "645地址："
        '
        'CmbSetVerfy
        '
        Me.CmbSetVerfy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy.FormattingEnabled = True
        Me.CmbSetVerfy.Location = New System.Drawing.Point(125, 73)
        Me.CmbSetVerfy.Name = "CmbSetVerfy"
        Me.CmbSetVerfy.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetVerfy.TabIndex = 5
        '
        'LblSetVerfy
        '
        Me.LblSetVerfy.AutoSize = True
        Me.LblSetVerfy.Location = New System.Drawing.Point(54, 80)
        Me.LblSetVerfy.Name = "LblSetVerfy"
        Me.LblSetVerfy.Size = New System.Drawing.Size(65, 12)
        Me.LblSetVerfy.TabIndex = 4
        Me.LblSetVerfy.Text = "通讯校验："
        '
        'CmbSetBTL
        '
        Me.CmbSetBTL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL.FormattingEnabled = True
        Me.CmbSetBTL.Location = New System.Drawing.Point(125, 47)
        Me.CmbSetBTL.Name = "CmbSetBTL"
        Me.CmbSetBTL.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetBTL.TabIndex = 3
        '
        'LblSetBTL
        '
        Me.LblSetBTL.AutoSize = True
        Me.LblSetBTL.Location = New System.Drawing.Point(42, 54)
        Me.LblSetBTL.Name = "LblSetBTL"
        Me.LblSetBTL.Size = New System.Drawing.Size(77, 12)
        Me.LblSetBTL.TabIndex = 2
        Me.LblSetBTL.Text = "通讯波特率："
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(125, 20)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 1
        '
        'LblSetAddr
        '
        Me.LblSetAddr.AutoSize = True
        Me.LblSetAddr.Location = New System.Drawing.Point(6, 26)
        Me.LblSetAddr.Name = "LblSetAddr"
        Me.LblSetAddr.Size = New System.Drawing.Size(113, 12)
        Me.LblSetAddr.TabIndex = 0
        Me.LblSetAddr.Text = "设备地址(1～247)："
        '
        'TabPage6
        '
        TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(824, 419)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "错误时钟"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        GroupBox6.Controls.Add(Me.Label39)
        GroupBox6.Controls.Add(Me.Label38)
        GroupBox6.Controls.Add(Me.Label21)
        GroupBox6.Controls.Add(Me.GroupBox9)
        GroupBox6.Controls.Add(Me.GroupBox7)
        GroupBox6.Controls.Add(Me.Groupbox8)
        GroupBox6.Controls.Add(Me.TxtErrorCount)
        GroupBox6.Controls.Add(Me.Label47)
        GroupBox6.Controls.Add(Me.BtnReadErrorTime)
        GroupBox6.Controls.Add(Me.CmbGroupNum)
        GroupBox6.Controls.Add(Me.Label46)
        Me.GroupBox6.Location = New System.Drawing.Point(21, 13)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(713, 392)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(296, 18)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 12)
        Me.Label39.TabIndex = 16
        Me.Label39.Text = "错误标志："
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(290, 97)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(65, 12)
        Me.Label38.TabIndex = 15
        Me.Label38.Text = "内部时钟："
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(20, 97)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 12)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "外部时钟："
        '
        'GroupBox9
        '
        GroupBox9.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        GroupBox9.ColumnCount = 3
        GroupBox9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.92086!))
        GroupBox9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.07914!))
        GroupBox9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 212.0!))
        GroupBox9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 89.0!))
        GroupBox9.Controls.Add(Me.PN6, 2, 7)
        GroupBox9.Controls.Add(Me.Label12, 0, 0)
        GroupBox9.Controls.Add(Me.PN5, 2, 6)
        GroupBox9.Controls.Add(Me.Label20, 1, 0)
        GroupBox9.Controls.Add(Me.PN4, 2, 5)
        GroupBox9.Controls.Add(Me.Label23, 0, 1)
        GroupBox9.Controls.Add(Me.PN3, 2, 4)
        GroupBox9.Controls.Add(Me.Label27, 0, 2)
        GroupBox9.Controls.Add(Me.PN2, 2, 3)
        GroupBox9.Controls.Add(Me.Label31, 0, 3)
        GroupBox9.Controls.Add(Me.PN1, 2, 2)
        GroupBox9.Controls.Add(Me.Label32, 0, 4)
        GroupBox9.Controls.Add(Me.PN0, 2, 1)
        GroupBox9.Controls.Add(Me.Label33, 0, 5)
        GroupBox9.Controls.Add(Me.LblNlz6, 1, 7)
        GroupBox9.Controls.Add(Me.Label36, 0, 6)
        GroupBox9.Controls.Add(Me.LblNlz5, 1, 6)
        GroupBox9.Controls.Add(Me.Label37, 0, 7)
        GroupBox9.Controls.Add(Me.LblNlz4, 1, 5)
        GroupBox9.Controls.Add(Me.LblNlz0, 1, 1)
        GroupBox9.Controls.Add(Me.LblNlz3, 1, 4)
        GroupBox9.Controls.Add(Me.Label22, 2, 0)
        GroupBox9.Controls.Add(Me.LblNlz2, 1, 3)
        GroupBox9.Controls.Add(Me.LblNlz1, 1, 2)
        Me.GroupBox9.Location = New System.Drawing.Point(292, 112)
        Me.GroupBox9.Name = "GroupBox9"
        GroupBox9.RowCount = 8
        GroupBox9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 52.17391!))
        GroupBox9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 47.82609!))
        GroupBox9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        GroupBox9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        GroupBox9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        GroupBox9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        GroupBox9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        GroupBox9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        GroupBox9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        GroupBox9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.GroupBox9.Size = New System.Drawing.Size(210, 272)
        Me.GroupBox9.TabIndex = 4
        '
        'PN6
        '
        Me.PN6.Location = New System.Drawing.Point(1, 225)
        Me.PN6.Name = "PN6"
        Me.PN6.Size = New System.Drawing.Size(20, 20)
        Me.PN6.TabIndex = 34
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(4, 1)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1, 12)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "参数名称"
        '
        'PN5
        '
        Me.PN5.Location = New System.Drawing.Point(1, 196)
        Me.PN5.Name = "PN5"
        Me.PN5.Size = New System.Drawing.Size(20, 20)
        Me.PN5.TabIndex = 33
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 1)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(1, 12)
        Me.Label20.TabIndex = 14
        Me.Label20.Text = "裸值"
        '
        'PN4
        '
        Me.PN4.Location = New System.Drawing.Point(1, 164)
        Me.PN4.Name = "PN4"
        Me.PN4.Size = New System.Drawing.Size(20, 20)
        Me.PN4.TabIndex = 32
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(4, 32)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(1, 12)
        Me.Label23.TabIndex = 17
        Me.Label23.Text = "年份"
        '
        'PN3
        '
        Me.PN3.Location = New System.Drawing.Point(1, 129)
        Me.PN3.Name = "PN3"
        Me.PN3.Size = New System.Drawing.Size(20, 20)
        Me.PN3.TabIndex = 31
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(4, 61)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(1, 12)
        Me.Label27.TabIndex = 18
        Me.Label27.Text = "月份"
        '
        'PN2
        '
        Me.PN2.Location = New System.Drawing.Point(1, 97)
        Me.PN2.Name = "PN2"
        Me.PN2.Size = New System.Drawing.Size(20, 20)
        Me.PN2.TabIndex = 30
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(4, 94)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(1, 12)
        Me.Label31.TabIndex = 19
        Me.Label31.Text = "周"
        '
        'PN1
        '
        Me.PN1.Location = New System.Drawing.Point(1, 64)
        Me.PN1.Name = "PN1"
        Me.PN1.Size = New System.Drawing.Size(20, 20)
        Me.PN1.TabIndex = 29
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(4, 126)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(1, 12)
        Me.Label32.TabIndex = 20
        Me.Label32.Text = "日"
        '
        'PN0
        '
        Me.PN0.BackColor = System.Drawing.SystemColors.Control
        Me.PN0.Location = New System.Drawing.Point(1, 35)
        Me.PN0.Name = "PN0"
        Me.PN0.Size = New System.Drawing.Size(20, 20)
        Me.PN0.TabIndex = 28
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(4, 161)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(1, 12)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "小时"
        '
        'LblNlz6
        '
        Me.LblNlz6.AutoSize = True
        Me.LblNlz6.BackColor = System.Drawing.Color.PaleGreen
        Me.LblNlz6.Location = New System.Drawing.Point(3, 222)
        Me.LblNlz6.Name = "LblNlz6"
        Me.LblNlz6.Size = New System.Drawing.Size(1, 12)
        Me.LblNlz6.TabIndex = 19
        Me.LblNlz6.Text = "***"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(4, 193)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(1, 12)
        Me.Label36.TabIndex = 22
        Me.Label36.Text = "分钟"
        '
        'LblNlz5
        '
        Me.LblNlz5.AutoSize = True
        Me.LblNlz5.BackColor = System.Drawing.Color.PaleGreen
        Me.LblNlz5.Location = New System.Drawing.Point(3, 193)
        Me.LblNlz5.Name = "LblNlz5"
        Me.LblNlz5.Size = New System.Drawing.Size(1, 12)
        Me.LblNlz5.TabIndex = 18
        Me.LblNlz5.Text = "***"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(4, 222)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(1, 12)
        Me.Label37.TabIndex = 23
        Me.Label37.Text = "秒"
        '
        'LblNlz4
        '
        Me.LblNlz4.AutoSize = True
        Me.LblNlz4.BackColor = System.Drawing.Color.PaleGreen
        Me.LblNlz4.Location = New System.Drawing.Point(3, 161)
        Me.LblNlz4.Name = "LblNlz4"
        Me.LblNlz4.Size = New System.Drawing.Size(1, 12)
        Me.LblNlz4.TabIndex = 17
        Me.LblNlz4.Text = "***"
        '
        'LblNlz0
        '
        Me.LblNlz0.AutoSize = True
        Me.LblNlz0.BackColor = System.Drawing.Color.PaleGreen
        Me.LblNlz0.Location = New System.Drawing.Point(3, 32)
        Me.LblNlz0.Name = "LblNlz0"
        Me.LblNlz0.Size = New System.Drawing.Size(1, 12)
        Me.LblNlz0.TabIndex = 13
        Me.LblNlz0.Text = "***"
        '
        'LblNlz3
        '
        Me.LblNlz3.AutoSize = True
        Me.LblNlz3.BackColor = System.Drawing.Color.PaleGreen
        Me.LblNlz3.Location = New System.Drawing.Point(3, 126)
        Me.LblNlz3.Name = "LblNlz3"
        Me.LblNlz3.Size = New System.Drawing.Size(1, 12)
        Me.LblNlz3.TabIndex = 16
        Me.LblNlz3.Text = "***"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(1, 1)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 12)
        Me.Label22.TabIndex = 16
        Me.Label22.Text = "越限标志"
        '
        'LblNlz2
        '
        Me.LblNlz2.AutoSize = True
        Me.LblNlz2.BackColor = System.Drawing.Color.PaleGreen
        Me.LblNlz2.Location = New System.Drawing.Point(3, 94)
        Me.LblNlz2.Name = "LblNlz2"
        Me.LblNlz2.Size = New System.Drawing.Size(1, 12)
        Me.LblNlz2.TabIndex = 15
        Me.LblNlz2.Text = "***"
        '
        'LblNlz1
        '
        Me.LblNlz1.AutoSize = True
        Me.LblNlz1.BackColor = System.Drawing.Color.PaleGreen
        Me.LblNlz1.Location = New System.Drawing.Point(3, 61)
        Me.LblNlz1.Name = "LblNlz1"
        Me.LblNlz1.Size = New System.Drawing.Size(1, 12)
        Me.LblNlz1.TabIndex = 14
        Me.LblNlz1.Text = "***"
        '
        'GroupBox7
        '
        GroupBox7.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        GroupBox7.ColumnCount = 5
        GroupBox7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        GroupBox7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        GroupBox7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        GroupBox7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        GroupBox7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 213.0!))
        GroupBox7.Controls.Add(Me.P0, 4, 1)
        GroupBox7.Controls.Add(Me.Label63, 4, 0)
        GroupBox7.Controls.Add(Me.Label61, 2, 0)
        GroupBox7.Controls.Add(Me.P2, 2, 1)
        GroupBox7.Controls.Add(Me.Label48, 0, 0)
        GroupBox7.Controls.Add(Me.Label49, 1, 0)
        GroupBox7.Controls.Add(Me.P4, 0, 1)
        GroupBox7.Controls.Add(Me.P3, 1, 1)
        GroupBox7.Controls.Add(Me.P1, 3, 1)
        GroupBox7.Controls.Add(Me.Label62, 3, 0)
        Me.GroupBox7.Location = New System.Drawing.Point(298, 33)
        Me.GroupBox7.Name = "GroupBox7"
        GroupBox7.RowCount = 2
        GroupBox7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.42553!))
        GroupBox7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 59.57447!))
        GroupBox7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.GroupBox7.Size = New System.Drawing.Size(366, 48)
        Me.GroupBox7.TabIndex = 10
        '
        'P0
        '
        Me.P0.Location = New System.Drawing.Point(154, 23)
        Me.P0.Name = "P0"
        Me.P0.Size = New System.Drawing.Size(20, 20)
        Me.P0.TabIndex = 16
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(154, 1)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(41, 12)
        Me.Label63.TabIndex = 15
        Me.Label63.Text = "掉电位"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(20, 1)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(41, 12)
        Me.Label61.TabIndex = 12
        Me.Label61.Text = "慢两秒"
        '
        'P2
        '
        Me.P2.Location = New System.Drawing.Point(20, 23)
        Me.P2.Name = "P2"
        Me.P2.Size = New System.Drawing.Size(20, 20)
        Me.P2.TabIndex = 11
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(4, 1)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(1, 12)
        Me.Label48.TabIndex = 2
        Me.Label48.Text = "内部校验错误"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(12, 1)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(1, 12)
        Me.Label49.TabIndex = 9
        Me.Label49.Text = "数据出错"
        '
        'P4
        '
        Me.P4.Location = New System.Drawing.Point(4, 23)
        Me.P4.Name = "P4"
        Me.P4.Size = New System.Drawing.Size(1, 20)
        Me.P4.TabIndex = 8
        '
        'P3
        '
        Me.P3.Location = New System.Drawing.Point(12, 23)
        Me.P3.Name = "P3"
        Me.P3.Size = New System.Drawing.Size(1, 20)
        Me.P3.TabIndex = 10
        '
        'P1
        '
        Me.P1.Location = New System.Drawing.Point(100, 23)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(20, 20)
        Me.P1.TabIndex = 14
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(100, 1)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(41, 12)
        Me.Label62.TabIndex = 13
        Me.Label62.Text = "快一年"
        '
        'Groupbox8
        '
        Groupbox8.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Groupbox8.ColumnCount = 4
        Groupbox8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.46875!))
        Groupbox8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.53125!))
        Groupbox8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Groupbox8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 190.0!))
        Groupbox8.Controls.Add(Me.PW6, 3, 7)
        Groupbox8.Controls.Add(Me.Label64, 0, 0)
        Groupbox8.Controls.Add(Me.PW5, 3, 6)
        Groupbox8.Controls.Add(Me.Label65, 1, 0)
        Groupbox8.Controls.Add(Me.PW4, 3, 5)
        Groupbox8.Controls.Add(Me.Label66, 2, 0)
        Groupbox8.Controls.Add(Me.PW3, 3, 4)
        Groupbox8.Controls.Add(Me.Label67, 3, 0)
        Groupbox8.Controls.Add(Me.PW2, 3, 3)
        Groupbox8.Controls.Add(Me.Label68, 0, 1)
        Groupbox8.Controls.Add(Me.PW1, 3, 2)
        Groupbox8.Controls.Add(Me.Label69, 0, 2)
        Groupbox8.Controls.Add(Me.PW0, 3, 1)
        Groupbox8.Controls.Add(Me.Label70, 0, 3)
        Groupbox8.Controls.Add(Me.LblWP6, 2, 7)
        Groupbox8.Controls.Add(Me.Label71, 0, 4)
        Groupbox8.Controls.Add(Me.LblWP5, 2, 6)
        Groupbox8.Controls.Add(Me.Label72, 0, 5)
        Groupbox8.Controls.Add(Me.LblWP4, 2, 5)
        Groupbox8.Controls.Add(Me.Label73, 0, 6)
        Groupbox8.Controls.Add(Me.LblWP3, 2, 4)
        Groupbox8.Controls.Add(Me.Label74, 0, 7)
        Groupbox8.Controls.Add(Me.LblWP2, 2, 3)
        Groupbox8.Controls.Add(Me.LblWlz0, 1, 1)
        Groupbox8.Controls.Add(Me.LblWP1, 2, 2)
        Groupbox8.Controls.Add(Me.LblWlz1, 1, 2)
        Groupbox8.Controls.Add(Me.LblWP0, 2, 1)
        Groupbox8.Controls.Add(Me.LblWlz2, 1, 3)
        Groupbox8.Controls.Add(Me.LblWlz3, 1, 4)
        Groupbox8.Controls.Add(Me.LblWlz4, 1, 5)
        Groupbox8.Controls.Add(Me.LblWlz5, 1, 6)
        Groupbox8.Controls.Add(Me.LblWlz6, 1, 7)
        Me.Groupbox8.Location = New System.Drawing.Point(22, 112)
    End Sub

End Class
