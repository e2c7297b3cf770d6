Partial Class FrmM48A
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage10)
        Me.TabControl3.Location = New System.Drawing.Point(4, 5)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(874, 497)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.CmbSetVerfy3)
        Me.TabPage5.Controls.Add(Me.Label38)
        Me.TabPage5.Controls.Add(Me.CmbSetBTL3)
        Me.TabPage5.Controls.Add(Me.Label39)
        Me.TabPage5.Controls.Add(Me.CmbSetVerfy2)
        Me.TabPage5.Controls.Add(Me.Label36)
        Me.TabPage5.Controls.Add(Me.CmbSetBTL2)
        Me.TabPage5.Controls.Add(Me.Label37)
        Me.TabPage5.Controls.Add(Me.TxtSetIbb)
        Me.TabPage5.Controls.Add(Me.LblSetIBB)
        Me.TabPage5.Controls.Add(Me.TxtSetUbb)
        Me.TabPage5.Controls.Add(Me.LblSetUbb)
        Me.TabPage5.Controls.Add(Me.GroupBox17)
        Me.TabPage5.Controls.Add(Me.GroupBox13)
        Me.TabPage5.Controls.Add(Me.GroupBox12)
        Me.TabPage5.Controls.Add(Me.GroupBox11)
        Me.TabPage5.Controls.Add(Me.Gtime208)
        Me.TabPage5.Controls.Add(Me.Button5)
        Me.TabPage5.Controls.Add(Me.GroupBox8)
        Me.TabPage5.Controls.Add(Me.GroupBox2)
        Me.TabPage5.Controls.Add(Me.Gpara)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(866, 471)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "基本参数设置"
        '
        'CmbSetVerfy3
        '
        Me.CmbSetVerfy3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy3.FormattingEnabled = True
        Me.CmbSetVerfy3.Location = New System.Drawing.Point(180, 376)
        Me.CmbSetVerfy3.Name = "CmbSetVerfy3"
        Me.CmbSetVerfy3.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetVerfy3.TabIndex = 170
        Me.CmbSetVerfy3.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(67, 381)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(107, 12)
        Me.Label38.TabIndex = 169
        Me.Label38.Text = "下行通讯口4校验："
        Me.Label38.Visible = False
        '
        'CmbSetBTL3
        '
        Me.CmbSetBTL3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL3.FormattingEnabled = True
        Me.CmbSetBTL3.Location = New System.Drawing.Point(180, 346)
        Me.CmbSetBTL3.Name = "CmbSetBTL3"
        Me.CmbSetBTL3.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetBTL3.TabIndex = 168
        Me.CmbSetBTL3.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(55, 351)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(119, 12)
        Me.Label39.TabIndex = 167
        Me.Label39.Text = "下行通讯口4波特率："
        Me.Label39.Visible = False
        '
        'CmbSetVerfy2
        '
        Me.CmbSetVerfy2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy2.FormattingEnabled = True
        Me.CmbSetVerfy2.Location = New System.Drawing.Point(180, 316)
        Me.CmbSetVerfy2.Name = "CmbSetVerfy2"
        Me.CmbSetVerfy2.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetVerfy2.TabIndex = 166
        Me.CmbSetVerfy2.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(67, 321)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(107, 12)
        Me.Label36.TabIndex = 165
        Me.Label36.Text = "下行通讯口3校验："
        Me.Label36.Visible = False
        '
        'CmbSetBTL2
        '
        Me.CmbSetBTL2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL2.FormattingEnabled = True
        Me.CmbSetBTL2.Location = New System.Drawing.Point(180, 286)
        Me.CmbSetBTL2.Name = "CmbSetBTL2"
        Me.CmbSetBTL2.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetBTL2.TabIndex = 164
        Me.CmbSetBTL2.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(55, 291)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(119, 12)
        Me.Label37.TabIndex = 163
        Me.Label37.Text = "下行通讯口3波特率："
        Me.Label37.Visible = False
        '
        'TxtSetIbb
        '
        Me.TxtSetIbb.Location = New System.Drawing.Point(180, 437)
        Me.TxtSetIbb.Name = "TxtSetIbb"
        Me.TxtSetIbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb.TabIndex = 162
        Me.TxtSetIbb.Visible = False
        '
        'LblSetIBB
        '
        Me.LblSetIBB.AutoSize = True
        Me.LblSetIBB.Location = New System.Drawing.Point(61, 441)
        Me.LblSetIBB.Name = "LblSetIBB"
        Me.LblSetIBB.Size = New System.Drawing.Size(113, 12)
        Me.LblSetIBB.TabIndex = 161
        Me.LblSetIBB.Text = "电流变比(1～120)："
        Me.LblSetIBB.Visible = False
        '
        'TxtSetUbb
        '
        Me.TxtSetUbb.Location = New System.Drawing.Point(180, 406)
        Me.TxtSetUbb.Name = "TxtSetUbb"
        Me.TxtSetUbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetUbb.TabIndex = 160
        Me.TxtSetUbb.Visible = False
        '
        'LblSetUbb
        '
        Me.LblSetUbb.AutoSize = True
        Me.LblSetUbb.Location = New System.Drawing.Point(61, 411)
        Me.LblSetUbb.Name = "LblSetUbb"
        Me.LblSetUbb.Size = New System.Drawing.Size(113, 12)
        Me.LblSetUbb.TabIndex = 159
        Me.LblSetUbb.Text = "电压变比(1～100)："
        Me.LblSetUbb.Visible = False
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label59)
        Me.GroupBox17.Controls.Add(Me.txtZero)
        Me.GroupBox17.Controls.Add(Me.cmdWriteZero)
        Me.GroupBox17.Controls.Add(Me.cmdReadZero)
        Me.GroupBox17.Controls.Add(Me.Label57)
        Me.GroupBox17.Location = New System.Drawing.Point(353, 298)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(436, 58)
        Me.GroupBox17.TabIndex = 146
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "零点屏蔽值设置"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(159, 30)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(71, 12)
        Me.Label59.TabIndex = 33
        Me.Label59.Text = "(0.01%～5%)"
        '
        'txtZero
        '
        Me.txtZero.Location = New System.Drawing.Point(100, 26)
        Me.txtZero.Name = "txtZero"
        Me.txtZero.Size = New System.Drawing.Size(56, 21)
        Me.txtZero.TabIndex = 32
        '
        'cmdWriteZero
        '
        Me.cmdWriteZero.Location = New System.Drawing.Point(336, 22)
        Me.cmdWriteZero.Name = "cmdWriteZero"
        Me.cmdWriteZero.Size = New System.Drawing.Size(60, 23)
        Me.cmdWriteZero.TabIndex = 31
        Me.cmdWriteZero.Text = "设置"
        Me.cmdWriteZero.UseVisualStyleBackColor = True
        '
        'cmdReadZero
        '
        Me.cmdReadZero.Location = New System.Drawing.Point(265, 22)
        Me.cmdReadZero.Name = "cmdReadZero"
        Me.cmdReadZero.Size = New System.Drawing.Size(60, 23)
        Me.cmdReadZero.TabIndex = 30
        Me.cmdReadZero.Text = "读取"
        Me.cmdReadZero.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(25, 29)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(77, 12)
        Me.Label57.TabIndex = 22
        Me.Label57.Text = "零点屏蔽值："
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.CmbMC)
        Me.GroupBox13.Controls.Add(Me.CmdSetMC)
        Me.GroupBox13.Controls.Add(Me.CmdReadMC)
        Me.GroupBox13.Controls.Add(Me.Label30)
        Me.GroupBox13.Location = New System.Drawing.Point(353, 226)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(436, 58)
        Me.GroupBox13.TabIndex = 145
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "脉冲类型设置"
        '
        'CmbMC
        '
        Me.CmbMC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMC.FormattingEnabled = True
        Me.CmbMC.Location = New System.Drawing.Point(109, 25)
        Me.CmbMC.Name = "CmbMC"
        Me.CmbMC.Size = New System.Drawing.Size(150, 20)
        Me.CmbMC.TabIndex = 23
        '
        'CmdSetMC
        '
        Me.CmdSetMC.Location = New System.Drawing.Point(336, 22)
        Me.CmdSetMC.Name = "CmdSetMC"
        Me.CmdSetMC.Size = New System.Drawing.Size(60, 23)
        Me.CmdSetMC.TabIndex = 31
        Me.CmdSetMC.Text = "设置"
        Me.CmdSetMC.UseVisualStyleBackColor = True
        '
        'CmdReadMC
        '
        Me.CmdReadMC.Location = New System.Drawing.Point(265, 22)
        Me.CmdReadMC.Name = "CmdReadMC"
        Me.CmdReadMC.Size = New System.Drawing.Size(60, 23)
        Me.CmdReadMC.TabIndex = 30
        Me.CmdReadMC.Text = "读取"
        Me.CmdReadMC.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(16, 29)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(89, 12)
        Me.Label30.TabIndex = 22
        Me.Label30.Text = "脉冲输出类型："
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.CmdSetUbb_Set)
        Me.GroupBox12.Controls.Add(Me.CmdReadUbb_Set)
        Me.GroupBox12.Controls.Add(Me.TxtIbb_Set)
        Me.GroupBox12.Controls.Add(Me.Label54)
        Me.GroupBox12.Controls.Add(Me.TxtUbb_Set)
        Me.GroupBox12.Controls.Add(Me.Label55)
        Me.GroupBox12.Location = New System.Drawing.Point(353, 162)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(437, 50)
        Me.GroupBox12.TabIndex = 144
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "变比设置"
        '
        'CmdSetUbb_Set
        '
        Me.CmdSetUbb_Set.Location = New System.Drawing.Point(331, 20)
        Me.CmdSetUbb_Set.Name = "CmdSetUbb_Set"
        Me.CmdSetUbb_Set.Size = New System.Drawing.Size(60, 23)
        Me.CmdSetUbb_Set.TabIndex = 33
        Me.CmdSetUbb_Set.Text = "设置"
        Me.CmdSetUbb_Set.UseVisualStyleBackColor = True
        '
        'CmdReadUbb_Set
        '
        Me.CmdReadUbb_Set.Location = New System.Drawing.Point(261, 20)
        Me.CmdReadUbb_Set.Name = "CmdReadUbb_Set"
        Me.CmdReadUbb_Set.Size = New System.Drawing.Size(60, 23)
        Me.CmdReadUbb_Set.TabIndex = 32
        Me.CmdReadUbb_Set.Text = "读取"
        Me.CmdReadUbb_Set.UseVisualStyleBackColor = True
        '
        'TxtIbb_Set
        '
        Me.TxtIbb_Set.Location = New System.Drawing.Point(181, 21)
        Me.TxtIbb_Set.Name = "TxtIbb_Set"
        Me.TxtIbb_Set.Size = New System.Drawing.Size(47, 21)
        Me.TxtIbb_Set.TabIndex = 9
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(126, 25)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(53, 12)
        Me.Label54.TabIndex = 8
        Me.Label54.Text = "电流变比"
        '
        'TxtUbb_Set
        '
        Me.TxtUbb_Set.Location = New System.Drawing.Point(66, 21)
        Me.TxtUbb_Set.Name = "TxtUbb_Set"
        Me.TxtUbb_Set.Size = New System.Drawing.Size(47, 21)
        Me.TxtUbb_Set.TabIndex = 7
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(11, 25)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(53, 12)
        Me.Label55.TabIndex = 6
        Me.Label55.Text = "电压变比"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.CmdSetU0_Set)
        Me.GroupBox11.Controls.Add(Me.CmdReadU0_Set)
        Me.GroupBox11.Controls.Add(Me.TxtI0_Set)
        Me.GroupBox11.Controls.Add(Me.Label53)
        Me.GroupBox11.Controls.Add(Me.TxtU0_Set)
        Me.GroupBox11.Controls.Add(Me.Label49)
        Me.GroupBox11.Location = New System.Drawing.Point(353, 90)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(436, 58)
        Me.GroupBox11.TabIndex = 143
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "量程设置"
        '
        'CmdSetU0_Set
        '
        Me.CmdSetU0_Set.Location = New System.Drawing.Point(331, 22)
        Me.CmdSetU0_Set.Name = "CmdSetU0_Set"
        Me.CmdSetU0_Set.Size = New System.Drawing.Size(60, 23)
        Me.CmdSetU0_Set.TabIndex = 31
        Me.CmdSetU0_Set.Text = "设置"
        Me.CmdSetU0_Set.UseVisualStyleBackColor = True
        '
        'CmdReadU0_Set
        '
        Me.CmdReadU0_Set.Location = New System.Drawing.Point(260, 22)
        Me.CmdReadU0_Set.Name = "CmdReadU0_Set"
        Me.CmdReadU0_Set.Size = New System.Drawing.Size(60, 23)
        Me.CmdReadU0_Set.TabIndex = 30
        Me.CmdReadU0_Set.Text = "读取"
        Me.CmdReadU0_Set.UseVisualStyleBackColor = True
        '
        'TxtI0_Set
        '
        Me.TxtI0_Set.Location = New System.Drawing.Point(181, 23)
        Me.TxtI0_Set.Name = "TxtI0_Set"
        Me.TxtI0_Set.Size = New System.Drawing.Size(47, 21)
        Me.TxtI0_Set.TabIndex = 5
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(127, 27)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(53, 12)
        Me.Label53.TabIndex = 4
        Me.Label53.Text = "电流量程"
        '
        'TxtU0_Set
        '
        Me.TxtU0_Set.Location = New System.Drawing.Point(64, 23)
        Me.TxtU0_Set.Name = "TxtU0_Set"
        Me.TxtU0_Set.Size = New System.Drawing.Size(47, 21)
        Me.TxtU0_Set.TabIndex = 3
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(10, 27)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(53, 12)
        Me.Label49.TabIndex = 2
        Me.Label49.Text = "电压量程"
        '
        'Gtime208
        '
        Me.Gtime208.Controls.Add(Me.Label5)
        Me.Gtime208.Controls.Add(Me.BtnSetTime208)
        Me.Gtime208.Controls.Add(Me.BtnReadTime208)
        Me.Gtime208.Controls.Add(Me.RadioButton4)
        Me.Gtime208.Controls.Add(Me.RadioButton3)
        Me.Gtime208.Controls.Add(Me.TxtSecond)
        Me.Gtime208.Controls.Add(Me.Label31)
        Me.Gtime208.Controls.Add(Me.TxtMinute)
        Me.Gtime208.Controls.Add(Me.Label32)
        Me.Gtime208.Controls.Add(Me.TxtHour)
        Me.Gtime208.Controls.Add(Me.Label33)
        Me.Gtime208.Controls.Add(Me.TxtDay)
        Me.Gtime208.Controls.Add(Me.Label40)
        Me.Gtime208.Controls.Add(Me.TxtMonth)
        Me.Gtime208.Controls.Add(Me.Label41)
        Me.Gtime208.Controls.Add(Me.TxtYear)
        Me.Gtime208.Controls.Add(Me.Label42)
        Me.Gtime208.Location = New System.Drawing.Point(352, 380)
        Me.Gtime208.Name = "Gtime208"
        Me.Gtime208.Size = New System.Drawing.Size(436, 83)
        Me.Gtime208.TabIndex = 142
        Me.Gtime208.TabStop = False
        Me.Gtime208.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "20"
        '
        'BtnSetTime208
        '
        Me.BtnSetTime208.Location = New System.Drawing.Point(263, 48)
        Me.BtnSetTime208.Name = "BtnSetTime208"
        Me.BtnSetTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetTime208.TabIndex = 29
        Me.BtnSetTime208.Text = "设置"
        Me.BtnSetTime208.UseVisualStyleBackColor = True
        '
        'BtnReadTime208
        '
        Me.BtnReadTime208.Location = New System.Drawing.Point(197, 48)
        Me.BtnReadTime208.Name = "BtnReadTime208"
        Me.BtnReadTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadTime208.TabIndex = 28
        Me.BtnReadTime208.Text = "读取"
        Me.BtnReadTime208.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(112, 51)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(83, 16)
        Me.RadioButton4.TabIndex = 27
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "自定义时间"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(18, 51)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton3.TabIndex = 26
        Me.RadioButton3.Text = "系统时间"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'TxtSecond
        '
        Me.TxtSecond.Location = New System.Drawing.Point(293, 16)
        Me.TxtSecond.Name = "TxtSecond"
        Me.TxtSecond.Size = New System.Drawing.Size(28, 21)
        Me.TxtSecond.TabIndex = 24
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(323, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(17, 12)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "秒"
        '
        'TxtMinute
        '
        Me.TxtMinute.Location = New System.Drawing.Point(242, 16)
        Me.TxtMinute.Name = "TxtMinute"
        Me.TxtMinute.Size = New System.Drawing.Size(28, 21)
        Me.TxtMinute.TabIndex = 22
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(271, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(17, 12)
        Me.Label32.TabIndex = 23
        Me.Label32.Text = "分"
        '
        'TxtHour
        '
        Me.TxtHour.Location = New System.Drawing.Point(189, 16)
        Me.TxtHour.Name = "TxtHour"
        Me.TxtHour.Size = New System.Drawing.Size(28, 21)
        Me.TxtHour.TabIndex = 20
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(217, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(17, 12)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "时"
        '
        'TxtDay
        '
        Me.TxtDay.Location = New System.Drawing.Point(134, 16)
        Me.TxtDay.Name = "TxtDay"
        Me.TxtDay.Size = New System.Drawing.Size(28, 21)
        Me.TxtDay.TabIndex = 16
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(164, 20)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(17, 12)
        Me.Label40.TabIndex = 17
        Me.Label40.Text = "日"
        '
        'TxtMonth
        '
        Me.TxtMonth.Location = New System.Drawing.Point(82, 16)
        Me.TxtMonth.Name = "TxtMonth"
        Me.TxtMonth.Size = New System.Drawing.Size(28, 21)
        Me.TxtMonth.TabIndex = 14
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(111, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(17, 12)
        Me.Label41.TabIndex = 15
        Me.Label41.Text = "月"
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(34, 16)
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(28, 21)
        Me.TxtYear.TabIndex = 12
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(59, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(17, 12)
        Me.Label42.TabIndex = 13
        Me.Label42.Text = "年"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(104, 316)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(159, 26)
        Me.Button5.TabIndex = 9
        Me.Button5.Text = "电能全部清零"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.BtnSetPWD)
        Me.GroupBox8.Controls.Add(Me.TxtPWD)
        Me.GroupBox8.Controls.Add(Me.Panel1)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Location = New System.Drawing.Point(353, 441)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(473, 129)
        Me.GroupBox8.TabIndex = 141
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "电能读取和设置"
        Me.GroupBox8.Visible = False
        '
        'BtnSetPWD
        '
        Me.BtnSetPWD.Location = New System.Drawing.Point(293, 20)
        Me.BtnSetPWD.Name = "BtnSetPWD"
        Me.BtnSetPWD.Size = New System.Drawing.Size(76, 23)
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.TxtSetDND7)
        Me.Panel1.Controls.Add(Me.TxtSetDND6)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.TxtSetDND5)
        Me.Panel1.Controls.Add(Me.TxtSetDND4)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.BtnSetDN)
        Me.Panel1.Controls.Add(Me.BtnReadDND)
        Me.Panel1.Controls.Add(Me.TxtSetDND0)
        Me.Panel1.Controls.Add(Me.TxtSetDND3)
        Me.Panel1.Controls.Add(Me.Label76)
        Me.Panel1.Controls.Add(Me.TxtSetDND2)
        Me.Panel1.Controls.Add(Me.LblDN0)
        Me.Panel1.Controls.Add(Me.TxtSetDND1)
        Me.Panel1.Controls.Add(Me.Label56)
        Me.Panel1.Controls.Add(Me.LblDN1)
        Me.Panel1.Controls.Add(Me.LblDN3)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.LblDN2)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(6, 71)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(461, 46)
        Me.Panel1.TabIndex = 8
        Me.Panel1.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(390, 89)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(35, 12)
        Me.Label29.TabIndex = 88
        Me.Label29.Text = "kvarh"
        '
        'TxtSetDND7
        '
        Me.TxtSetDND7.Location = New System.Drawing.Point(319, 86)
        Me.TxtSetDND7.Name = "TxtSetDND7"
        Me.TxtSetDND7.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND7.TabIndex = 86
        '
        'TxtSetDND6
        '
        Me.TxtSetDND6.Location = New System.Drawing.Point(319, 63)
        Me.TxtSetDND6.Name = "TxtSetDND6"
        Me.TxtSetDND6.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND6.TabIndex = 85
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(169, 92)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(23, 12)
        Me.Label27.TabIndex = 84
        Me.Label27.Text = "kWh"
        '
        'TxtSetDND5
        '
        Me.TxtSetDND5.Location = New System.Drawing.Point(319, 35)
        Me.TxtSetDND5.Name = "TxtSetDND5"
        Me.TxtSetDND5.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND5.TabIndex = 81
        '
        'TxtSetDND4
        '
        Me.TxtSetDND4.Location = New System.Drawing.Point(99, 89)
        Me.TxtSetDND4.Name = "TxtSetDND4"
        Me.TxtSetDND4.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND4.TabIndex = 78
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(239, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 12)
        Me.Label8.TabIndex = 77
        Me.Label8.Text = "A相无功电能："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(169, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 12)
        Me.Label7.TabIndex = 79
        Me.Label7.Text = "kWh"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(390, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 12)
        Me.Label12.TabIndex = 82
        Me.Label12.Text = "kvarh"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(239, 67)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 12)
        Me.Label20.TabIndex = 80
        Me.Label20.Text = "B相无功电能："
        '
        'BtnSetDN
        '
        Me.BtnSetDN.Location = New System.Drawing.Point(259, 119)
        Me.BtnSetDN.Name = "BtnSetDN"
        Me.BtnSetDN.Size = New System.Drawing.Size(60, 24)
        Me.BtnSetDN.TabIndex = 76
        Me.BtnSetDN.Text = "清零"
        Me.BtnSetDN.UseVisualStyleBackColor = True
        Me.BtnSetDN.Visible = False
        '
        'BtnReadDND
        '
        Me.BtnReadDND.Location = New System.Drawing.Point(151, 119)
        Me.BtnReadDND.Name = "BtnReadDND"
        Me.BtnReadDND.Size = New System.Drawing.Size(60, 24)
        Me.BtnReadDND.TabIndex = 59
        Me.BtnReadDND.Text = "读取"
        Me.BtnReadDND.UseVisualStyleBackColor = True
        '
        'TxtSetDND0
        '
        Me.TxtSetDND0.Location = New System.Drawing.Point(99, 8)
        Me.TxtSetDND0.Name = "TxtSetDND0"
        Me.TxtSetDND0.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND0.TabIndex = 47
        '
        'TxtSetDND3
        '
        Me.TxtSetDND3.Location = New System.Drawing.Point(99, 62)
        Me.TxtSetDND3.Name = "TxtSetDND3"
        Me.TxtSetDND3.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND3.TabIndex = 74
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(169, 12)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(23, 12)
        Me.Label76.TabIndex = 48
        Me.Label76.Text = "kWh"
        '
        'TxtSetDND2
        '
        Me.TxtSetDND2.Location = New System.Drawing.Point(99, 35)
        Me.TxtSetDND2.Name = "TxtSetDND2"
        Me.TxtSetDND2.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND2.TabIndex = 71
        '
        'LblDN0
        '
        Me.LblDN0.AutoSize = True
        Me.LblDN0.Location = New System.Drawing.Point(1, 12)
        Me.LblDN0.Name = "LblDN0"
        Me.LblDN0.Size = New System.Drawing.Size(101, 12)
        Me.LblDN0.TabIndex = 46
        Me.LblDN0.Text = "进线总有功电能："
        '
        'TxtSetDND1
        '
        Me.TxtSetDND1.Location = New System.Drawing.Point(319, 7)
        Me.TxtSetDND1.Name = "TxtSetDND1"
        Me.TxtSetDND1.Size = New System.Drawing.Size(69, 21)
        Me.TxtSetDND1.TabIndex = 68
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(390, 12)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(35, 12)
        Me.Label56.TabIndex = 75
        Me.Label56.Text = "kvarh"
        '
        'LblDN1
        '
        Me.LblDN1.AutoSize = True
        Me.LblDN1.Location = New System.Drawing.Point(19, 39)
        Me.LblDN1.Name = "LblDN1"
        Me.LblDN1.Size = New System.Drawing.Size(83, 12)
        Me.LblDN1.TabIndex = 67
        Me.LblDN1.Text = "A相有功电能："
        '
        'LblDN3
        '
        Me.LblDN3.AutoSize = True
        Me.LblDN3.Location = New System.Drawing.Point(221, 12)
        Me.LblDN3.Name = "LblDN3"
        Me.LblDN3.Size = New System.Drawing.Size(101, 12)
        Me.LblDN3.TabIndex = 73
        Me.LblDN3.Text = "进线总无功电能："
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(169, 39)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(23, 12)
        Me.Label60.TabIndex = 69
        Me.Label60.Text = "kWh"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(390, 39)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(35, 12)
        Me.Label58.TabIndex = 72
        Me.Label58.Text = "kvarh"
        '
        'LblDN2
        '
        Me.LblDN2.AutoSize = True
        Me.LblDN2.Location = New System.Drawing.Point(19, 66)
        Me.LblDN2.Name = "LblDN2"
        Me.LblDN2.Size = New System.Drawing.Size(83, 12)
        Me.LblDN2.TabIndex = 70
        Me.LblDN2.Text = "B相有功电能："
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(19, 93)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(83, 12)
        Me.Label26.TabIndex = 83
        Me.Label26.Text = "C相有功电能："
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(238, 92)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(83, 12)
        Me.Label28.TabIndex = 87
        Me.Label28.Text = "C相无功电能："
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(161, 12)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "请输入设置电能时所需密码："
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BtnSetCBB)
        Me.GroupBox2.Controls.Add(Me.BtnReadCBB)
        Me.GroupBox2.Controls.Add(Me.ChkZX0)
        Me.GroupBox2.Controls.Add(Me.ChkZX1)
        Me.GroupBox2.Controls.Add(Me.ChkZX2)
        Me.GroupBox2.Controls.Add(Me.ChkZX3)
        Me.GroupBox2.Location = New System.Drawing.Point(353, 11)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(436, 65)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "其他参数"
        '
        'BtnSetCBB
        '
        Me.BtnSetCBB.Location = New System.Drawing.Point(351, 37)
        Me.BtnSetCBB.Name = "BtnSetCBB"
        Me.BtnSetCBB.Size = New System.Drawing.Size(66, 22)
        Me.BtnSetCBB.TabIndex = 29
        Me.BtnSetCBB.Text = "设置"
        Me.BtnSetCBB.UseVisualStyleBackColor = True
        '
        'BtnReadCBB
        '
        Me.BtnReadCBB.Location = New System.Drawing.Point(351, 11)
        Me.BtnReadCBB.Name = "BtnReadCBB"
        Me.BtnReadCBB.Size = New System.Drawing.Size(66, 20)
        Me.BtnReadCBB.TabIndex = 28
        Me.BtnReadCBB.Text = "读取"
        Me.BtnReadCBB.UseVisualStyleBackColor = True
        '
        'ChkZX0
        '
        Me.ChkZX0.AutoSize = True
        Me.ChkZX0.Location = New System.Drawing.Point(15, 20)
        Me.ChkZX0.Name = "ChkZX0"
        Me.ChkZX0.Size = New System.Drawing.Size(144, 16)
        Me.ChkZX0.TabIndex = 26
        Me.ChkZX0.Text = "进线电参数乘电流变比"
        Me.ChkZX0.UseVisualStyleBackColor = True
        '
        'ChkZX1
        '
        Me.ChkZX1.AutoSize = True
        Me.ChkZX1.Location = New System.Drawing.Point(182, 20)
        Me.ChkZX1.Name = "ChkZX1"
        Me.ChkZX1.Size = New System.Drawing.Size(132, 16)
        Me.ChkZX1.TabIndex = 27
        Me.ChkZX1.Text = "进线电能乘电流变比"
        Me.ChkZX1.UseVisualStyleBackColor = True
        '
        'ChkZX2
        '
        Me.ChkZX2.AutoSize = True
        Me.ChkZX2.Location = New System.Drawing.Point(15, 39)
        Me.ChkZX2.Name = "ChkZX2"
        Me.ChkZX2.Size = New System.Drawing.Size(144, 16)
        Me.ChkZX2.TabIndex = 22
        Me.ChkZX2.Text = "出线电参数乘电流变比"
        Me.ChkZX2.UseVisualStyleBackColor = True
        '
        'ChkZX3
        '
        Me.ChkZX3.AutoSize = True
        Me.ChkZX3.Location = New System.Drawing.Point(182, 39)
        Me.ChkZX3.Name = "ChkZX3"
        Me.ChkZX3.Size = New System.Drawing.Size(132, 16)
        Me.ChkZX3.TabIndex = 23
        Me.ChkZX3.Text = "出线电能乘电流变比"
        Me.ChkZX3.UseVisualStyleBackColor = True
        '
        'Gpara
        '
        Me.Gpara.Controls.Add(Me.BtnSetPara)
        Me.Gpara.Controls.Add(Me.BtnReadPara)
        Me.Gpara.Controls.Add(Me.CmbSetVerfy1)
        Me.Gpara.Controls.Add(Me.Label11)
        Me.Gpara.Controls.Add(Me.CmbSetBTL1)
        Me.Gpara.Controls.Add(Me.Label23)
        Me.Gpara.Controls.Add(Me.CmbSetVerfy0)
        Me.Gpara.Controls.Add(Me.LblSetVerfy)
        Me.Gpara.Controls.Add(Me.CmbSetBTL0)
        Me.Gpara.Controls.Add(Me.LblSetBTL)
        Me.Gpara.Controls.Add(Me.TxtSetAddr)
        Me.Gpara.Controls.Add(Me.LblSetAddr)
        Me.Gpara.Location = New System.Drawing.Point(21, 9)
        Me.Gpara.Name = "Gpara"
        Me.Gpara.Size = New System.Drawing.Size(313, 261)
        Me.Gpara.TabIndex = 0
        Me.Gpara.TabStop = False
        Me.Gpara.Text = "基本参数配置"
        '
        'BtnSetPara
        '
        Me.BtnSetPara.Location = New System.Drawing.Point(177, 205)
        Me.BtnSetPara.Name = "BtnSetPara"
        Me.BtnSetPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetPara.TabIndex = 3
        Me.BtnSetPara.Text = "设置"
        Me.BtnSetPara.UseVisualStyleBackColor = True
        '
        'BtnReadPara
        '
        Me.BtnReadPara.Location = New System.Drawing.Point(59, 205)
        Me.BtnReadPara.Name = "BtnReadPara"
        Me.BtnReadPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadPara.TabIndex = 2
        Me.BtnReadPara.Text = "读取"
        Me.BtnReadPara.UseVisualStyleBackColor = True
        '
        'CmbSetVerfy1
        '
        Me.CmbSetVerfy1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy1.FormattingEnabled = True
        Me.CmbSetVerfy1.Location = New System.Drawing.Point(142, 144)
        Me.CmbSetVerfy1.Name = "CmbSetVerfy1"
        Me.CmbSetVerfy1.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetVerfy1.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(29, 149)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(107, 12)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "上行通讯口2校验："
        '
        'CmbSetBTL1
        '
        Me.CmbSetBTL1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL1.FormattingEnabled = True
        Me.CmbSetBTL1.Location = New System.Drawing.Point(142, 114)
        Me.CmbSetBTL1.Name = "CmbSetBTL1"
        Me.CmbSetBTL1.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetBTL1.TabIndex = 11
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(17, 119)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(119, 12)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "上行通讯口2波特率："
        '
        'CmbSetVerfy0
        '
        Me.CmbSetVerfy0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy0.FormattingEnabled = True
        Me.CmbSetVerfy0.Location = New System.Drawing.Point(142, 84)
        Me.CmbSetVerfy0.Name = "CmbSetVerfy0"
        Me.CmbSetVerfy0.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetVerfy0.TabIndex = 5
        '
        'LblSetVerfy
        '
        Me.LblSetVerfy.AutoSize = True
        Me.LblSetVerfy.Location = New System.Drawing.Point(29, 89)
        Me.LblSetVerfy.Name = "LblSetVerfy"
        Me.LblSetVerfy.Size = New System.Drawing.Size(107, 12)
        Me.LblSetVerfy.TabIndex = 4
        Me.LblSetVerfy.Text = "上行通讯口1校验："
        '
        'CmbSetBTL0
        '
        Me.CmbSetBTL0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL0.FormattingEnabled = True
        Me.CmbSetBTL0.Location = New System.Drawing.Point(142, 54)
        Me.CmbSetBTL0.Name = "CmbSetBTL0"
        Me.CmbSetBTL0.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetBTL0.TabIndex = 3
        '
        'LblSetBTL
        '
        Me.LblSetBTL.AutoSize = True
        Me.LblSetBTL.Location = New System.Drawing.Point(17, 59)
        Me.LblSetBTL.Name = "LblSetBTL"
        Me.LblSetBTL.Size = New System.Drawing.Size(119, 12)
        Me.LblSetBTL.TabIndex = 2
        Me.LblSetBTL.Text = "上行通讯口1波特率："
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(142, 23)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 1
        '
        'LblSetAddr
        '
        Me.LblSetAddr.AutoSize = True
        Me.LblSetAddr.Location = New System.Drawing.Point(23, 29)
        Me.LblSetAddr.Name = "LblSetAddr"
        Me.LblSetAddr.Size = New System.Drawing.Size(113, 12)
        Me.LblSetAddr.TabIndex = 0
        Me.LblSetAddr.Text = "设备地址(1～247)："
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage7.Controls.Add(Me.GroupBox6)
        Me.TabPage7.Controls.Add(Me.Label10)
        Me.TabPage7.Controls.Add(Me.GroupBox5)
        Me.TabPage7.Controls.Add(Me.Label9)
        Me.TabPage7.Controls.Add(Me.GroupBox1)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(866, 471)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "出线参数设置"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TxtOutBB)
        Me.GroupBox6.Controls.Add(Me.DataGridView2)
        Me.GroupBox6.Controls.Add(Me.ChkAllBB)
        Me.GroupBox6.Controls.Add(Me.Button2)
        Me.GroupBox6.Controls.Add(Me.Button1)
        Me.GroupBox6.Location = New System.Drawing.Point(278, 49)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(271, 401)
        Me.GroupBox6.TabIndex = 135
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "出线电流变比："
        '
        'TxtOutBB
        '
        Me.TxtOutBB.Enabled = False
        Me.TxtOutBB.Location = New System.Drawing.Point(93, 370)
        Me.TxtOutBB.Name = "TxtOutBB"
        Me.TxtOutBB.Size = New System.Drawing.Size(57, 21)
        Me.TxtOutBB.TabIndex = 135
        Me.TxtOutBB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(6, 20)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowTemplate.Height = 23
        Me.DataGridView2.Size = New System.Drawing.Size(261, 343)
        Me.DataGridView2.TabIndex = 131
        '
        'ChkAllBB
        '
        Me.ChkAllBB.AutoSize = True
        Me.ChkAllBB.Location = New System.Drawing.Point(7, 372)
        Me.ChkAllBB.Name = "ChkAllBB"
        Me.ChkAllBB.Size = New System.Drawing.Size(90, 16)
        Me.ChkAllBB.TabIndex = 134
        Me.ChkAllBB.Text = "全部同值为:"
        Me.ChkAllBB.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(152, 369)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(54, 23)
        Me.Button2.TabIndex = 132
        Me.Button2.Text = "读取"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(211, 369)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(54, 23)
        Me.Button1.TabIndex = 133
        Me.Button1.Text = "设置"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(42, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(713, 12)
        Me.Label10.TabIndex = 134
        Me.Label10.Text = "勾选""全部同值为""后，请填写该复选框后的文本框，表示所有的电流量程或者电流变比或者电流对应的电压数据均设置为同一个数值。"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TxtOutU)
        Me.GroupBox5.Controls.Add(Me.ChkAllU)
        Me.GroupBox5.Controls.Add(Me.Button3)
        Me.GroupBox5.Controls.Add(Me.Button4)
        Me.GroupBox5.Controls.Add(Me.DataGridView3)
        Me.GroupBox5.Location = New System.Drawing.Point(553, 49)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(271, 401)
        Me.GroupBox5.TabIndex = 134
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "电压：1为A相电压,2为B相电压，3为C相电压"
        Me.GroupBox5.Visible = False
        '
        'TxtOutU
        '
        Me.TxtOutU.Enabled = False
        Me.TxtOutU.Location = New System.Drawing.Point(83, 370)
        Me.TxtOutU.Name = "TxtOutU"
        Me.TxtOutU.Size = New System.Drawing.Size(57, 21)
        Me.TxtOutU.TabIndex = 136
        Me.TxtOutU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtOutU.Visible = False
        '
        'ChkAllU
        '
        Me.ChkAllU.AutoSize = True
        Me.ChkAllU.Location = New System.Drawing.Point(1, 372)
        Me.ChkAllU.Name = "ChkAllU"
        Me.ChkAllU.Size = New System.Drawing.Size(90, 16)
        Me.ChkAllU.TabIndex = 135
        Me.ChkAllU.Text = "全部同值为:"
        Me.ChkAllU.UseVisualStyleBackColor = True
        Me.ChkAllU.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(207, 369)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(54, 23)
        Me.Button3.TabIndex = 134
        Me.Button3.Text = "设置"
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(146, 369)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(54, 23)
        Me.Button4.TabIndex = 133
        Me.Button4.Text = "读取"
        Me.Button4.Visible = False
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Font = New System.Drawing.Font("微软雅黑", 10.0!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridView3.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView3.Location = New System.Drawing.Point(4, 20)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.RowTemplate.Height = 23
        Me.DataGridView3.Size = New System.Drawing.Size(261, 343)
        Me.DataGridView3.TabIndex = 132
        Me.DataGridView3.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(5, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(485, 12)
        Me.Label9.TabIndex = 133
        Me.Label9.Text = "注意：设置参数可直接编辑路数对应的单元格，每次对某一单元格编辑完成后请按回车键；"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtOutI)
        Me.GroupBox1.Controls.Add(Me.ChkAllI)
        Me.GroupBox1.Controls.Add(Me.BtnSetI)
        Me.GroupBox1.Controls.Add(Me.BtnReadI)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(271, 401)
        Me.GroupBox1.TabIndex = 132
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "出线电流量程(A)："
        '
        'TxtOutI
        '
        Me.TxtOutI.Enabled = False
        Me.TxtOutI.Location = New System.Drawing.Point(91, 370)
        Me.TxtOutI.Name = "TxtOutI"
        Me.TxtOutI.Size = New System.Drawing.Size(57, 21)
        Me.TxtOutI.TabIndex = 132
        Me.TxtOutI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChkAllI
        '
        Me.ChkAllI.AutoSize = True
    End Sub
End Class
