Partial Class FrmEDAZL
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEDAZL))
        Me.TxtSetDN1151.Location = New System.Drawing.Point(102, 33)
        Me.TxtSetDN1151.Name = "TxtSetDN1151"
        Me.TxtSetDN1151.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN1151.TabIndex = 50
        Me.TxtSetDN1150.Location = New System.Drawing.Point(102, 6)
        Me.TxtSetDN1150.Name = "TxtSetDN1150"
        Me.TxtSetDN1150.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN1150.TabIndex = 47
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(194, 91)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(35, 12)
        Me.Label120.TabIndex = 57
        Me.Label120.Text = "kvarh"
        Me.LblDN1153.AutoSize = True
        Me.LblDN1153.Location = New System.Drawing.Point(16, 91)
        Me.LblDN1153.Name = "LblDN1153"
        Me.LblDN1153.Size = New System.Drawing.Size(89, 12)
        Me.LblDN1153.TabIndex = 55
        Me.LblDN1153.Text = "反向无功电能："
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(194, 64)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(35, 12)
        Me.Label122.TabIndex = 54
        Me.Label122.Text = "kvarh"
        Me.LblDN1152.AutoSize = True
        Me.LblDN1152.Location = New System.Drawing.Point(16, 64)
        Me.LblDN1152.Name = "LblDN1152"
        Me.LblDN1152.Size = New System.Drawing.Size(89, 12)
        Me.LblDN1152.TabIndex = 52
        Me.LblDN1152.Text = "正向无功电能："
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(194, 37)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(23, 12)
        Me.Label124.TabIndex = 51
        Me.Label124.Text = "kWh"
        Me.LblDN1151.AutoSize = True
        Me.LblDN1151.Location = New System.Drawing.Point(16, 37)
        Me.LblDN1151.Name = "LblDN1151"
        Me.LblDN1151.Size = New System.Drawing.Size(89, 12)
        Me.LblDN1151.TabIndex = 49
        Me.LblDN1151.Text = "反向有功电能："
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(194, 10)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(23, 12)
        Me.Label126.TabIndex = 48
        Me.Label126.Text = "kWh"
        Me.LblDN1150.AutoSize = True
        Me.LblDN1150.Location = New System.Drawing.Point(16, 10)
        Me.LblDN1150.Name = "LblDN1150"
        Me.LblDN1150.Size = New System.Drawing.Size(89, 12)
        Me.LblDN1150.TabIndex = 46
        Me.LblDN1150.Text = "正向有功电能："
        Me.Button17.Location = New System.Drawing.Point(298, 19)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(55, 23)
        Me.Button17.TabIndex = 6
        Me.Button17.Text = "设置"
        Me.Button17.UseVisualStyleBackColor = True
        Me.TxtDNPwd115.Location = New System.Drawing.Point(177, 21)
        Me.TxtDNPwd115.Name = "TxtDNPwd115"
        Me.TxtDNPwd115.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtDNPwd115.Size = New System.Drawing.Size(115, 21)
        Me.TxtDNPwd115.TabIndex = 5
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(10, 25)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(161, 12)
        Me.Label128.TabIndex = 4
        Me.Label128.Text = "请输入设置电能时所需密码："
        Me.GroupBox21.Controls.Add(Me.Label103)
        Me.GroupBox21.Controls.Add(Me.BtnReadKG)
        Me.GroupBox21.Controls.Add(Me.Label102)
        Me.GroupBox21.Controls.Add(Me.Poff)
        Me.GroupBox21.Controls.Add(Me.Pon)
        Me.GroupBox21.Location = New System.Drawing.Point(451, 5)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(370, 67)
        Me.GroupBox21.TabIndex = 12
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "开关量状态"
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(132, 41)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(221, 12)
        Me.Label103.TabIndex = 54
        Me.Label103.Text = "说明：手动点击开关可改变开关输出状态"
        Me.BtnReadKG.Location = New System.Drawing.Point(134, 15)
        Me.BtnReadKG.Name = "BtnReadKG"
        Me.BtnReadKG.Size = New System.Drawing.Size(54, 23)
        Me.BtnReadKG.TabIndex = 53
        Me.BtnReadKG.Text = "读取"
        Me.BtnReadKG.UseVisualStyleBackColor = True
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(6, 29)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(29, 12)
        Me.Label102.TabIndex = 52
        Me.Label102.Text = "DO0:"
        Me.Poff.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Poff.Image = CType(resources.GetObject("Poff.Image"), System.Drawing.Image)
        Me.Poff.Location = New System.Drawing.Point(41, 12)
        Me.Poff.Name = "Poff"
        Me.Poff.Size = New System.Drawing.Size(87, 45)
        Me.Poff.TabIndex = 55
        Me.Poff.TabStop = False
        Me.Poff.Visible = False
        Me.Pon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pon.Image = CType(resources.GetObject("Pon.Image"), System.Drawing.Image)
        Me.Pon.Location = New System.Drawing.Point(41, 12)
        Me.Pon.Name = "Pon"
        Me.Pon.Size = New System.Drawing.Size(87, 45)
        Me.Pon.TabIndex = 0
        Me.Pon.TabStop = False
        Me.Pon.Visible = False
        Me.GroupBox20.Controls.Add(Me.TxtDianBiao)
        Me.GroupBox20.Controls.Add(Me.BtnSetDianBiao)
        Me.GroupBox20.Controls.Add(Me.BtnReadDianBiao)
        Me.GroupBox20.Controls.Add(Me.Label101)
        Me.GroupBox20.Location = New System.Drawing.Point(3, 350)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(442, 49)
        Me.GroupBox20.TabIndex = 11
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "电表账号寄存器"
        Me.TxtDianBiao.Location = New System.Drawing.Point(72, 13)
        Me.TxtDianBiao.Name = "TxtDianBiao"
        Me.TxtDianBiao.Size = New System.Drawing.Size(204, 21)
        Me.TxtDianBiao.TabIndex = 24
        Me.BtnSetDianBiao.Location = New System.Drawing.Point(357, 13)
        Me.BtnSetDianBiao.Name = "BtnSetDianBiao"
        Me.BtnSetDianBiao.Size = New System.Drawing.Size(54, 23)
        Me.BtnSetDianBiao.TabIndex = 23
        Me.BtnSetDianBiao.Text = "设置"
        Me.BtnSetDianBiao.UseVisualStyleBackColor = True
        Me.BtnReadDianBiao.Location = New System.Drawing.Point(293, 13)
        Me.BtnReadDianBiao.Name = "BtnReadDianBiao"
        Me.BtnReadDianBiao.Size = New System.Drawing.Size(54, 23)
        Me.BtnReadDianBiao.TabIndex = 22
        Me.BtnReadDianBiao.Text = "读取"
        Me.BtnReadDianBiao.UseVisualStyleBackColor = True
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(7, 18)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(65, 12)
        Me.Label101.TabIndex = 4
        Me.Label101.Text = "电表账号："
        Me.GroupBox19.Controls.Add(Me.Txt645Addr115)
        Me.GroupBox19.Controls.Add(Me.BtnSet645Addr115)
        Me.GroupBox19.Controls.Add(Me.BtnRead645Addr115)
        Me.GroupBox19.Controls.Add(Me.Label100)
        Me.GroupBox19.Location = New System.Drawing.Point(3, 289)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(442, 49)
        Me.GroupBox19.TabIndex = 10
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "645地址"
        Me.Txt645Addr115.Location = New System.Drawing.Point(72, 13)
        Me.Txt645Addr115.Name = "Txt645Addr115"
        Me.Txt645Addr115.Size = New System.Drawing.Size(204, 21)
        Me.Txt645Addr115.TabIndex = 24
        Me.BtnSet645Addr115.Location = New System.Drawing.Point(357, 13)
        Me.BtnSet645Addr115.Name = "BtnSet645Addr115"
        Me.BtnSet645Addr115.Size = New System.Drawing.Size(54, 23)
        Me.BtnSet645Addr115.TabIndex = 23
        Me.BtnSet645Addr115.Text = "设置"
        Me.BtnSet645Addr115.UseVisualStyleBackColor = True
        Me.BtnRead645Addr115.Location = New System.Drawing.Point(293, 13)
        Me.BtnRead645Addr115.Name = "BtnRead645Addr115"
        Me.BtnRead645Addr115.Size = New System.Drawing.Size(54, 23)
        Me.BtnRead645Addr115.TabIndex = 22
        Me.BtnRead645Addr115.Text = "读取"
        Me.BtnRead645Addr115.UseVisualStyleBackColor = True
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(7, 18)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(59, 12)
        Me.Label100.TabIndex = 4
        Me.Label100.Text = "645地址："
        Me.GroupBox14.Controls.Add(Me.Button6)
        Me.GroupBox14.Controls.Add(Me.GroupBox18)
        Me.GroupBox14.Controls.Add(Me.GroupBox17)
        Me.GroupBox14.Controls.Add(Me.GroupBox16)
        Me.GroupBox14.Controls.Add(Me.GroupBox15)
        Me.GroupBox14.Location = New System.Drawing.Point(3, 5)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(442, 278)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "基本参数设置"
        Me.Button6.Location = New System.Drawing.Point(175, 230)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(125, 26)
        Me.Button6.TabIndex = 57
        Me.Button6.Text = "读取所有参数"
        Me.Button6.UseVisualStyleBackColor = True
        Me.GroupBox18.Controls.Add(Me.BtnSetGL115)
        Me.GroupBox18.Controls.Add(Me.TxtGLData)
        Me.GroupBox18.Controls.Add(Me.Label99)
        Me.GroupBox18.Location = New System.Drawing.Point(264, 136)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(169, 87)
        Me.GroupBox18.TabIndex = 3
        Me.GroupBox18.TabStop = False
        Me.BtnSetGL115.Location = New System.Drawing.Point(53, 58)
        Me.BtnSetGL115.Name = "BtnSetGL115"
        Me.BtnSetGL115.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetGL115.TabIndex = 57
        Me.BtnSetGL115.Text = "设置"
        Me.BtnSetGL115.UseVisualStyleBackColor = True
        Me.TxtGLData.Location = New System.Drawing.Point(55, 33)
        Me.TxtGLData.Name = "TxtGLData"
        Me.TxtGLData.Size = New System.Drawing.Size(77, 21)
        Me.TxtGLData.TabIndex = 54
        Me.TxtGLData.Text = "3"
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(9, 18)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(119, 12)
        Me.Label99.TabIndex = 53
        Me.Label99.Text = "过流保护门限值(A)："
        Me.GroupBox17.Controls.Add(Me.BtnSetYFF115)
        Me.GroupBox17.Controls.Add(Me.ChkGLBB)
        Me.GroupBox17.Controls.Add(Me.ChkYFF)
        Me.GroupBox17.Location = New System.Drawing.Point(6, 136)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(252, 87)
        Me.GroupBox17.TabIndex = 2
        Me.GroupBox17.TabStop = False
        Me.BtnSetYFF115.Location = New System.Drawing.Point(98, 58)
        Me.BtnSetYFF115.Name = "BtnSetYFF115"
        Me.BtnSetYFF115.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetYFF115.TabIndex = 56
        Me.BtnSetYFF115.Text = "设置"
        Me.BtnSetYFF115.UseVisualStyleBackColor = True
        Me.ChkGLBB.AutoSize = True
        Me.ChkGLBB.Location = New System.Drawing.Point(8, 42)
        Me.ChkGLBB.Name = "ChkGLBB"
        Me.ChkGLBB.Size = New System.Drawing.Size(216, 16)
        Me.ChkGLBB.TabIndex = 1
        Me.ChkGLBB.Text = "过流保护功能是否使能，选中为使能"
        Me.ChkGLBB.UseVisualStyleBackColor = True
        Me.ChkYFF.AutoSize = True
        Me.ChkYFF.Location = New System.Drawing.Point(8, 20)
        Me.ChkYFF.Name = "ChkYFF"
        Me.ChkYFF.Size = New System.Drawing.Size(204, 16)
        Me.ChkYFF.TabIndex = 0
        Me.ChkYFF.Text = "预付费功能是否使能，选中为使能"
        Me.ChkYFF.UseVisualStyleBackColor = True
        Me.GroupBox16.Controls.Add(Me.TxtIbb115)
        Me.GroupBox16.Controls.Add(Me.Label95)
        Me.GroupBox16.Controls.Add(Me.TxtUbb115)
        Me.GroupBox16.Controls.Add(Me.Label96)
        Me.GroupBox16.Controls.Add(Me.TxtI0115)
        Me.GroupBox16.Controls.Add(Me.Label97)
        Me.GroupBox16.Controls.Add(Me.TxtU0115)
        Me.GroupBox16.Controls.Add(Me.Label98)
        Me.GroupBox16.Location = New System.Drawing.Point(264, 12)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(169, 123)
        Me.GroupBox16.TabIndex = 1
        Me.GroupBox16.TabStop = False
        Me.TxtIbb115.Location = New System.Drawing.Point(82, 96)
        Me.TxtIbb115.Name = "TxtIbb115"
        Me.TxtIbb115.Size = New System.Drawing.Size(77, 21)
        Me.TxtIbb115.TabIndex = 52
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(24, 99)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(65, 12)
        Me.Label95.TabIndex = 51
        Me.Label95.Text = "电流变比："
        Me.TxtUbb115.Location = New System.Drawing.Point(82, 68)
        Me.TxtUbb115.Name = "TxtUbb115"
        Me.TxtUbb115.Size = New System.Drawing.Size(77, 21)
        Me.TxtUbb115.TabIndex = 50
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(24, 71)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(65, 12)
        Me.Label96.TabIndex = 49
        Me.Label96.Text = "电压变比："
        Me.TxtI0115.Location = New System.Drawing.Point(82, 38)
        Me.TxtI0115.Name = "TxtI0115"
        Me.TxtI0115.Size = New System.Drawing.Size(77, 21)
        Me.TxtI0115.TabIndex = 48
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(6, 41)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(83, 12)
        Me.Label97.TabIndex = 47
        Me.Label97.Text = "电流量程(A)："
        Me.TxtU0115.Location = New System.Drawing.Point(82, 11)
        Me.TxtU0115.Name = "TxtU0115"
        Me.TxtU0115.Size = New System.Drawing.Size(77, 21)
        Me.TxtU0115.TabIndex = 46
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(6, 14)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(83, 12)
        Me.Label98.TabIndex = 45
        Me.Label98.Text = "电压量程(V)："
        Me.GroupBox15.Controls.Add(Me.BtnSetBTL115)
        Me.GroupBox15.Controls.Add(Me.CmbSetVerfy115)
        Me.GroupBox15.Controls.Add(Me.Label92)
        Me.GroupBox15.Controls.Add(Me.CmbSetBTL115)
        Me.GroupBox15.Controls.Add(Me.Label93)
        Me.GroupBox15.Controls.Add(Me.TxtSetAddr115)
        Me.GroupBox15.Controls.Add(Me.Label94)
        Me.GroupBox15.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(252, 123)
        Me.GroupBox15.TabIndex = 0
        Me.GroupBox15.TabStop = False
        Me.BtnSetBTL115.Location = New System.Drawing.Point(98, 87)
        Me.BtnSetBTL115.Name = "BtnSetBTL115"
        Me.BtnSetBTL115.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetBTL115.TabIndex = 55
        Me.BtnSetBTL115.Text = "设置"
        Me.BtnSetBTL115.UseVisualStyleBackColor = True
        Me.CmbSetVerfy115.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy115.FormattingEnabled = True
        Me.CmbSetVerfy115.Location = New System.Drawing.Point(129, 61)
        Me.CmbSetVerfy115.Name = "CmbSetVerfy115"
        Me.CmbSetVerfy115.Size = New System.Drawing.Size(116, 20)
        Me.CmbSetVerfy115.TabIndex = 54
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(54, 68)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(65, 12)
        Me.Label92.TabIndex = 53
        Me.Label92.Text = "通讯校验："
        Me.CmbSetBTL115.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL115.FormattingEnabled = True
        Me.CmbSetBTL115.Location = New System.Drawing.Point(129, 35)
        Me.CmbSetBTL115.Name = "CmbSetBTL115"
        Me.CmbSetBTL115.Size = New System.Drawing.Size(116, 20)
        Me.CmbSetBTL115.TabIndex = 52
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(6, 17)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(113, 12)
        Me.Label93.TabIndex = 49
        Me.Label93.Text = "设备地址(1～247)："
        Me.TxtSetAddr115.Location = New System.Drawing.Point(129, 11)
        Me.TxtSetAddr115.Name = "TxtSetAddr115"
        Me.TxtSetAddr115.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr115.TabIndex = 50
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(42, 42)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(77, 12)
        Me.Label94.TabIndex = 51
        Me.Label94.Text = "通讯波特率："
        Me.TabPage9.Controls.Add(Me.GroupBox23)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(824, 419)
        Me.TabPage9.TabIndex = 4
        Me.TabPage9.Text = "电能设置"
        Me.TabPage9.UseVisualStyleBackColor = True
        Me.GroupBox23.Controls.Add(Me.Panel5)
        Me.GroupBox23.Controls.Add(Me.Button10)
        Me.GroupBox23.Controls.Add(Me.TextBox5)
        Me.GroupBox23.Controls.Add(Me.Label111)
        Me.GroupBox23.Location = New System.Drawing.Point(23, 3)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(500, 414)
        Me.GroupBox23.TabIndex = 6
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "电能读取和设置"
        Me.Panel5.Controls.Add(Me.BtnDN11)
        Me.Panel5.Controls.Add(Me.BtnDN10)
        Me.Panel5.Controls.Add(Me.BtnDN9)
        Me.Panel5.Controls.Add(Me.BtnDN8)
        Me.Panel5.Controls.Add(Me.BtnDN7)
        Me.Panel5.Controls.Add(Me.BtnDN6)
        Me.Panel5.Controls.Add(Me.BtnDN5)
        Me.Panel5.Controls.Add(Me.BtnDN4)
        Me.Panel5.Controls.Add(Me.TxtSetDN11)
        Me.Panel5.Controls.Add(Me.TxtSetDN10)
        Me.Panel5.Controls.Add(Me.L6dw1)
        Me.Panel5.Controls.Add(Me.L6F)
        Me.Panel5.Controls.Add(Me.L6dw0)
        Me.Panel5.Controls.Add(Me.L6Z)
        Me.Panel5.Controls.Add(Me.TxtSetDN9)
        Me.Panel5.Controls.Add(Me.TxtSetDN8)
        Me.Panel5.Controls.Add(Me.L5dw1)
        Me.Panel5.Controls.Add(Me.L5F)
        Me.Panel5.Controls.Add(Me.L5dw0)
        Me.Panel5.Controls.Add(Me.L5Z)
        Me.Panel5.Controls.Add(Me.TxtSetDN7)
        Me.Panel5.Controls.Add(Me.TxtSetDN6)
        Me.Panel5.Controls.Add(Me.Label117)
        Me.Panel5.Controls.Add(Me.Label119)
        Me.Panel5.Controls.Add(Me.Label121)
        Me.Panel5.Controls.Add(Me.Label123)
        Me.Panel5.Controls.Add(Me.TxtSetDN5)
        Me.Panel5.Controls.Add(Me.TxtSetDN4)
        Me.Panel5.Controls.Add(Me.Label112)
        Me.Panel5.Controls.Add(Me.Label113)
        Me.Panel5.Controls.Add(Me.Label114)
        Me.Panel5.Controls.Add(Me.Label115)
        Me.Panel5.Controls.Add(Me.BtnDN3)
        Me.Panel5.Controls.Add(Me.BtnDN2)
        Me.Panel5.Controls.Add(Me.BtnDN1)
        Me.Panel5.Controls.Add(Me.BtnDN0)
        Me.Panel5.Controls.Add(Me.Button9)
        Me.Panel5.Controls.Add(Me.GroupBox24)
        Me.Panel5.Controls.Add(Me.TxtSetDN3)
        Me.Panel5.Controls.Add(Me.TxtSetDN2)
        Me.Panel5.Controls.Add(Me.TxtSetDN1)
        Me.Panel5.Controls.Add(Me.TxtSetDN0)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.Label104)
        Me.Panel5.Controls.Add(Me.Label105)
        Me.Panel5.Controls.Add(Me.Label106)
        Me.Panel5.Controls.Add(Me.Label107)
        Me.Panel5.Controls.Add(Me.Label108)
        Me.Panel5.Controls.Add(Me.Label109)
        Me.Panel5.Controls.Add(Me.Label110)
        Me.Panel5.Enabled = False
        Me.Panel5.Location = New System.Drawing.Point(11, 45)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(475, 363)
        Me.Panel5.TabIndex = 7
        Me.BtnDN11.Location = New System.Drawing.Point(225, 301)
        Me.BtnDN11.Name = "BtnDN11"
        Me.BtnDN11.Size = New System.Drawing.Size(54, 23)
        Me.BtnDN11.TabIndex = 95
        Me.BtnDN11.Text = "设置"
        Me.BtnDN11.UseVisualStyleBackColor = True
        Me.BtnDN10.Location = New System.Drawing.Point(225, 274)
        Me.BtnDN10.Name = "BtnDN10"
        Me.BtnDN10.Size = New System.Drawing.Size(54, 23)
        Me.BtnDN10.TabIndex = 94
        Me.BtnDN10.Text = "设置"
        Me.BtnDN10.UseVisualStyleBackColor = True
        Me.BtnDN9.Location = New System.Drawing.Point(225, 247)
        Me.BtnDN9.Name = "BtnDN9"
        Me.BtnDN9.Size = New System.Drawing.Size(54, 23)
        Me.BtnDN9.TabIndex = 93
        Me.BtnDN9.Text = "设置"
        Me.BtnDN9.UseVisualStyleBackColor = True
        Me.BtnDN8.Location = New System.Drawing.Point(225, 220)
        Me.BtnDN8.Name = "BtnDN8"
        Me.BtnDN8.Size = New System.Drawing.Size(54, 23)
        Me.BtnDN8.TabIndex = 92
        Me.BtnDN8.Text = "设置"
        Me.BtnDN8.UseVisualStyleBackColor = True
        Me.BtnDN7.Location = New System.Drawing.Point(225, 194)
        Me.BtnDN7.Name = "BtnDN7"
        Me.BtnDN7.Size = New System.Drawing.Size(54, 23)
        Me.BtnDN7.TabIndex = 91
        Me.BtnDN7.Text = "设置"
        Me.BtnDN7.UseVisualStyleBackColor = True
        Me.BtnDN6.Location = New System.Drawing.Point(225, 167)
        Me.BtnDN6.Name = "BtnDN6"
        Me.BtnDN6.Size = New System.Drawing.Size(54, 23)
        Me.BtnDN6.TabIndex = 90
        Me.BtnDN6.Text = "设置"
        Me.BtnDN6.UseVisualStyleBackColor = True
        Me.BtnDN5.Location = New System.Drawing.Point(225, 140)
        Me.BtnDN5.Name = "BtnDN5"
        Me.BtnDN5.Size = New System.Drawing.Size(54, 23)
        Me.BtnDN5.TabIndex = 89
        Me.BtnDN5.Text = "设置"
        Me.BtnDN5.UseVisualStyleBackColor = True
        Me.BtnDN4.Location = New System.Drawing.Point(225, 113)
        Me.BtnDN4.Name = "BtnDN4"
        Me.BtnDN4.Size = New System.Drawing.Size(54, 23)
        Me.BtnDN4.TabIndex = 88
        Me.BtnDN4.Text = "设置"
        Me.BtnDN4.UseVisualStyleBackColor = True
        Me.TxtSetDN11.Location = New System.Drawing.Point(110, 303)
        Me.TxtSetDN11.Name = "TxtSetDN11"
        Me.TxtSetDN11.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN11.TabIndex = 86
        Me.TxtSetDN10.Location = New System.Drawing.Point(110, 276)
        Me.TxtSetDN10.Name = "TxtSetDN10"
        Me.TxtSetDN10.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN10.TabIndex = 83
        Me.L6dw1.AutoSize = True
        Me.L6dw1.Location = New System.Drawing.Point(202, 307)
        Me.L6dw1.Name = "L6dw1"
        Me.L6dw1.Size = New System.Drawing.Size(23, 12)
        Me.L6dw1.TabIndex = 87
        Me.L6dw1.Text = "kWh"
        Me.L6F.AutoSize = True
        Me.L6F.Location = New System.Drawing.Point(3, 307)
        Me.L6F.Name = "L6F"
        Me.L6F.Size = New System.Drawing.Size(107, 12)
        Me.L6F.TabIndex = 85
        Me.L6F.Text = "6路反向有功电能："
        Me.L6dw0.AutoSize = True
        Me.L6dw0.Location = New System.Drawing.Point(202, 280)
        Me.L6dw0.Name = "L6dw0"
        Me.L6dw0.Size = New System.Drawing.Size(23, 12)
        Me.L6dw0.TabIndex = 84
        Me.L6dw0.Text = "kWh"
        Me.L6Z.AutoSize = True
        Me.L6Z.Location = New System.Drawing.Point(3, 280)
        Me.L6Z.Name = "L6Z"
        Me.L6Z.Size = New System.Drawing.Size(107, 12)
        Me.L6Z.TabIndex = 82
        Me.L6Z.Text = "6路正向有功电能："
        Me.TxtSetDN9.Location = New System.Drawing.Point(110, 249)
        Me.TxtSetDN9.Name = "TxtSetDN9"
        Me.TxtSetDN9.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN9.TabIndex = 80
        Me.TxtSetDN8.Location = New System.Drawing.Point(110, 222)
        Me.TxtSetDN8.Name = "TxtSetDN8"
        Me.TxtSetDN8.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN8.TabIndex = 77
        Me.L5dw1.AutoSize = True
        Me.L5dw1.Location = New System.Drawing.Point(202, 253)
        Me.L5dw1.Name = "L5dw1"
        Me.L5dw1.Size = New System.Drawing.Size(23, 12)
        Me.L5dw1.TabIndex = 81
        Me.L5dw1.Text = "kWh"
        Me.L5F.AutoSize = True
        Me.L5F.Location = New System.Drawing.Point(3, 253)
        Me.L5F.Name = "L5F"
        Me.L5F.Size = New System.Drawing.Size(107, 12)
        Me.L5F.TabIndex = 79
        Me.L5F.Text = "5路反向有功电能："
        Me.L5dw0.AutoSize = True
        Me.L5dw0.Location = New System.Drawing.Point(202, 226)
        Me.L5dw0.Name = "L5dw0"
        Me.L5dw0.Size = New System.Drawing.Size(23, 12)
        Me.L5dw0.TabIndex = 78
        Me.L5dw0.Text = "kWh"
        Me.L5Z.AutoSize = True
        Me.L5Z.Location = New System.Drawing.Point(3, 226)
        Me.L5Z.Name = "L5Z"
        Me.L5Z.Size = New System.Drawing.Size(107, 12)
        Me.L5Z.TabIndex = 76
        Me.L5Z.Text = "5路正向有功电能："
        Me.TxtSetDN7.Location = New System.Drawing.Point(110, 195)
        Me.TxtSetDN7.Name = "TxtSetDN7"
        Me.TxtSetDN7.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN7.TabIndex = 74
        Me.TxtSetDN6.Location = New System.Drawing.Point(110, 168)
        Me.TxtSetDN6.Name = "TxtSetDN6"
        Me.TxtSetDN6.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN6.TabIndex = 71
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(202, 199)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(23, 12)
        Me.Label117.TabIndex = 75
        Me.Label117.Text = "kWh"
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(3, 199)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(107, 12)
        Me.Label119.TabIndex = 73
        Me.Label119.Text = "4路反向有功电能："
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(202, 172)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(23, 12)
        Me.Label121.TabIndex = 72
        Me.Label121.Text = "kWh"
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(3, 172)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(107, 12)
        Me.Label123.TabIndex = 70
        Me.Label123.Text = "4路正向有功电能："
        Me.TxtSetDN5.Location = New System.Drawing.Point(110, 141)
        Me.TxtSetDN5.Name = "TxtSetDN5"
        Me.TxtSetDN5.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN5.TabIndex = 68
        Me.TxtSetDN4.Location = New System.Drawing.Point(110, 114)
        Me.TxtSetDN4.Name = "TxtSetDN4"
        Me.TxtSetDN4.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN4.TabIndex = 65
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(202, 145)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(23, 12)
        Me.Label112.TabIndex = 69
        Me.Label112.Text = "kWh"
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(3, 145)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(107, 12)
        Me.Label113.TabIndex = 67
        Me.Label113.Text = "3路反向有功电能："
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(202, 118)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(23, 12)
        Me.Label114.TabIndex = 66
        Me.Label114.Text = "kWh"
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(3, 118)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(107, 12)
        Me.Label115.TabIndex = 64
        Me.Label115.Text = "3路正向有功电能："
        Me.BtnDN3.Location = New System.Drawing.Point(225, 88)
        Me.BtnDN3.Name = "BtnDN3"
        Me.BtnDN3.Size = New System.Drawing.Size(54, 23)
        Me.BtnDN3.TabIndex = 63
        Me.BtnDN3.Text = "设置"
        Me.BtnDN3.UseVisualStyleBackColor = True
        Me.BtnDN2.Location = New System.Drawing.Point(225, 61)
        Me.BtnDN2.Name = "BtnDN2"
        Me.BtnDN2.Size = New System.Drawing.Size(54, 23)
        Me.BtnDN2.TabIndex = 62
        Me.BtnDN2.Text = "设置"
        Me.BtnDN2.UseVisualStyleBackColor = True
        Me.BtnDN1.Location = New System.Drawing.Point(225, 34)
        Me.BtnDN1.Name = "BtnDN1"
        Me.BtnDN1.Size = New System.Drawing.Size(54, 23)
        Me.BtnDN1.TabIndex = 61
        Me.BtnDN1.Text = "设置"
        Me.BtnDN1.UseVisualStyleBackColor = True
        Me.BtnDN0.Location = New System.Drawing.Point(225, 7)
        Me.BtnDN0.Name = "BtnDN0"
        Me.BtnDN0.Size = New System.Drawing.Size(54, 23)
        Me.BtnDN0.TabIndex = 60
        Me.BtnDN0.Text = "设置"
        Me.BtnDN0.UseVisualStyleBackColor = True
        Me.Button9.Location = New System.Drawing.Point(166, 331)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(98, 29)
        Me.Button9.TabIndex = 59
        Me.Button9.Text = "读取"
        Me.Button9.UseVisualStyleBackColor = True
        Me.GroupBox24.Controls.Add(Me.LClearElec11)
        Me.GroupBox24.Controls.Add(Me.LClearElec10)
        Me.GroupBox24.Controls.Add(Me.LClearElec9)
        Me.GroupBox24.Controls.Add(Me.LClearElec8)
        Me.GroupBox24.Controls.Add(Me.LClearElec7)
        Me.GroupBox24.Controls.Add(Me.LClearElec6)
        Me.GroupBox24.Controls.Add(Me.LClearElec5)
        Me.GroupBox24.Controls.Add(Me.LClearElec4)
        Me.GroupBox24.Controls.Add(Me.LClearElec3)
        Me.GroupBox24.Controls.Add(Me.LClearElec2)
        Me.GroupBox24.Controls.Add(Me.LClearElec1)
        Me.GroupBox24.Controls.Add(Me.LClearElec0)
        Me.GroupBox24.Location = New System.Drawing.Point(285, 3)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(187, 321)
        Me.GroupBox24.TabIndex = 58
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "清除电能"
        Me.LClearElec11.AutoSize = True
        Me.LClearElec11.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LClearElec11.Location = New System.Drawing.Point(6, 292)
        Me.LClearElec11.Name = "LClearElec11"
        Me.LClearElec11.Size = New System.Drawing.Size(140, 14)
        Me.LClearElec11.TabIndex = 11
        Me.LClearElec11.TabStop = True
        Me.LClearElec11.Text = "清除6路反向有功电能"
        Me.LClearElec10.AutoSize = True
        Me.LClearElec10.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LClearElec10.Location = New System.Drawing.Point(6, 267)
        Me.LClearElec10.Name = "LClearElec10"
        Me.LClearElec10.Size = New System.Drawing.Size(140, 14)
        Me.LClearElec10.TabIndex = 10
        Me.LClearElec10.TabStop = True
        Me.LClearElec10.Text = "清除6路正向有功电能"
        Me.LClearElec9.AutoSize = True
        Me.LClearElec9.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LClearElec9.Location = New System.Drawing.Point(6, 242)
        Me.LClearElec9.Name = "LClearElec9"
        Me.LClearElec9.Size = New System.Drawing.Size(140, 14)
        Me.LClearElec9.TabIndex = 9
        Me.LClearElec9.TabStop = True
        Me.LClearElec9.Text = "清除5路反向有功电能"
        Me.LClearElec8.AutoSize = True
        Me.LClearElec8.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LClearElec8.Location = New System.Drawing.Point(6, 217)
        Me.LClearElec8.Name = "LClearElec8"
        Me.LClearElec8.Size = New System.Drawing.Size(140, 14)
        Me.LClearElec8.TabIndex = 8
        Me.LClearElec8.TabStop = True
        Me.LClearElec8.Text = "清除5路正向有功电能"
        Me.LClearElec7.AutoSize = True
        Me.LClearElec7.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LClearElec7.Location = New System.Drawing.Point(6, 192)
        Me.LClearElec7.Name = "LClearElec7"
        Me.LClearElec7.Size = New System.Drawing.Size(140, 14)
        Me.LClearElec7.TabIndex = 7
        Me.LClearElec7.TabStop = True
        Me.LClearElec7.Text = "清除4路反向有功电能"
        Me.LClearElec6.AutoSize = True
        Me.LClearElec6.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LClearElec6.Location = New System.Drawing.Point(6, 167)
        Me.LClearElec6.Name = "LClearElec6"
        Me.LClearElec6.Size = New System.Drawing.Size(140, 14)
        Me.LClearElec6.TabIndex = 6
        Me.LClearElec6.TabStop = True
        Me.LClearElec6.Text = "清除4路正向有功电能"
        Me.LClearElec5.AutoSize = True
        Me.LClearElec5.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LClearElec5.Location = New System.Drawing.Point(6, 142)
        Me.LClearElec5.Name = "LClearElec5"
        Me.LClearElec5.Size = New System.Drawing.Size(140, 14)
        Me.LClearElec5.TabIndex = 5
        Me.LClearElec5.TabStop = True
        Me.LClearElec5.Text = "清除3路反向有功电能"
        Me.LClearElec4.AutoSize = True
        Me.LClearElec4.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LClearElec4.Location = New System.Drawing.Point(6, 117)
        Me.LClearElec4.Name = "LClearElec4"
        Me.LClearElec4.Size = New System.Drawing.Size(140, 14)
        Me.LClearElec4.TabIndex = 4
        Me.LClearElec4.TabStop = True
        Me.LClearElec4.Text = "清除3路正向有功电能"
        Me.LClearElec3.AutoSize = True
        Me.LClearElec3.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LClearElec3.Location = New System.Drawing.Point(6, 92)
        Me.LClearElec3.Name = "LClearElec3"
        Me.LClearElec3.Size = New System.Drawing.Size(140, 14)
        Me.LClearElec3.TabIndex = 3
        Me.LClearElec3.TabStop = True
        Me.LClearElec3.Text = "清除2路反向有功电能"
        Me.LClearElec2.AutoSize = True
        Me.LClearElec2.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LClearElec2.Location = New System.Drawing.Point(6, 67)
        Me.LClearElec2.Name = "LClearElec2"
        Me.LClearElec2.Size = New System.Drawing.Size(140, 14)
        Me.LClearElec2.TabIndex = 2
        Me.LClearElec2.TabStop = True
        Me.LClearElec2.Text = "清除2路正向有功电能"
        Me.LClearElec1.AutoSize = True
        Me.LClearElec1.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LClearElec1.Location = New System.Drawing.Point(6, 42)
        Me.LClearElec1.Name = "LClearElec1"
        Me.LClearElec1.Size = New System.Drawing.Size(140, 14)
        Me.LClearElec1.TabIndex = 1
        Me.LClearElec1.TabStop = True
        Me.LClearElec1.Text = "清除1路反向有功电能"
        Me.LClearElec0.AutoSize = True
        Me.LClearElec0.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LClearElec0.Location = New System.Drawing.Point(6, 17)
        Me.LClearElec0.Name = "LClearElec0"
        Me.LClearElec0.Size = New System.Drawing.Size(140, 14)
        Me.LClearElec0.TabIndex = 0
        Me.LClearElec0.TabStop = True
        Me.LClearElec0.Text = "清除1路正向有功电能"
        Me.TxtSetDN3.Location = New System.Drawing.Point(110, 87)
        Me.TxtSetDN3.Name = "TxtSetDN3"
        Me.TxtSetDN3.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN3.TabIndex = 56
        Me.TxtSetDN2.Location = New System.Drawing.Point(110, 60)
        Me.TxtSetDN2.Name = "TxtSetDN2"
        Me.TxtSetDN2.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN2.TabIndex = 53
        Me.TxtSetDN1.Location = New System.Drawing.Point(110, 33)
        Me.TxtSetDN1.Name = "TxtSetDN1"
        Me.TxtSetDN1.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN1.TabIndex = 50
        Me.TxtSetDN0.Location = New System.Drawing.Point(110, 6)
        Me.TxtSetDN0.Name = "TxtSetDN0"
        Me.TxtSetDN0.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDN0.TabIndex = 47
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(202, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 12)
        Me.Label5.TabIndex = 57
        Me.Label5.Text = "kWh"
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(3, 91)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(107, 12)
        Me.Label104.TabIndex = 55
        Me.Label104.Text = "2路反向有功电能："
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(202, 64)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(23, 12)
        Me.Label105.TabIndex = 54
        Me.Label105.Text = "kWh"
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(3, 64)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(107, 12)
        Me.Label106.TabIndex = 52
        Me.Label106.Text = "2路正向有功电能："
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(202, 37)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(23, 12)
        Me.Label107.TabIndex = 51
        Me.Label107.Text = "kWh"
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(3, 37)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(107, 12)
        Me.Label108.TabIndex = 49
        Me.Label108.Text = "1路反向有功电能："
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(202, 10)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(23, 12)
        Me.Label109.TabIndex = 48
        Me.Label109.Text = "kWh"
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(3, 10)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(107, 12)
        Me.Label110.TabIndex = 46
        Me.Label110.Text = "1路正向有功电能："
        Me.Button10.Location = New System.Drawing.Point(376, 20)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.TabIndex = 6
        Me.Button10.Text = "设置"
        Me.Button10.UseVisualStyleBackColor = True
        Me.TextBox5.Location = New System.Drawing.Point(177, 21)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox5.Size = New System.Drawing.Size(193, 21)
        Me.TextBox5.TabIndex = 5
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(10, 25)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(161, 12)
        Me.Label111.TabIndex = 4
        Me.Label111.Text = "请输入设置电能时所需密码："
        Me.CheckXunHuan.AutoSize = True
        Me.CheckXunHuan.Location = New System.Drawing.Point(233, 19)
        Me.CheckXunHuan.Name = "CheckXunHuan"
        Me.CheckXunHuan.Size = New System.Drawing.Size(72, 16)
        Me.CheckXunHuan.TabIndex = 18
        Me.CheckXunHuan.Text = "循环检测"
        Me.CheckXunHuan.UseVisualStyleBackColor = True
        Me.CmbCommModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCommModel.FormattingEnabled = True
        Me.CmbCommModel.Location = New System.Drawing.Point(18, 21)
    End Sub

End Class
