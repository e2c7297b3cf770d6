Partial Class FrmEX8610
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEX8610))
        Me.LblSearchAddr.Location = New System.Drawing.Point(560, 25)
        Me.LblSearchAddr.Name = "LblSearchAddr"
        Me.LblSearchAddr.Size = New System.Drawing.Size(65, 12)
        Me.LblSearchAddr.TabIndex = 9
        Me.LblSearchAddr.Text = "搜索地址号"
        '
        'BtnStopSearch
        '
        Me.BtnStopSearch.Location = New System.Drawing.Point(479, 19)
        Me.BtnStopSearch.Name = "BtnStopSearch"
        Me.BtnStopSearch.Size = New System.Drawing.Size(75, 23)
        Me.BtnStopSearch.TabIndex = 8
        Me.BtnStopSearch.Text = "停止搜索"
        Me.BtnStopSearch.UseVisualStyleBackColor = True
        '
        'BtnStartSearch
        '
        Me.BtnStartSearch.Location = New System.Drawing.Point(398, 19)
        Me.BtnStartSearch.Name = "BtnStartSearch"
        Me.BtnStartSearch.Size = New System.Drawing.Size(75, 23)
        Me.BtnStartSearch.TabIndex = 7
        Me.BtnStartSearch.Text = "开始搜索"
        Me.BtnStartSearch.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(300, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "——"
        '
        'TxtStopAddr
        '
        Me.TxtStopAddr.Location = New System.Drawing.Point(330, 21)
        Me.TxtStopAddr.Name = "TxtStopAddr"
        Me.TxtStopAddr.Size = New System.Drawing.Size(40, 21)
        Me.TxtStopAddr.TabIndex = 5
        Me.TxtStopAddr.Text = "247"
        Me.TxtStopAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtStartAddr
        '
        Me.TxtStartAddr.Location = New System.Drawing.Point(257, 21)
        Me.TxtStartAddr.Name = "TxtStartAddr"
        Me.TxtStartAddr.Size = New System.Drawing.Size(40, 21)
        Me.TxtStartAddr.TabIndex = 4
        Me.TxtStartAddr.Text = "1"
        Me.TxtStartAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(173, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 12)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "搜索地址范围："
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(844, 459)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "参数采集"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage10)
        Me.TabControl2.Controls.Add(Me.TabPage14)
        Me.TabControl2.Controls.Add(Me.TabPage15)
        Me.TabControl2.Controls.Add(Me.TabPage12)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Controls.Add(Me.TabPage11)
        Me.TabControl2.Location = New System.Drawing.Point(6, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(833, 453)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.LblDN)
        Me.TabPage4.Controls.Add(Me.LvDN)
        Me.TabPage4.Controls.Add(Me.BtnQuery)
        Me.TabPage4.Controls.Add(Me.BtnManual)
        Me.TabPage4.Controls.Add(Me.GSave)
        Me.TabPage4.Controls.Add(Me.ChkSave)
        Me.TabPage4.Controls.Add(Me.BtnStopGather)
        Me.TabPage4.Controls.Add(Me.BtnStartGather)
        Me.TabPage4.Controls.Add(Me.LblDCS)
        Me.TabPage4.Controls.Add(Me.LVDCS)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(825, 428)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "基本电参数"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'LblDN
        '
        Me.LblDN.AutoSize = True
        Me.LblDN.Location = New System.Drawing.Point(413, 3)
        Me.LblDN.Name = "LblDN"
        Me.LblDN.Size = New System.Drawing.Size(89, 12)
        Me.LblDN.TabIndex = 121
        Me.LblDN.Text = "常规电能信息："
        '
        'LvDN
        '
        Me.LvDN.BackColor = System.Drawing.Color.White
        Me.LvDN.FullRowSelect = True
        Me.LvDN.GridLines = True
        Me.LvDN.Location = New System.Drawing.Point(416, 19)
        Me.LvDN.Name = "LvDN"
        Me.LvDN.Size = New System.Drawing.Size(391, 279)
        Me.LvDN.TabIndex = 120
        Me.LvDN.UseCompatibleStateImageBehavior = False
        Me.LvDN.View = System.Windows.Forms.View.Details
        '
        'BtnQuery
        '
        Me.BtnQuery.AutoSize = True
        Me.BtnQuery.Location = New System.Drawing.Point(507, 347)
        Me.BtnQuery.Name = "BtnQuery"
        Me.BtnQuery.Size = New System.Drawing.Size(113, 12)
        Me.BtnQuery.TabIndex = 115
        Me.BtnQuery.TabStop = True
        Me.BtnQuery.Text = "历史数据查询和导出"
        '
        'BtnManual
        '
        Me.BtnManual.Location = New System.Drawing.Point(423, 302)
        Me.BtnManual.Name = "BtnManual"
        Me.BtnManual.Size = New System.Drawing.Size(116, 29)
        Me.BtnManual.TabIndex = 114
        Me.BtnManual.Text = "手动抄读数据"
        Me.BtnManual.UseVisualStyleBackColor = True
        '
        'GSave
        '
        Me.GSave.Controls.Add(Me.BtnSet)
        Me.GSave.Controls.Add(Me.TxtSaveSpan)
        Me.GSave.Controls.Add(Me.Label50)
        Me.GSave.Controls.Add(Me.RbtnMinute)
        Me.GSave.Controls.Add(Me.RbtnHour)
        Me.GSave.Controls.Add(Me.Label4)
        Me.GSave.Location = New System.Drawing.Point(423, 362)
        Me.GSave.Name = "GSave"
        Me.GSave.Size = New System.Drawing.Size(390, 50)
        Me.GSave.TabIndex = 112
        Me.GSave.TabStop = False
        Me.GSave.Text = "存储信息"
        Me.GSave.Visible = False
        '
        'BtnSet
        '
        Me.BtnSet.Location = New System.Drawing.Point(323, 14)
        Me.BtnSet.Name = "BtnSet"
        Me.BtnSet.Size = New System.Drawing.Size(58, 23)
        Me.BtnSet.TabIndex = 64
        Me.BtnSet.Text = "设置"
        Me.BtnSet.UseVisualStyleBackColor = True
        '
        'TxtSaveSpan
        '
        Me.TxtSaveSpan.Location = New System.Drawing.Point(251, 15)
        Me.TxtSaveSpan.Name = "TxtSaveSpan"
        Me.TxtSaveSpan.Size = New System.Drawing.Size(66, 21)
        Me.TxtSaveSpan.TabIndex = 63
        Me.TxtSaveSpan.Text = "5"
        Me.TxtSaveSpan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(177, 19)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(77, 12)
        Me.Label50.TabIndex = 62
        Me.Label50.Text = "存储间隔值："
        '
        'RbtnMinute
        '
        Me.RbtnMinute.AutoSize = True
        Me.RbtnMinute.Checked = True
        Me.RbtnMinute.Location = New System.Drawing.Point(130, 17)
        Me.RbtnMinute.Name = "RbtnMinute"
        Me.RbtnMinute.Size = New System.Drawing.Size(47, 16)
        Me.RbtnMinute.TabIndex = 60
        Me.RbtnMinute.TabStop = True
        Me.RbtnMinute.Text = "分钟"
        Me.RbtnMinute.UseVisualStyleBackColor = True
        '
        'RbtnHour
        '
        Me.RbtnHour.AutoSize = True
        Me.RbtnHour.Location = New System.Drawing.Point(86, 17)
        Me.RbtnHour.Name = "RbtnHour"
        Me.RbtnHour.Size = New System.Drawing.Size(47, 16)
        Me.RbtnHour.TabIndex = 59
        Me.RbtnHour.Text = "小时"
        Me.RbtnHour.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 58
        Me.Label4.Text = "存储间隔类型："
        '
        'ChkSave
        '
        Me.ChkSave.AutoSize = True
        Me.ChkSave.Location = New System.Drawing.Point(423, 346)
        Me.ChkSave.Name = "ChkSave"
        Me.ChkSave.Size = New System.Drawing.Size(72, 16)
        Me.ChkSave.TabIndex = 111
        Me.ChkSave.Text = "启动存储"
        Me.ChkSave.UseVisualStyleBackColor = True
        '
        'BtnStopGather
        '
        Me.BtnStopGather.Location = New System.Drawing.Point(674, 302)
        Me.BtnStopGather.Name = "BtnStopGather"
        Me.BtnStopGather.Size = New System.Drawing.Size(98, 29)
        Me.BtnStopGather.TabIndex = 110
        Me.BtnStopGather.Text = "停止自动采集"
        Me.BtnStopGather.UseVisualStyleBackColor = True
        '
        'BtnStartGather
        '
        Me.BtnStartGather.Location = New System.Drawing.Point(570, 302)
        Me.BtnStartGather.Name = "BtnStartGather"
        Me.BtnStartGather.Size = New System.Drawing.Size(98, 29)
        Me.BtnStartGather.TabIndex = 109
        Me.BtnStartGather.Text = "开始自动采集"
        Me.BtnStartGather.UseVisualStyleBackColor = True
        '
        'LblDCS
        '
        Me.LblDCS.AutoSize = True
        Me.LblDCS.Location = New System.Drawing.Point(6, 4)
        Me.LblDCS.Name = "LblDCS"
        Me.LblDCS.Size = New System.Drawing.Size(77, 12)
        Me.LblDCS.TabIndex = 17
        Me.LblDCS.Text = "电参数信息："
        '
        'LVDCS
        '
        Me.LVDCS.BackColor = System.Drawing.Color.White
        Me.LVDCS.FullRowSelect = True
        Me.LVDCS.GridLines = True
        Me.LVDCS.Location = New System.Drawing.Point(6, 19)
        Me.LVDCS.Name = "LVDCS"
        Me.LVDCS.Size = New System.Drawing.Size(405, 400)
        Me.LVDCS.TabIndex = 12
        Me.LVDCS.UseCompatibleStateImageBehavior = False
        Me.LVDCS.View = System.Windows.Forms.View.Details
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.GroupBox24)
        Me.TabPage10.Location = New System.Drawing.Point(4, 21)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(825, 428)
        Me.TabPage10.TabIndex = 7
        Me.TabPage10.Text = "模拟模块输入信"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.lblAnalog5)
        Me.GroupBox24.Controls.Add(Me.txtAnalog5)
        Me.GroupBox24.Controls.Add(Me.txtAnalog4)
        Me.GroupBox24.Controls.Add(Me.lblAnalog4)
        Me.GroupBox24.Controls.Add(Me.txtAnalog3)
        Me.GroupBox24.Controls.Add(Me.Label56)
        Me.GroupBox24.Controls.Add(Me.lblAnalog3)
        Me.GroupBox24.Controls.Add(Me.Label60)
        Me.GroupBox24.Controls.Add(Me.Label61)
        Me.GroupBox24.Controls.Add(Me.lblAnalog2)
        Me.GroupBox24.Controls.Add(Me.txtAnalog2)
        Me.GroupBox24.Controls.Add(Me.txtAnalog1)
        Me.GroupBox24.Controls.Add(Me.lblAnalog1)
        Me.GroupBox24.Controls.Add(Me.txtAnalog0)
        Me.GroupBox24.Controls.Add(Me.Label66)
        Me.GroupBox24.Controls.Add(Me.lblAnalog0)
        Me.GroupBox24.Controls.Add(Me.Label79)
        Me.GroupBox24.Controls.Add(Me.Label81)
        Me.GroupBox24.Controls.Add(Me.cmdAnalog)
        Me.GroupBox24.Location = New System.Drawing.Point(23, 29)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(433, 144)
        Me.GroupBox24.TabIndex = 39
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "模拟模块输入信号采集"
        '
        'lblAnalog5
        '
        Me.lblAnalog5.AutoSize = True
        Me.lblAnalog5.Location = New System.Drawing.Point(269, 113)
        Me.lblAnalog5.Name = "lblAnalog5"
        Me.lblAnalog5.Size = New System.Drawing.Size(11, 12)
        Me.lblAnalog5.TabIndex = 58
        Me.lblAnalog5.Text = "V"
        '
        'txtAnalog5
        '
        Me.txtAnalog5.Location = New System.Drawing.Point(212, 109)
        Me.txtAnalog5.Name = "txtAnalog5"
        Me.txtAnalog5.ReadOnly = True
        Me.txtAnalog5.Size = New System.Drawing.Size(57, 21)
        Me.txtAnalog5.TabIndex = 52
        '
        'txtAnalog4
        '
        Me.txtAnalog4.Location = New System.Drawing.Point(212, 70)
        Me.txtAnalog4.Name = "txtAnalog4"
        Me.txtAnalog4.ReadOnly = True
        Me.txtAnalog4.Size = New System.Drawing.Size(57, 21)
        Me.txtAnalog4.TabIndex = 51
        '
        'lblAnalog4
        '
        Me.lblAnalog4.AutoSize = True
        Me.lblAnalog4.Location = New System.Drawing.Point(269, 75)
        Me.lblAnalog4.Name = "lblAnalog4"
        Me.lblAnalog4.Size = New System.Drawing.Size(11, 12)
        Me.lblAnalog4.TabIndex = 57
        Me.lblAnalog4.Text = "V"
        '
        'txtAnalog3
        '
        Me.txtAnalog3.Location = New System.Drawing.Point(212, 31)
        Me.txtAnalog3.Name = "txtAnalog3"
        Me.txtAnalog3.ReadOnly = True
        Me.txtAnalog3.Size = New System.Drawing.Size(57, 21)
        Me.txtAnalog3.TabIndex = 50
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(162, 113)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(53, 12)
        Me.Label56.TabIndex = 49
        Me.Label56.Text = "第六路："
        '
        'lblAnalog3
        '
        Me.lblAnalog3.AutoSize = True
        Me.lblAnalog3.Location = New System.Drawing.Point(269, 37)
        Me.lblAnalog3.Name = "lblAnalog3"
        Me.lblAnalog3.Size = New System.Drawing.Size(11, 12)
        Me.lblAnalog3.TabIndex = 56
        Me.lblAnalog3.Text = "V"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(162, 74)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(53, 12)
        Me.Label60.TabIndex = 48
        Me.Label60.Text = "第五路："
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(162, 35)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(53, 12)
        Me.Label61.TabIndex = 47
        Me.Label61.Text = "第四路："
        '
        'lblAnalog2
        '
        Me.lblAnalog2.AutoSize = True
        Me.lblAnalog2.Location = New System.Drawing.Point(125, 111)
        Me.lblAnalog2.Name = "lblAnalog2"
        Me.lblAnalog2.Size = New System.Drawing.Size(17, 12)
        Me.lblAnalog2.TabIndex = 55
        Me.lblAnalog2.Text = "mA"
        '
        'txtAnalog2
        '
        Me.txtAnalog2.Location = New System.Drawing.Point(67, 110)
        Me.txtAnalog2.Name = "txtAnalog2"
        Me.txtAnalog2.ReadOnly = True
        Me.txtAnalog2.Size = New System.Drawing.Size(57, 21)
        Me.txtAnalog2.TabIndex = 46
        '
        'txtAnalog1
        '
        Me.txtAnalog1.Location = New System.Drawing.Point(67, 71)
        Me.txtAnalog1.Name = "txtAnalog1"
        Me.txtAnalog1.ReadOnly = True
        Me.txtAnalog1.Size = New System.Drawing.Size(57, 21)
        Me.txtAnalog1.TabIndex = 45
        '
        'lblAnalog1
        '
        Me.lblAnalog1.AutoSize = True
        Me.lblAnalog1.Location = New System.Drawing.Point(125, 74)
        Me.lblAnalog1.Name = "lblAnalog1"
        Me.lblAnalog1.Size = New System.Drawing.Size(17, 12)
        Me.lblAnalog1.TabIndex = 54
        Me.lblAnalog1.Text = "mA"
        '
        'txtAnalog0
        '
        Me.txtAnalog0.Location = New System.Drawing.Point(67, 32)
        Me.txtAnalog0.Name = "txtAnalog0"
        Me.txtAnalog0.ReadOnly = True
        Me.txtAnalog0.Size = New System.Drawing.Size(57, 21)
        Me.txtAnalog0.TabIndex = 44
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(15, 112)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(53, 12)
        Me.Label66.TabIndex = 43
        Me.Label66.Text = "第三路："
        '
        'lblAnalog0
        '
        Me.lblAnalog0.AutoSize = True
        Me.lblAnalog0.Location = New System.Drawing.Point(125, 37)
        Me.lblAnalog0.Name = "lblAnalog0"
        Me.lblAnalog0.Size = New System.Drawing.Size(17, 12)
        Me.lblAnalog0.TabIndex = 53
        Me.lblAnalog0.Text = "mA"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(15, 74)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(53, 12)
        Me.Label79.TabIndex = 39
        Me.Label79.Text = "第二路："
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(15, 36)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(53, 12)
        Me.Label81.TabIndex = 37
        Me.Label81.Text = "第一路："
        '
        'cmdAnalog
        '
        Me.cmdAnalog.Location = New System.Drawing.Point(305, 69)
        Me.cmdAnalog.Name = "cmdAnalog"
        Me.cmdAnalog.Size = New System.Drawing.Size(87, 28)
        Me.cmdAnalog.TabIndex = 31
        Me.cmdAnalog.Text = "读取"
        Me.cmdAnalog.UseVisualStyleBackColor = True
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.cmdYaoXin)
        Me.TabPage14.Controls.Add(Me.GroupBox11)
        Me.TabPage14.Controls.Add(Me.GroupBox12)
        Me.TabPage14.Controls.Add(Me.GroupBox2)
        Me.TabPage14.Controls.Add(Me.GroupBox5)
        Me.TabPage14.Controls.Add(Me.GroupBox6)
        Me.TabPage14.Location = New System.Drawing.Point(4, 21)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(825, 428)
        Me.TabPage14.TabIndex = 5
        Me.TabPage14.Text = "开关量测试"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'cmdYaoXin
        '
        Me.cmdYaoXin.Location = New System.Drawing.Point(536, 278)
        Me.cmdYaoXin.Name = "cmdYaoXin"
        Me.cmdYaoXin.Size = New System.Drawing.Size(141, 31)
        Me.cmdYaoXin.TabIndex = 124
        Me.cmdYaoXin.Text = "进行开关量测试通讯"
        Me.cmdYaoXin.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label152)
        Me.GroupBox11.Controls.Add(Me.Label153)
        Me.GroupBox11.Controls.Add(Me.PictureBox14)
        Me.GroupBox11.Controls.Add(Me.PictureBox15)
        Me.GroupBox11.Controls.Add(Me.PictureBox16)
        Me.GroupBox11.Controls.Add(Me.PictureBox13)
        Me.GroupBox11.Location = New System.Drawing.Point(423, 143)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(346, 85)
        Me.GroupBox11.TabIndex = 66
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "开关量输入状态"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(170, 33)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(29, 12)
        Me.Label152.TabIndex = 62
        Me.Label152.Text = "DI3:"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(15, 33)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(29, 12)
        Me.Label153.TabIndex = 60
        Me.Label153.Text = "DI2:"
        '
        'PictureBox14
        '
        Me.PictureBox14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(48, 33)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox14.TabIndex = 66
        Me.PictureBox14.TabStop = False
        Me.PictureBox14.Visible = False
        '
        'PictureBox15
        '
        Me.PictureBox15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(48, 33)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox15.TabIndex = 61
        Me.PictureBox15.TabStop = False
        Me.PictureBox15.Visible = False
        '
        'PictureBox16
        '
        Me.PictureBox16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(205, 33)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox16.TabIndex = 67
        Me.PictureBox16.TabStop = False
        Me.PictureBox16.Visible = False
        '
        'PictureBox13
        '
        Me.PictureBox13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(205, 33)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox13.TabIndex = 63
        Me.PictureBox13.TabStop = False
        Me.PictureBox13.Visible = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label154)
        Me.GroupBox12.Controls.Add(Me.Label155)
        Me.GroupBox12.Controls.Add(Me.PictureBox18)
        Me.GroupBox12.Controls.Add(Me.PictureBox19)
        Me.GroupBox12.Controls.Add(Me.PictureBox20)
        Me.GroupBox12.Controls.Add(Me.PictureBox17)
        Me.GroupBox12.Location = New System.Drawing.Point(63, 144)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(346, 83)
        Me.GroupBox12.TabIndex = 65
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "开关量输入状态"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(168, 37)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(29, 12)
        Me.Label154.TabIndex = 58
        Me.Label154.Text = "DI1:"
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(13, 37)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(29, 12)
        Me.Label155.TabIndex = 56
        Me.Label155.Text = "DI0:"
        '
        'PictureBox18
        '
        Me.PictureBox18.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(48, 37)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox18.TabIndex = 64
        Me.PictureBox18.TabStop = False
        Me.PictureBox18.Visible = False
        '
        'PictureBox19
        '
        Me.PictureBox19.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(203, 37)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox19.TabIndex = 65
        Me.PictureBox19.TabStop = False
        Me.PictureBox19.Visible = False
        '
        'PictureBox20
        '
        Me.PictureBox20.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(48, 37)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox20.TabIndex = 57
        Me.PictureBox20.TabStop = False
        Me.PictureBox20.Visible = False
        '
        'PictureBox17
        '
        Me.PictureBox17.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(203, 37)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox17.TabIndex = 59
        Me.PictureBox17.TabStop = False
        Me.PictureBox17.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label143)
        Me.GroupBox2.Controls.Add(Me.Label144)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.PictureBox3)
        Me.GroupBox2.Controls.Add(Me.PictureBox4)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(423, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(346, 85)
        Me.GroupBox2.TabIndex = 64
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "开关量输入状态"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(170, 33)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(29, 12)
        Me.Label143.TabIndex = 62
        Me.Label143.Text = "DI3:"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(15, 33)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(29, 12)
        Me.Label144.TabIndex = 60
        Me.Label144.Text = "DI2:"
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(48, 33)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox2.TabIndex = 66
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(48, 33)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox3.TabIndex = 61
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(205, 33)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox4.TabIndex = 67
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(205, 33)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox1.TabIndex = 63
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label145)
        Me.GroupBox5.Controls.Add(Me.Label146)
        Me.GroupBox5.Controls.Add(Me.Label147)
        Me.GroupBox5.Controls.Add(Me.PictureBox5)
        Me.GroupBox5.Controls.Add(Me.PictureBox6)
        Me.GroupBox5.Controls.Add(Me.PictureBox7)
        Me.GroupBox5.Controls.Add(Me.PictureBox8)
        Me.GroupBox5.Location = New System.Drawing.Point(61, 235)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(348, 90)
        Me.GroupBox5.TabIndex = 63
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "继电器输出状态"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(44, 64)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(209, 12)
        Me.Label145.TabIndex = 67
        Me.Label145.Text = "注意：点击开关量图片可改变开关状态"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(170, 34)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(29, 12)
        Me.Label146.TabIndex = 60
        Me.Label146.Text = "DO1:"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(15, 38)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(29, 12)
        Me.Label147.TabIndex = 58
        Me.Label147.Text = "DO0:"
        '
        'PictureBox5
        '
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(50, 27)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox5.TabIndex = 65
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(205, 27)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox6.TabIndex = 66
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(205, 27)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox7.TabIndex = 61
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Visible = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(50, 27)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox8.TabIndex = 59
        Me.PictureBox8.TabStop = False
        Me.PictureBox8.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label148)
        Me.GroupBox6.Controls.Add(Me.Label149)
        Me.GroupBox6.Controls.Add(Me.PictureBox10)
        Me.GroupBox6.Controls.Add(Me.PictureBox11)
        Me.GroupBox6.Controls.Add(Me.PictureBox12)
        Me.GroupBox6.Controls.Add(Me.PictureBox9)
        Me.GroupBox6.Location = New System.Drawing.Point(63, 55)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(346, 83)
        Me.GroupBox6.TabIndex = 62
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "开关量输入状态"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(168, 37)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(29, 12)
        Me.Label148.TabIndex = 58
        Me.Label148.Text = "DI1:"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(13, 37)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(29, 12)
        Me.Label149.TabIndex = 56
        Me.Label149.Text = "DI0:"
        '
        'PictureBox10
        '
        Me.PictureBox10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(48, 37)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox10.TabIndex = 64
        Me.PictureBox10.TabStop = False
        Me.PictureBox10.Visible = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(203, 37)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox11.TabIndex = 65
        Me.PictureBox11.TabStop = False
        Me.PictureBox11.Visible = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(48, 37)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox12.TabIndex = 57
        Me.PictureBox12.TabStop = False
        Me.PictureBox12.Visible = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(203, 37)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(55, 23)
        Me.PictureBox9.TabIndex = 59
        Me.PictureBox9.TabStop = False
        Me.PictureBox9.Visible = False
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.Grate0)
        Me.TabPage15.Location = New System.Drawing.Point(4, 21)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(825, 428)
        Me.TabPage15.TabIndex = 6
        Me.TabPage15.Text = "费率电能"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'Grate0
        '
        Me.Grate0.Controls.Add(Me.BtnReadElec)
        Me.Grate0.Controls.Add(Me.TxtElec15)
        Me.Grate0.Controls.Add(Me.Label150)
        Me.Grate0.Controls.Add(Me.TxtElec14)
        Me.Grate0.Controls.Add(Me.Label151)
        Me.Grate0.Controls.Add(Me.TxtElec13)
        Me.Grate0.Controls.Add(Me.Label156)
        Me.Grate0.Controls.Add(Me.TxtElec12)
        Me.Grate0.Controls.Add(Me.Label157)
        Me.Grate0.Controls.Add(Me.TxtElec11)
        Me.Grate0.Controls.Add(Me.Label158)
        Me.Grate0.Controls.Add(Me.TxtElec10)
        Me.Grate0.Controls.Add(Me.Label159)
        Me.Grate0.Controls.Add(Me.TxtElec9)
        Me.Grate0.Controls.Add(Me.Label160)
        Me.Grate0.Controls.Add(Me.TxtElec8)
        Me.Grate0.Controls.Add(Me.Label161)
        Me.Grate0.Controls.Add(Me.TxtElec7)
        Me.Grate0.Controls.Add(Me.Label162)
        Me.Grate0.Controls.Add(Me.TxtElec6)
        Me.Grate0.Controls.Add(Me.Label163)
        Me.Grate0.Controls.Add(Me.TxtElec5)
        Me.Grate0.Controls.Add(Me.Label164)
        Me.Grate0.Controls.Add(Me.TxtElec4)
        Me.Grate0.Controls.Add(Me.Label165)
        Me.Grate0.Controls.Add(Me.TxtElec3)
        Me.Grate0.Controls.Add(Me.Label166)
        Me.Grate0.Controls.Add(Me.TxtElec2)
        Me.Grate0.Controls.Add(Me.Label167)
        Me.Grate0.Controls.Add(Me.TxtElec1)
        Me.Grate0.Controls.Add(Me.Label168)
        Me.Grate0.Controls.Add(Me.TxtElec0)
        Me.Grate0.Controls.Add(Me.Label169)
        Me.Grate0.Location = New System.Drawing.Point(12, 18)
        Me.Grate0.Name = "Grate0"
        Me.Grate0.Size = New System.Drawing.Size(716, 280)
        Me.Grate0.TabIndex = 2
        Me.Grate0.TabStop = False
        Me.Grate0.Text = "费率参数"
        '
        'BtnReadElec
        '
        Me.BtnReadElec.Location = New System.Drawing.Point(621, 98)
        Me.BtnReadElec.Name = "BtnReadElec"
        Me.BtnReadElec.Size = New System.Drawing.Size(80, 28)
        Me.BtnReadElec.TabIndex = 111
        Me.BtnReadElec.Text = "读取"
        '
        'TxtElec15
        '
        Me.TxtElec15.Location = New System.Drawing.Point(474, 238)
        Me.TxtElec15.Name = "TxtElec15"
        Me.TxtElec15.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec15.TabIndex = 45
        Me.TxtElec15.Text = "1"
        Me.TxtElec15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(316, 241)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(161, 12)
        Me.Label150.TabIndex = 44
        Me.Label150.Text = "费率平反向无功电度Eq_exp："
        '
        'TxtElec14
        '
        Me.TxtElec14.Location = New System.Drawing.Point(474, 211)
        Me.TxtElec14.Name = "TxtElec14"
        Me.TxtElec14.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec14.TabIndex = 43
        Me.TxtElec14.Text = "1"
        Me.TxtElec14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(316, 214)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(161, 12)
        Me.Label151.TabIndex = 42
        Me.Label151.Text = "费率平正向无功电度Eq_imp："
        '
        'TxtElec13
        '
        Me.TxtElec13.Location = New System.Drawing.Point(474, 184)
        Me.TxtElec13.Name = "TxtElec13"
        Me.TxtElec13.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec13.TabIndex = 41
        Me.TxtElec13.Text = "1"
        Me.TxtElec13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(316, 187)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(161, 12)
        Me.Label156.TabIndex = 40
        Me.Label156.Text = "费率平反向有功电度Ep_exp："
        '
        'TxtElec12
        '
        Me.TxtElec12.Location = New System.Drawing.Point(474, 157)
        Me.TxtElec12.Name = "TxtElec12"
        Me.TxtElec12.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec12.TabIndex = 39
        Me.TxtElec12.Text = "1"
        Me.TxtElec12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(316, 160)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(161, 12)
        Me.Label157.TabIndex = 38
        Me.Label157.Text = "费率平正向有功电度Ep_imp："
        '
        'TxtElec11
        '
        Me.TxtElec11.Location = New System.Drawing.Point(474, 95)
        Me.TxtElec11.Name = "TxtElec11"
        Me.TxtElec11.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec11.TabIndex = 37
        Me.TxtElec11.Text = "1"
        Me.TxtElec11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(316, 98)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(161, 12)
        Me.Label158.TabIndex = 36
        Me.Label158.Text = "费率谷反向无功电度Eq_exp："
        '
        'TxtElec10
        '
        Me.TxtElec10.Location = New System.Drawing.Point(474, 68)
        Me.TxtElec10.Name = "TxtElec10"
        Me.TxtElec10.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec10.TabIndex = 35
        Me.TxtElec10.Text = "1"
        Me.TxtElec10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(316, 71)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(161, 12)
        Me.Label159.TabIndex = 34
        Me.Label159.Text = "费率谷正向无功电度Eq_imp："
        '
        'TxtElec9
        '
        Me.TxtElec9.Location = New System.Drawing.Point(474, 41)
        Me.TxtElec9.Name = "TxtElec9"
        Me.TxtElec9.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec9.TabIndex = 33
        Me.TxtElec9.Text = "1"
        Me.TxtElec9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(316, 44)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(161, 12)
        Me.Label160.TabIndex = 32
        Me.Label160.Text = "费率谷反向有功电度Ep_exp："
        '
        'TxtElec8
        '
        Me.TxtElec8.Location = New System.Drawing.Point(474, 14)
        Me.TxtElec8.Name = "TxtElec8"
        Me.TxtElec8.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec8.TabIndex = 31
        Me.TxtElec8.Text = "1"
        Me.TxtElec8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(316, 17)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(161, 12)
        Me.Label161.TabIndex = 30
        Me.Label161.Text = "费率谷正向有功电度Ep_imp："
        '
        'TxtElec7
        '
        Me.TxtElec7.Location = New System.Drawing.Point(168, 238)
        Me.TxtElec7.Name = "TxtElec7"
        Me.TxtElec7.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec7.TabIndex = 29
        Me.TxtElec7.Text = "1"
        Me.TxtElec7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(10, 241)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(161, 12)
        Me.Label162.TabIndex = 28
        Me.Label162.Text = "费率峰反向无功电度Eq_exp："
        '
        'TxtElec6
        '
        Me.TxtElec6.Location = New System.Drawing.Point(168, 211)
        Me.TxtElec6.Name = "TxtElec6"
        Me.TxtElec6.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec6.TabIndex = 27
        Me.TxtElec6.Text = "1"
        Me.TxtElec6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(10, 214)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(161, 12)
        Me.Label163.TabIndex = 26
        Me.Label163.Text = "费率峰正向无功电度Eq_imp："
        '
        'TxtElec5
        '
        Me.TxtElec5.Location = New System.Drawing.Point(168, 184)
        Me.TxtElec5.Name = "TxtElec5"
        Me.TxtElec5.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec5.TabIndex = 25
        Me.TxtElec5.Text = "1"
        Me.TxtElec5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(10, 187)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(161, 12)
        Me.Label164.TabIndex = 24
        Me.Label164.Text = "费率峰反向有功电度Ep_exp："
        '
        'TxtElec4
        '
        Me.TxtElec4.Location = New System.Drawing.Point(168, 157)
        Me.TxtElec4.Name = "TxtElec4"
        Me.TxtElec4.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec4.TabIndex = 23
        Me.TxtElec4.Text = "1"
        Me.TxtElec4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(10, 160)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(161, 12)
        Me.Label165.TabIndex = 22
        Me.Label165.Text = "费率峰正向有功电度Ep_imp："
        '
        'TxtElec3
        '
        Me.TxtElec3.Location = New System.Drawing.Point(168, 95)
        Me.TxtElec3.Name = "TxtElec3"
        Me.TxtElec3.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec3.TabIndex = 21
        Me.TxtElec3.Text = "1"
        Me.TxtElec3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(10, 98)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(161, 12)
        Me.Label166.TabIndex = 20
        Me.Label166.Text = "费率波反向无功电度Eq_exp："
        '
        'TxtElec2
        '
        Me.TxtElec2.Location = New System.Drawing.Point(168, 68)
        Me.TxtElec2.Name = "TxtElec2"
        Me.TxtElec2.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec2.TabIndex = 19
        Me.TxtElec2.Text = "1"
        Me.TxtElec2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(10, 71)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(161, 12)
        Me.Label167.TabIndex = 18
        Me.Label167.Text = "费率波正向无功电度Eq_imp："
        '
        'TxtElec1
        '
        Me.TxtElec1.Location = New System.Drawing.Point(168, 41)
        Me.TxtElec1.Name = "TxtElec1"
        Me.TxtElec1.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec1.TabIndex = 17
        Me.TxtElec1.Text = "1"
        Me.TxtElec1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(10, 44)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(161, 12)
        Me.Label168.TabIndex = 16
        Me.Label168.Text = "费率波反向有功电度Ep_exp："
        '
        'TxtElec0
        '
        Me.TxtElec0.Location = New System.Drawing.Point(168, 14)
        Me.TxtElec0.Name = "TxtElec0"
        Me.TxtElec0.Size = New System.Drawing.Size(111, 21)
        Me.TxtElec0.TabIndex = 15
        Me.TxtElec0.Text = "1"
        Me.TxtElec0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(10, 17)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(161, 12)
        Me.Label169.TabIndex = 0
        Me.Label169.Text = "费率波正向有功电度Ep_imp："
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Label179)
        Me.TabPage12.Controls.Add(Me.Label178)
        Me.TabPage12.Controls.Add(Me.Label177)
        Me.TabPage12.Controls.Add(Me.Panel14)
        Me.TabPage12.Controls.Add(Me.Panel7)
        Me.TabPage12.Controls.Add(Me.GroupBox13)
    End Sub

End Class
