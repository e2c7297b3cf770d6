Partial Class FrmEX8017
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.
    DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEX8017))
        Me.GroupBox20.Size = New System.Drawing.Size(315, 93)
        Me.GroupBox20.TabIndex = 0
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "0-11路，勾选表示：有电正常，不勾选表示：无电异常"
        '
        'ChkData11
        '
        Me.ChkData11.AutoSize = True
        Me.ChkData11.Location = New System.Drawing.Point(210, 68)
        Me.ChkData11.Name = "ChkData11"
        Me.ChkData11.Size = New System.Drawing.Size(60, 16)
        Me.ChkData11.TabIndex = 23
        Me.ChkData11.Text = "第11路"
        Me.ChkData11.UseVisualStyleBackColor = True
        '
        'ChkData10
        '
        Me.ChkData10.AutoSize = True
        Me.ChkData10.Location = New System.Drawing.Point(139, 68)
        Me.ChkData10.Name = "ChkData10"
        Me.ChkData10.Size = New System.Drawing.Size(60, 16)
        Me.ChkData10.TabIndex = 22
        Me.ChkData10.Text = "第10路"
        Me.ChkData10.UseVisualStyleBackColor = True
        '
        'ChkData9
        '
        Me.ChkData9.AutoSize = True
        Me.ChkData9.Location = New System.Drawing.Point(74, 68)
        Me.ChkData9.Name = "ChkData9"
        Me.ChkData9.Size = New System.Drawing.Size(54, 16)
        Me.ChkData9.TabIndex = 21
        Me.ChkData9.Text = "第9路"
        Me.ChkData9.UseVisualStyleBackColor = True
        '
        'ChkData8
        '
        Me.ChkData8.AutoSize = True
        Me.ChkData8.Location = New System.Drawing.Point(9, 68)
        Me.ChkData8.Name = "ChkData8"
        Me.ChkData8.Size = New System.Drawing.Size(54, 16)
        Me.ChkData8.TabIndex = 20
        Me.ChkData8.Text = "第8路"
        Me.ChkData8.UseVisualStyleBackColor = True
        '
        'ChkData7
        '
        Me.ChkData7.AutoSize = True
        Me.ChkData7.Location = New System.Drawing.Point(210, 46)
        Me.ChkData7.Name = "ChkData7"
        Me.ChkData7.Size = New System.Drawing.Size(54, 16)
        Me.ChkData7.TabIndex = 19
        Me.ChkData7.Text = "第7路"
        Me.ChkData7.UseVisualStyleBackColor = True
        '
        'ChkData6
        '
        Me.ChkData6.AutoSize = True
        Me.ChkData6.Location = New System.Drawing.Point(139, 46)
        Me.ChkData6.Name = "ChkData6"
        Me.ChkData6.Size = New System.Drawing.Size(54, 16)
        Me.ChkData6.TabIndex = 18
        Me.ChkData6.Text = "第6路"
        Me.ChkData6.UseVisualStyleBackColor = True
        '
        'ChkData5
        '
        Me.ChkData5.AutoSize = True
        Me.ChkData5.Location = New System.Drawing.Point(74, 46)
        Me.ChkData5.Name = "ChkData5"
        Me.ChkData5.Size = New System.Drawing.Size(54, 16)
        Me.ChkData5.TabIndex = 17
        Me.ChkData5.Text = "第5路"
        Me.ChkData5.UseVisualStyleBackColor = True
        '
        'ChkData4
        '
        Me.ChkData4.AutoSize = True
        Me.ChkData4.Location = New System.Drawing.Point(9, 46)
        Me.ChkData4.Name = "ChkData4"
        Me.ChkData4.Size = New System.Drawing.Size(54, 16)
        Me.ChkData4.TabIndex = 16
        Me.ChkData4.Text = "第4路"
        Me.ChkData4.UseVisualStyleBackColor = True
        '
        'ChkData3
        '
        Me.ChkData3.AutoSize = True
        Me.ChkData3.Location = New System.Drawing.Point(210, 23)
        Me.ChkData3.Name = "ChkData3"
        Me.ChkData3.Size = New System.Drawing.Size(54, 16)
        Me.ChkData3.TabIndex = 15
        Me.ChkData3.Text = "第3路"
        Me.ChkData3.UseVisualStyleBackColor = True
        '
        'ChkData2
        '
        Me.ChkData2.AutoSize = True
        Me.ChkData2.Location = New System.Drawing.Point(139, 24)
        Me.ChkData2.Name = "ChkData2"
        Me.ChkData2.Size = New System.Drawing.Size(54, 16)
        Me.ChkData2.TabIndex = 14
        Me.ChkData2.Text = "第2路"
        Me.ChkData2.UseVisualStyleBackColor = True
        '
        'ChkData1
        '
        Me.ChkData1.AutoSize = True
        Me.ChkData1.Location = New System.Drawing.Point(74, 24)
        Me.ChkData1.Name = "ChkData1"
        Me.ChkData1.Size = New System.Drawing.Size(54, 16)
        Me.ChkData1.TabIndex = 13
        Me.ChkData1.Text = "第1路"
        Me.ChkData1.UseVisualStyleBackColor = True
        '
        'ChkData0
        '
        Me.ChkData0.AutoSize = True
        Me.ChkData0.Location = New System.Drawing.Point(9, 24)
        Me.ChkData0.Name = "ChkData0"
        Me.ChkData0.Size = New System.Drawing.Size(54, 16)
        Me.ChkData0.TabIndex = 12
        Me.ChkData0.Text = "第0路"
        Me.ChkData0.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Pf4)
        Me.GroupBox19.Controls.Add(Me.Pf3)
        Me.GroupBox19.Controls.Add(Me.Pf2)
        Me.GroupBox19.Controls.Add(Me.Pf1)
        Me.GroupBox19.Controls.Add(Me.BtnReadKGSR)
        Me.GroupBox19.Controls.Add(Me.Ph0)
        Me.GroupBox19.Controls.Add(Me.Ph4)
        Me.GroupBox19.Controls.Add(Me.Ph3)
        Me.GroupBox19.Controls.Add(Me.Ph2)
        Me.GroupBox19.Controls.Add(Me.Ph1)
        Me.GroupBox19.Controls.Add(Me.Pf0)
        Me.GroupBox19.Controls.Add(Me.Label61)
        Me.GroupBox19.Controls.Add(Me.Label73)
        Me.GroupBox19.Controls.Add(Me.Label74)
        Me.GroupBox19.Controls.Add(Me.Label75)
        Me.GroupBox19.Controls.Add(Me.Label87)
        Me.GroupBox19.Location = New System.Drawing.Point(386, 12)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(384, 128)
        Me.GroupBox19.TabIndex = 8
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "多路开关量输入状态"
        '
        'Pf4
        '
        Me.Pf4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Pf4.Image = CType(resources.GetObject("Pf4.Image"), System.Drawing.Image)
        Me.Pf4.Location = New System.Drawing.Point(312, 48)
        Me.Pf4.Name = "Pf4"
        Me.Pf4.Size = New System.Drawing.Size(59, 22)
        Me.Pf4.TabIndex = 29
        Me.Pf4.TabStop = False
        Me.Pf4.Visible = False
        '
        'Pf3
        '
        Me.Pf3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Pf3.Image = CType(resources.GetObject("Pf3.Image"), System.Drawing.Image)
        Me.Pf3.Location = New System.Drawing.Point(312, 19)
        Me.Pf3.Name = "Pf3"
        Me.Pf3.Size = New System.Drawing.Size(59, 21)
        Me.Pf3.TabIndex = 27
        Me.Pf3.TabStop = False
        Me.Pf3.Visible = False
        '
        'Pf2
        '
        Me.Pf2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Pf2.Image = CType(resources.GetObject("Pf2.Image"), System.Drawing.Image)
        Me.Pf2.Location = New System.Drawing.Point(113, 88)
        Me.Pf2.Name = "Pf2"
        Me.Pf2.Size = New System.Drawing.Size(59, 22)
        Me.Pf2.TabIndex = 25
        Me.Pf2.TabStop = False
        Me.Pf2.Visible = False
        '
        'Pf1
        '
        Me.Pf1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Pf1.Image = CType(resources.GetObject("Pf1.Image"), System.Drawing.Image)
        Me.Pf1.Location = New System.Drawing.Point(111, 48)
        Me.Pf1.Name = "Pf1"
        Me.Pf1.Size = New System.Drawing.Size(59, 22)
        Me.Pf1.TabIndex = 23
        Me.Pf1.TabStop = False
        Me.Pf1.Visible = False
        '
        'BtnReadKGSR
        '
        Me.BtnReadKGSR.Location = New System.Drawing.Point(219, 76)
        Me.BtnReadKGSR.Name = "BtnReadKGSR"
        Me.BtnReadKGSR.Size = New System.Drawing.Size(97, 34)
        Me.BtnReadKGSR.TabIndex = 20
        Me.BtnReadKGSR.Text = "读取"
        Me.BtnReadKGSR.UseVisualStyleBackColor = True
        '
        'Ph0
        '
        Me.Ph0.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Ph0.Image = CType(resources.GetObject("Ph0.Image"), System.Drawing.Image)
        Me.Ph0.Location = New System.Drawing.Point(111, 18)
        Me.Ph0.Name = "Ph0"
        Me.Ph0.Size = New System.Drawing.Size(63, 25)
        Me.Ph0.TabIndex = 22
        Me.Ph0.TabStop = False
        Me.Ph0.Visible = False
        '
        'Ph4
        '
        Me.Ph4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Ph4.Image = CType(resources.GetObject("Ph4.Image"), System.Drawing.Image)
        Me.Ph4.Location = New System.Drawing.Point(312, 48)
        Me.Ph4.Name = "Ph4"
        Me.Ph4.Size = New System.Drawing.Size(63, 25)
        Me.Ph4.TabIndex = 30
        Me.Ph4.TabStop = False
        Me.Ph4.Visible = False
        '
        'Ph3
        '
        Me.Ph3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Ph3.Image = CType(resources.GetObject("Ph3.Image"), System.Drawing.Image)
        Me.Ph3.Location = New System.Drawing.Point(312, 18)
        Me.Ph3.Name = "Ph3"
        Me.Ph3.Size = New System.Drawing.Size(63, 24)
        Me.Ph3.TabIndex = 28
        Me.Ph3.TabStop = False
        Me.Ph3.Visible = False
        '
        'Ph2
        '
        Me.Ph2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Ph2.Image = CType(resources.GetObject("Ph2.Image"), System.Drawing.Image)
        Me.Ph2.Location = New System.Drawing.Point(112, 88)
        Me.Ph2.Name = "Ph2"
        Me.Ph2.Size = New System.Drawing.Size(63, 25)
        Me.Ph2.TabIndex = 26
        Me.Ph2.TabStop = False
        Me.Ph2.Visible = False
        '
        'Ph1
        '
        Me.Ph1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Ph1.Image = CType(resources.GetObject("Ph1.Image"), System.Drawing.Image)
        Me.Ph1.Location = New System.Drawing.Point(111, 48)
        Me.Ph1.Name = "Ph1"
        Me.Ph1.Size = New System.Drawing.Size(63, 25)
        Me.Ph1.TabIndex = 24
        Me.Ph1.TabStop = False
        Me.Ph1.Visible = False
        '
        'Pf0
        '
        Me.Pf0.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Pf0.Image = CType(resources.GetObject("Pf0.Image"), System.Drawing.Image)
        Me.Pf0.Location = New System.Drawing.Point(111, 18)
        Me.Pf0.Name = "Pf0"
        Me.Pf0.Size = New System.Drawing.Size(59, 22)
        Me.Pf0.TabIndex = 21
        Me.Pf0.TabStop = False
        Me.Pf0.Visible = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(9, 22)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(107, 12)
        Me.Label61.TabIndex = 31
        Me.Label61.Text = "DI0输入(AC220V)："
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(9, 53)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(107, 12)
        Me.Label73.TabIndex = 32
        Me.Label73.Text = "DI1输入(AC220V)："
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(10, 96)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(107, 12)
        Me.Label74.TabIndex = 33
        Me.Label74.Text = "DI2输入(AC220V)："
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(199, 22)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(107, 12)
        Me.Label75.TabIndex = 34
        Me.Label75.Text = "DI3干接点(无源)："
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(199, 58)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(107, 12)
        Me.Label87.TabIndex = 35
        Me.Label87.Text = "DI4干接点(无源)："
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.Button7)
        Me.TabPage13.Controls.Add(Me.BtnClear)
        Me.TabPage13.Controls.Add(Me.ListView2)
        Me.TabPage13.Controls.Add(Me.LBJ)
        Me.TabPage13.Controls.Add(Me.Button13)
        Me.TabPage13.Controls.Add(Me.Label57)
        Me.TabPage13.Controls.Add(Me.Label56)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(824, 449)
        Me.TabPage13.TabIndex = 5
        Me.TabPage13.Text = "报警信息"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(649, 9)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(101, 23)
        Me.Button7.TabIndex = 22
        Me.Button7.Text = "清空"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'BtnClear
        '
        Me.BtnClear.Location = New System.Drawing.Point(138, 9)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(101, 23)
        Me.BtnClear.TabIndex = 21
        Me.BtnClear.Text = "清空"
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.BackColor = System.Drawing.Color.White
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(417, 33)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(398, 404)
        Me.ListView2.TabIndex = 20
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'LBJ
        '
        Me.LBJ.BackColor = System.Drawing.Color.White
        Me.LBJ.GridLines = True
        Me.LBJ.Location = New System.Drawing.Point(9, 33)
        Me.LBJ.Name = "LBJ"
        Me.LBJ.Size = New System.Drawing.Size(398, 404)
        Me.LBJ.TabIndex = 19
        Me.LBJ.UseCompatibleStateImageBehavior = False
        Me.LBJ.View = System.Windows.Forms.View.Details
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(559, 9)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(84, 23)
        Me.Button13.TabIndex = 18
        Me.Button13.Text = "读取"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(428, 14)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(125, 12)
        Me.Label57.TabIndex = 17
        Me.Label57.Text = "手动读取的报警信息："
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(7, 14)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(125, 12)
        Me.Label56.TabIndex = 16
        Me.Label56.Text = "主动上传的报警信息："
        '
        'CmbCommModel
        '
        Me.CmbCommModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCommModel.FormattingEnabled = True
        Me.CmbCommModel.Location = New System.Drawing.Point(18, 21)
        Me.CmbCommModel.Name = "CmbCommModel"
        Me.CmbCommModel.Size = New System.Drawing.Size(121, 20)
        Me.CmbCommModel.TabIndex = 114
        '
        'TxtPort
        '
        Me.TxtPort.Enabled = False
        Me.TxtPort.Location = New System.Drawing.Point(18, 155)
        Me.TxtPort.Name = "TxtPort"
        Me.TxtPort.Size = New System.Drawing.Size(120, 21)
        Me.TxtPort.TabIndex = 112
        Me.TxtPort.Text = "3031"
        Me.TxtPort.Visible = False
        '
        'TvwGPRS
        '
        Me.TvwGPRS.Location = New System.Drawing.Point(13, 151)
        Me.TvwGPRS.Name = "TvwGPRS"
        Me.TvwGPRS.Size = New System.Drawing.Size(130, 390)
        Me.TvwGPRS.TabIndex = 111
        Me.TvwGPRS.Visible = False
        '
        'ButnStop
        '
        Me.ButnStop.Location = New System.Drawing.Point(81, 68)
        Me.ButnStop.Name = "ButnStop"
        Me.ButnStop.Size = New System.Drawing.Size(62, 23)
        Me.ButnStop.TabIndex = 110
        Me.ButnStop.Text = "关闭串口"
        '
        'ButnStartServe
        '
        Me.ButnStartServe.Location = New System.Drawing.Point(13, 68)
        Me.ButnStartServe.Name = "ButnStartServe"
        Me.ButnStartServe.Size = New System.Drawing.Size(62, 23)
        Me.ButnStartServe.TabIndex = 109
        Me.ButnStartServe.Text = "打开串口"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Enabled = False
        Me.Label51.Location = New System.Drawing.Point(18, 136)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(71, 12)
        Me.Label51.TabIndex = 108
        Me.Label51.Text = "服务器端口:"
        Me.Label51.Visible = False
        '
        'BtnPort
        '
        Me.BtnPort.AutoSize = True
        Me.BtnPort.Location = New System.Drawing.Point(85, 47)
        Me.BtnPort.Name = "BtnPort"
        Me.BtnPort.Size = New System.Drawing.Size(53, 12)
        Me.BtnPort.TabIndex = 115
        Me.BtnPort.TabStop = True
        Me.BtnPort.Text = "串口设置"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(311, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 12)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "检测地址："
        '
        'CmbDtAddr
        '
        Me.CmbDtAddr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDtAddr.FormattingEnabled = True
        Me.CmbDtAddr.Location = New System.Drawing.Point(380, 16)
        Me.CmbDtAddr.Name = "CmbDtAddr"
        Me.CmbDtAddr.Size = New System.Drawing.Size(67, 20)
        Me.CmbDtAddr.TabIndex = 17
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Enabled = False
        Me.Label52.Location = New System.Drawing.Point(19, 94)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(59, 12)
        Me.Label52.TabIndex = 106
        Me.Label52.Text = "服务器IP:"
        Me.Label52.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckXunHuan)
        Me.GroupBox3.Controls.Add(Me.CmbDtAddr)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.TxtPause)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(164, 1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(523, 45)
        Me.GroupBox3.TabIndex = 114
        Me.GroupBox3.TabStop = False
        '
        'CheckXunHuan
        '
        Me.CheckXunHuan.AutoSize = True
        Me.CheckXunHuan.Location = New System.Drawing.Point(233, 19)
        Me.CheckXunHuan.Name = "CheckXunHuan"
        Me.CheckXunHuan.Size = New System.Drawing.Size(72, 16)
        Me.CheckXunHuan.TabIndex = 18
        Me.CheckXunHuan.Text = "循环检测"
        Me.CheckXunHuan.UseVisualStyleBackColor = True
        '
        'TxtPause
        '
        Me.TxtPause.Location = New System.Drawing.Point(113, 15)
        Me.TxtPause.Name = "TxtPause"
        Me.TxtPause.Size = New System.Drawing.Size(52, 21)
        Me.TxtPause.TabIndex = 14
        Me.TxtPause.Text = "1"
        Me.TxtPause.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(171, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "秒"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 12)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "通讯延时等待时间："
        '
        'TL3
        '
        Me.TL3.Name = "TL3"
        Me.TL3.Size = New System.Drawing.Size(65, 17)
        Me.TL3.Text = "当前时间："
        '
        'TimerSave
        '
        Me.TimerSave.Interval = 60000
        '
        'TL2
        '
        Me.TL2.AutoSize = False
        Me.TL2.Name = "TL2"
        Me.TL2.Size = New System.Drawing.Size(600, 17)
        Me.TL2.Text = "欢迎使用示例仪表公司 电测控产品  "
        '
        'TL1
        '
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(53, 17)
        Me.TL1.Text = "服务启动"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TL1, Me.TL2, Me.TL3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1028, 22)
        Me.StatusStrip1.TabIndex = 116
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.BtnPort)
        Me.GroupBox4.Controls.Add(Me.CmbCommModel)
        Me.GroupBox4.Controls.Add(Me.TxtPort)
        Me.GroupBox4.Controls.Add(Me.TvwGPRS)
        Me.GroupBox4.Controls.Add(Me.ButnStop)
        Me.GroupBox4.Controls.Add(Me.ButnStartServe)
        Me.GroupBox4.Controls.Add(Me.Label51)
        Me.GroupBox4.Controls.Add(Me.Label52)
        Me.GroupBox4.Controls.Add(Me.TxtServerIP)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(151, 547)
        Me.GroupBox4.TabIndex = 115
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "通讯模式选择"
        '
        'TxtServerIP
        '
        Me.TxtServerIP.Enabled = False
        Me.TxtServerIP.Location = New System.Drawing.Point(20, 110)
        Me.TxtServerIP.Name = "TxtServerIP"
        Me.TxtServerIP.Size = New System.Drawing.Size(118, 21)
        Me.TxtServerIP.TabIndex = 107
        Me.TxtServerIP.Text = "192.168.116.31"
        Me.TxtServerIP.Visible = False
        '
        'SkinEngine1
        '
        Me.SkinEngine1.__DrawButtonFocusRectangle = True
        Me.SkinEngine1.DisabledButtonTextColor = System.Drawing.Color.Gray
        Me.SkinEngine1.DisabledMenuFontColor = System.Drawing.SystemColors.GrayText
        Me.SkinEngine1.InactiveCaptionColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.SkinEngine1.SerialNumber = ""
        Me.SkinEngine1.SkinFile = Nothing
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'TimReadData
        '
        Me.TimReadData.Interval = 6000
        '
        'TimSearchData
        '
        Me.TimSearchData.Interval = 2000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(693, 21)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel1.TabIndex = 117
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "查看报文"
        '
        'FrmEX8017
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 600)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEX8017"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EX8-017"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GMax.ResumeLayout(False)
        Me.GMax.PerformLayout()
        Me.GSingle.ResumeLayout(False)
        Me.GSingle.PerformLayout()
        Me.PUI.ResumeLayout(False)
        Me.PUI.PerformLayout()
        Me.PAddr.ResumeLayout(False)
        Me.PAddr.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GSave.ResumeLayout(False)
        Me.GSave.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Gbtl208.ResumeLayout(False)
        Me.Gbtl208.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.g1.ResumeLayout(False)
        Me.g1.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PicHe2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFen2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicHe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.Pf4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pf3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pf2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pf1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ph0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ph4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ph3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ph2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ph1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pf0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
