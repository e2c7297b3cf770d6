Partial Class FrmLCDGDTSD209
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLCDGDTSD209))
        Me.TxtU0208.Location = New System.Drawing.Point(125, 20)
        Me.TxtU0208.Name = "TxtU0208"
        Me.TxtU0208.Size = New System.Drawing.Size(73, 21)
        Me.TxtU0208.TabIndex = 11
        '
        'L1
        '
        Me.L1.AutoSize = True
        Me.L1.Location = New System.Drawing.Point(30, 23)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(83, 12)
        Me.L1.TabIndex = 10
        Me.L1.Text = "电压量程(V)："
        '
        'Gbtl208
        '
        Me.Gbtl208.Controls.Add(Me.BtnSetBtl208)
        Me.Gbtl208.Controls.Add(Me.BtnReadBTL208)
        Me.Gbtl208.Controls.Add(Me.CmbSetStopBit208)
        Me.Gbtl208.Controls.Add(Me.LblStopBit)
        Me.Gbtl208.Controls.Add(Me.CmbSetParity208)
        Me.Gbtl208.Controls.Add(Me.Label10)
        Me.Gbtl208.Controls.Add(Me.CmbSetDataBit208)
        Me.Gbtl208.Controls.Add(Me.LblDataBit)
        Me.Gbtl208.Controls.Add(Me.CmbSetBTL208)
        Me.Gbtl208.Controls.Add(Me.Label8)
        Me.Gbtl208.Location = New System.Drawing.Point(3, 40)
        Me.Gbtl208.Name = "Gbtl208"
        Me.Gbtl208.Size = New System.Drawing.Size(205, 153)
        Me.Gbtl208.TabIndex = 1
        Me.Gbtl208.TabStop = False
        '
        'BtnSetBtl208
        '
        Me.BtnSetBtl208.Location = New System.Drawing.Point(119, 117)
        Me.BtnSetBtl208.Name = "BtnSetBtl208"
        Me.BtnSetBtl208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetBtl208.TabIndex = 9
        Me.BtnSetBtl208.Text = "设置"
        Me.BtnSetBtl208.UseVisualStyleBackColor = True
        '
        'BtnReadBTL208
        '
        Me.BtnReadBTL208.Location = New System.Drawing.Point(42, 117)
        Me.BtnReadBTL208.Name = "BtnReadBTL208"
        Me.BtnReadBTL208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadBTL208.TabIndex = 8
        Me.BtnReadBTL208.Text = "读取"
        Me.BtnReadBTL208.UseVisualStyleBackColor = True
        '
        'CmbSetStopBit208
        '
        Me.CmbSetStopBit208.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetStopBit208.FormattingEnabled = True
        Me.CmbSetStopBit208.Location = New System.Drawing.Point(74, 91)
        Me.CmbSetStopBit208.Name = "CmbSetStopBit208"
        Me.CmbSetStopBit208.Size = New System.Drawing.Size(121, 20)
        Me.CmbSetStopBit208.TabIndex = 7
        '
        'LblStopBit
        '
        Me.LblStopBit.AutoSize = True
        Me.LblStopBit.Location = New System.Drawing.Point(15, 94)
        Me.LblStopBit.Name = "LblStopBit"
        Me.LblStopBit.Size = New System.Drawing.Size(53, 12)
        Me.LblStopBit.TabIndex = 6
        Me.LblStopBit.Text = "停止位："
        '
        'CmbSetParity208
        '
        Me.CmbSetParity208.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetParity208.FormattingEnabled = True
        Me.CmbSetParity208.Location = New System.Drawing.Point(74, 39)
        Me.CmbSetParity208.Name = "CmbSetParity208"
        Me.CmbSetParity208.Size = New System.Drawing.Size(121, 20)
        Me.CmbSetParity208.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "校验位："
        '
        'CmbSetDataBit208
        '
        Me.CmbSetDataBit208.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetDataBit208.FormattingEnabled = True
        Me.CmbSetDataBit208.Location = New System.Drawing.Point(74, 65)
        Me.CmbSetDataBit208.Name = "CmbSetDataBit208"
        Me.CmbSetDataBit208.Size = New System.Drawing.Size(121, 20)
        Me.CmbSetDataBit208.TabIndex = 3
        '
        'LblDataBit
        '
        Me.LblDataBit.AutoSize = True
        Me.LblDataBit.Location = New System.Drawing.Point(15, 68)
        Me.LblDataBit.Name = "LblDataBit"
        Me.LblDataBit.Size = New System.Drawing.Size(53, 12)
        Me.LblDataBit.TabIndex = 2
        Me.LblDataBit.Text = "数据位："
        '
        'CmbSetBTL208
        '
        Me.CmbSetBTL208.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL208.FormattingEnabled = True
        Me.CmbSetBTL208.Location = New System.Drawing.Point(74, 13)
        Me.CmbSetBTL208.Name = "CmbSetBTL208"
        Me.CmbSetBTL208.Size = New System.Drawing.Size(121, 20)
        Me.CmbSetBTL208.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "波特率："
        '
        'GAddr208
        '
        Me.GAddr208.Controls.Add(Me.BtnSetAddr208)
        Me.GAddr208.Controls.Add(Me.BtnReadAddr208)
        Me.GAddr208.Controls.Add(Me.TxtSetAddr208)
        Me.GAddr208.Controls.Add(Me.Label7)
        Me.GAddr208.Location = New System.Drawing.Point(217, 11)
        Me.GAddr208.Name = "GAddr208"
        Me.GAddr208.Size = New System.Drawing.Size(211, 70)
        Me.GAddr208.TabIndex = 0
        Me.GAddr208.TabStop = False
        '
        'BtnSetAddr208
        '
        Me.BtnSetAddr208.Location = New System.Drawing.Point(119, 36)
        Me.BtnSetAddr208.Name = "BtnSetAddr208"
        Me.BtnSetAddr208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetAddr208.TabIndex = 5
        Me.BtnSetAddr208.Text = "写地址"
        Me.BtnSetAddr208.UseVisualStyleBackColor = True
        '
        'BtnReadAddr208
        '
        Me.BtnReadAddr208.Location = New System.Drawing.Point(42, 36)
        Me.BtnReadAddr208.Name = "BtnReadAddr208"
        Me.BtnReadAddr208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadAddr208.TabIndex = 4
        Me.BtnReadAddr208.Text = "读地址"
        Me.BtnReadAddr208.UseVisualStyleBackColor = True
        '
        'TxtSetAddr208
        '
        Me.TxtSetAddr208.Location = New System.Drawing.Point(125, 11)
        Me.TxtSetAddr208.Name = "TxtSetAddr208"
        Me.TxtSetAddr208.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr208.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "设备地址(1～247)："
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.GroupBox21)
        Me.TabPage11.Location = New System.Drawing.Point(4, 21)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(824, 462)
        Me.TabPage11.TabIndex = 3
        Me.TabPage11.Text = "存储及结算配置"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.TxtSaveTimeNum)
        Me.GroupBox21.Controls.Add(Me.Label5)
        Me.GroupBox21.Controls.Add(Me.Label153)
        Me.GroupBox21.Controls.Add(Me.Label94)
        Me.GroupBox21.Controls.Add(Me.CmdFLSD)
        Me.GroupBox21.Controls.Add(Me.DataGridView1)
        Me.GroupBox21.Controls.Add(Me.CmdSetFL)
        Me.GroupBox21.Controls.Add(Me.CmdReadFL)
        Me.GroupBox21.Controls.Add(Me.Label93)
        Me.GroupBox21.Controls.Add(Me.TxtFLNum)
        Me.GroupBox21.Controls.Add(Me.Label92)
        Me.GroupBox21.Location = New System.Drawing.Point(13, 11)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(531, 428)
        Me.GroupBox21.TabIndex = 135
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "费率时间段设置"
        '
        'TxtSaveTimeNum
        '
        Me.TxtSaveTimeNum.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSaveTimeNum.Location = New System.Drawing.Point(325, 125)
        Me.TxtSaveTimeNum.Name = "TxtSaveTimeNum"
        Me.TxtSaveTimeNum.Size = New System.Drawing.Size(46, 21)
        Me.TxtSaveTimeNum.TabIndex = 289
        Me.TxtSaveTimeNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(323, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(191, 12)
        Me.Label5.TabIndex = 288
        Me.Label5.Text = "负荷记录存储时间间隔(1-60分钟):"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.ForeColor = System.Drawing.Color.Red
        Me.Label153.Location = New System.Drawing.Point(23, 48)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(113, 12)
        Me.Label153.TabIndex = 287
        Me.Label153.Text = "99代表该时段未配置"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(156, 48)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(161, 12)
        Me.Label94.TabIndex = 286
        Me.Label94.Text = "费率:1-4  时:0-23  分:0-59"
        '
        'CmdFLSD
        '
        Me.CmdFLSD.Location = New System.Drawing.Point(189, 17)
        Me.CmdFLSD.Name = "CmdFLSD"
        Me.CmdFLSD.Size = New System.Drawing.Size(68, 26)
        Me.CmdFLSD.TabIndex = 285
        Me.CmdFLSD.Text = "确定"
        Me.CmdFLSD.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.名称, Me.费率, Me.时, Me.分})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(7, 72)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(310, 341)
        Me.DataGridView1.TabIndex = 284
        '
        '名称
        '
        Me.名称.HeaderText = "名称"
        Me.名称.Name = "名称"
        Me.名称.Width = 80
        '
        '费率
        '
        Me.费率.HeaderText = "费率"
        Me.费率.Name = "费率"
        Me.费率.Width = 60
        '
        '时
        '
        Me.时.HeaderText = "时/日"
        Me.时.Name = "时"
        Me.时.Width = 60
        '
        '分
        '
        Me.分.HeaderText = "分/时"
        Me.分.Name = "分"
        Me.分.Width = 60
        '
        'CmdSetFL
        '
        Me.CmdSetFL.Location = New System.Drawing.Point(351, 352)
        Me.CmdSetFL.Name = "CmdSetFL"
        Me.CmdSetFL.Size = New System.Drawing.Size(103, 38)
        Me.CmdSetFL.TabIndex = 283
        Me.CmdSetFL.Text = "设置"
        Me.CmdSetFL.UseVisualStyleBackColor = True
        '
        'CmdReadFL
        '
        Me.CmdReadFL.Location = New System.Drawing.Point(351, 292)
        Me.CmdReadFL.Name = "CmdReadFL"
        Me.CmdReadFL.Size = New System.Drawing.Size(103, 38)
        Me.CmdReadFL.TabIndex = 282
        Me.CmdReadFL.Text = "读取"
        Me.CmdReadFL.UseVisualStyleBackColor = True
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(142, 24)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(41, 12)
        Me.Label93.TabIndex = 107
        Me.Label93.Text = "(1-14)"
        '
        'TxtFLNum
        '
        Me.TxtFLNum.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtFLNum.Location = New System.Drawing.Point(90, 20)
        Me.TxtFLNum.Name = "TxtFLNum"
        Me.TxtFLNum.Size = New System.Drawing.Size(46, 21)
        Me.TxtFLNum.TabIndex = 106
        Me.TxtFLNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(22, 24)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(71, 12)
        Me.Label92.TabIndex = 105
        Me.Label92.Text = "费率时段数:"
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.GroupBox1)
        Me.TabPage13.Location = New System.Drawing.Point(4, 21)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(824, 462)
        Me.TabPage13.TabIndex = 4
        Me.TabPage13.Text = "从机配置区域设置参数"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSetDevType)
        Me.GroupBox1.Controls.Add(Me.btnReadDevType)
        Me.GroupBox1.Controls.Add(Me.cmbDevType4)
        Me.GroupBox1.Controls.Add(Me.cmbDevType3)
        Me.GroupBox1.Controls.Add(Me.cmbDevType2)
        Me.GroupBox1.Controls.Add(Me.cmbDevType1)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.txtDevInfo4)
        Me.GroupBox1.Controls.Add(Me.Label46)
        Me.GroupBox1.Controls.Add(Me.Label48)
        Me.GroupBox1.Controls.Add(Me.txtDevInfo1)
        Me.GroupBox1.Controls.Add(Me.Label45)
        Me.GroupBox1.Controls.Add(Me.Label49)
        Me.GroupBox1.Controls.Add(Me.txtDevInfo3)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.txtDevInfo2)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.devCount)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(358, 382)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        '
        'btnSetDevType
        '
        Me.btnSetDevType.Location = New System.Drawing.Point(186, 332)
        Me.btnSetDevType.Name = "btnSetDevType"
        Me.btnSetDevType.Size = New System.Drawing.Size(103, 38)
        Me.btnSetDevType.TabIndex = 285
        Me.btnSetDevType.Text = "设置"
        Me.btnSetDevType.UseVisualStyleBackColor = True
        '
        'btnReadDevType
        '
        Me.btnReadDevType.Location = New System.Drawing.Point(49, 331)
        Me.btnReadDevType.Name = "btnReadDevType"
        Me.btnReadDevType.Size = New System.Drawing.Size(103, 38)
        Me.btnReadDevType.TabIndex = 284
        Me.btnReadDevType.Text = "读取"
        Me.btnReadDevType.UseVisualStyleBackColor = True
        '
        'cmbDevType4
        '
        Me.cmbDevType4.FormattingEnabled = True
        Me.cmbDevType4.Location = New System.Drawing.Point(142, 267)
        Me.cmbDevType4.Name = "cmbDevType4"
        Me.cmbDevType4.Size = New System.Drawing.Size(202, 20)
        Me.cmbDevType4.TabIndex = 45
        '
        'cmbDevType3
        '
        Me.cmbDevType3.FormattingEnabled = True
        Me.cmbDevType3.Location = New System.Drawing.Point(142, 201)
        Me.cmbDevType3.Name = "cmbDevType3"
        Me.cmbDevType3.Size = New System.Drawing.Size(202, 20)
        Me.cmbDevType3.TabIndex = 44
        '
        'cmbDevType2
        '
        Me.cmbDevType2.FormattingEnabled = True
        Me.cmbDevType2.Location = New System.Drawing.Point(142, 134)
        Me.cmbDevType2.Name = "cmbDevType2"
        Me.cmbDevType2.Size = New System.Drawing.Size(202, 20)
        Me.cmbDevType2.TabIndex = 43
        '
        'cmbDevType1
        '
        Me.cmbDevType1.FormattingEnabled = True
        Me.cmbDevType1.Location = New System.Drawing.Point(142, 68)
        Me.cmbDevType1.Name = "cmbDevType1"
        Me.cmbDevType1.Size = New System.Drawing.Size(202, 20)
        Me.cmbDevType1.TabIndex = 42
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(43, 41)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(95, 12)
        Me.Label42.TabIndex = 32
        Me.Label42.Text = "从机数量(0-4)："
        '
        'txtDevInfo4
        '
        Me.txtDevInfo4.Location = New System.Drawing.Point(142, 300)
        Me.txtDevInfo4.MaxLength = 6
        Me.txtDevInfo4.Name = "txtDevInfo4"
        Me.txtDevInfo4.Size = New System.Drawing.Size(73, 21)
        Me.txtDevInfo4.TabIndex = 41
        Me.txtDevInfo4.Text = "0"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(55, 107)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(83, 12)
        Me.Label46.TabIndex = 24
        Me.Label46.Text = "1号从机信息："
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(55, 305)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(83, 12)
        Me.Label48.TabIndex = 40
        Me.Label48.Text = "4号从机信息："
        '
        'txtDevInfo1
        '
        Me.txtDevInfo1.Location = New System.Drawing.Point(142, 102)
        Me.txtDevInfo1.Name = "txtDevInfo1"
        Me.txtDevInfo1.Size = New System.Drawing.Size(73, 21)
        Me.txtDevInfo1.TabIndex = 25
        Me.txtDevInfo1.Text = "0"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(55, 140)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(83, 12)
        Me.Label45.TabIndex = 26
        Me.Label45.Text = "2号从机类型："
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(55, 272)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(83, 12)
        Me.Label49.TabIndex = 38
        Me.Label49.Text = "4号从机类型："
        '
        'txtDevInfo3
        '
        Me.txtDevInfo3.Location = New System.Drawing.Point(142, 234)
        Me.txtDevInfo3.MaxLength = 6
        Me.txtDevInfo3.Name = "txtDevInfo3"
        Me.txtDevInfo3.Size = New System.Drawing.Size(73, 21)
        Me.txtDevInfo3.TabIndex = 37
        Me.txtDevInfo3.Text = "0"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(55, 173)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(83, 12)
        Me.Label44.TabIndex = 28
        Me.Label44.Text = "2号从机信息："
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(55, 239)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(83, 12)
        Me.Label47.TabIndex = 36
        Me.Label47.Text = "3号从机信息："
        '
        'txtDevInfo2
        '
        Me.txtDevInfo2.Location = New System.Drawing.Point(142, 168)
        Me.txtDevInfo2.Name = "txtDevInfo2"
        Me.txtDevInfo2.Size = New System.Drawing.Size(73, 21)
        Me.txtDevInfo2.TabIndex = 29
        Me.txtDevInfo2.Text = "0"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(55, 206)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(83, 12)
        Me.Label43.TabIndex = 30
        Me.Label43.Text = "3号从机类型："
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(55, 74)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(83, 12)
        Me.Label41.TabIndex = 34
        Me.Label41.Text = "1号从机类型："
        '
        'devCount
        '
        Me.devCount.Location = New System.Drawing.Point(142, 36)
        Me.devCount.Name = "devCount"
        Me.devCount.Size = New System.Drawing.Size(73, 21)
        Me.devCount.TabIndex = 33
        Me.devCount.Text = "0"
        '
        'TimerSave
        '
        Me.TimerSave.Interval = 60000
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
        Me.GroupBox3.TabIndex = 106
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
        'CmbDtAddr
        '
        Me.CmbDtAddr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDtAddr.FormattingEnabled = True
        Me.CmbDtAddr.Location = New System.Drawing.Point(380, 16)
        Me.CmbDtAddr.Name = "CmbDtAddr"
        Me.CmbDtAddr.Size = New System.Drawing.Size(67, 20)
        Me.CmbDtAddr.TabIndex = 17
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
        'SkinEngine1
        '
        Me.SkinEngine1.__DrawButtonFocusRectangle = True
        Me.SkinEngine1.DisabledButtonTextColor = System.Drawing.Color.Gray
        Me.SkinEngine1.DisabledMenuFontColor = System.Drawing.SystemColors.GrayText
        Me.SkinEngine1.InactiveCaptionColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.SkinEngine1.SerialNumber = ""
        Me.SkinEngine1.SkinFile = Nothing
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
        Me.GroupBox4.TabIndex = 107
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "通讯模式选择"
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
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TL1, Me.TL2, Me.TL3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1028, 22)
        Me.StatusStrip1.TabIndex = 108
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TL1
        '
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(53, 17)
        Me.TL1.Text = "服务启动"
        '
        'TL2
        '
        Me.TL2.AutoSize = False
        Me.TL2.Name = "TL2"
        Me.TL2.Size = New System.Drawing.Size(600, 17)
        Me.TL2.Text = "欢迎使用示例仪表厂 电测控产品  "
        '
        'TL3
        '
        Me.TL3.Name = "TL3"
        Me.TL3.Size = New System.Drawing.Size(65, 17)
        Me.TL3.Text = "当前时间："
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'TimSearchData
        '
        Me.TimSearchData.Interval = 2000
        '
        'TimReadData
        '
        Me.TimReadData.Interval = 6000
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
        Me.LinkLabel1.TabIndex = 109
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "查看报文"
        '
        'FrmLCDGDTSD209
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 600)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmLCDGDTSD209"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MIVOTIX-DTSD209测试"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GSingle.ResumeLayout(False)
        Me.GSingle.PerformLayout()
        Me.PModType.ResumeLayout(False)
        Me.PModType.PerformLayout()
        Me.Pbbh.ResumeLayout(False)
        Me.Pbbh.PerformLayout()
        Me.PUI.ResumeLayout(False)
        Me.PUI.PerformLayout()
        Me.PAddr.ResumeLayout(False)
        Me.PAddr.PerformLayout()
        Me.GMax.ResumeLayout(False)
        Me.GMax.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GSave.ResumeLayout(False)
        Me.GSave.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.grpStaus.ResumeLayout(False)
        Me.grpStaus.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GPForPower2.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GPForPower1.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GPActPower.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GPBB.ResumeLayout(False)
        Me.GPBB.PerformLayout()
        Me.GI.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Gpara.ResumeLayout(False)
        Me.Gpara.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GclearDN.ResumeLayout(False)
        Me.GclearDN.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.GXZ.ResumeLayout(False)
        Me.GXZ.PerformLayout()
        Me.GPB.ResumeLayout(False)
        Me.GPB.PerformLayout()
        Me.GMCOut.ResumeLayout(False)
        Me.GMCOut.PerformLayout()
        Me.GMC.ResumeLayout(False)
        Me.GMC.PerformLayout()
        Me.Gtime208.ResumeLayout(False)
        Me.Gtime208.PerformLayout()
        Me.GUI208.ResumeLayout(False)
        Me.GUI208.PerformLayout()
        Me.Gbtl208.ResumeLayout(False)
        Me.Gbtl208.PerformLayout()
        Me.GAddr208.ResumeLayout(False)
        Me.GAddr208.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage13.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
