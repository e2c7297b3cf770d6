Partial Class FrmZhzj
    Inherits System.Windows.Forms.Form

    '以下为设备搜索面板与参数配置各页（基本参数、网络、冻结时钟、报警）的布局
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Me.LabelBBH.Location = New System.Drawing.Point(83, 65)
        Me.LabelBBH.Name = "LabelBBH"
        Me.LabelBBH.Size = New System.Drawing.Size(29, 12)
        Me.LabelBBH.TabIndex = 29
        Me.LabelBBH.Text = "****"
        '
        'LblBBH
        '
        Me.LblBBH.AutoSize = True
        Me.LblBBH.Location = New System.Drawing.Point(26, 65)
        Me.LblBBH.Name = "LblBBH"
        Me.LblBBH.Size = New System.Drawing.Size(53, 12)
        Me.LblBBH.TabIndex = 301
        Me.LblBBH.Text = "版本号："
        '
        'LblModType2
        '
        Me.LblModType2.AutoSize = True
        Me.LblModType2.Location = New System.Drawing.Point(83, 45)
        Me.LblModType2.Name = "LblModType2"
        Me.LblModType2.Size = New System.Drawing.Size(53, 12)
        Me.LblModType2.TabIndex = 302
        Me.LblModType2.Text = "****"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(26, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 303
        Me.Label8.Text = "型号2："
        '
        'LblModType1
        '
        Me.LblModType1.AutoSize = True
        Me.LblModType1.Location = New System.Drawing.Point(83, 25)
        Me.LblModType1.Name = "LblModType1"
        Me.LblModType1.Size = New System.Drawing.Size(53, 12)
        Me.LblModType1.TabIndex = 304
        Me.LblModType1.Text = "****"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(26, 25)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(53, 12)
        Me.Label35.TabIndex = 305
        Me.Label35.Text = "型号1："
        '
        'PAddr
        '
        Me.PAddr.Controls.Add(Me.TxtAddr)
        Me.PAddr.Controls.Add(Me.LblAddr)
        Me.PAddr.Location = New System.Drawing.Point(26, 20)
        Me.PAddr.Name = "PAddr"
        Me.PAddr.Size = New System.Drawing.Size(200, 28)
        Me.PAddr.TabIndex = 19
        '
        'TxtAddr
        '
        Me.TxtAddr.Location = New System.Drawing.Point(85, 1)
        Me.TxtAddr.Name = "TxtAddr"
        Me.TxtAddr.Size = New System.Drawing.Size(78, 21)
        Me.TxtAddr.TabIndex = 306
        Me.TxtAddr.Text = "1"
        '
        'LblAddr
        '
        Me.LblAddr.AutoSize = True
        Me.LblAddr.Location = New System.Drawing.Point(22, 4)
        Me.LblAddr.Name = "LblAddr"
        Me.LblAddr.Size = New System.Drawing.Size(65, 12)
        Me.LblAddr.TabIndex = 307
        Me.LblAddr.Text = "检测地址："
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(64, 361)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(305, 12)
        Me.Label15.TabIndex = 308
        Me.Label15.Text = "2、单台智能检测时，一个串口总线上只能接一个设备。"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(64, 331)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(293, 12)
        Me.Label14.TabIndex = 309
        Me.Label14.Text = "1、手工输入设备配置时，必须要正确填写设备配置；"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(26, 307)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 310
        Me.Label13.Text = "使用说明："
        '
        'Lblinf
        '
        Me.Lblinf.AutoSize = True
        Me.Lblinf.ForeColor = System.Drawing.Color.Red
        Me.Lblinf.Location = New System.Drawing.Point(398, 68)
        Me.Lblinf.Name = "Lblinf"
        Me.Lblinf.Size = New System.Drawing.Size(95, 12)
        Me.Lblinf.TabIndex = 311
        Me.Lblinf.Text = "智能搜索信息..."
        '
        'BtnStopZNJC
        '
        Me.BtnStopZNJC.Location = New System.Drawing.Point(539, 32)
        Me.BtnStopZNJC.Name = "BtnStopZNJC"
        Me.BtnStopZNJC.Size = New System.Drawing.Size(80, 23)
        Me.BtnStopZNJC.TabIndex = 312
        Me.BtnStopZNJC.Text = "停止搜索"
        Me.BtnStopZNJC.UseVisualStyleBackColor = True
        '
        'BtnZNJC
        '
        Me.BtnZNJC.Location = New System.Drawing.Point(398, 32)
        Me.BtnZNJC.Name = "BtnZNJC"
        Me.BtnZNJC.Size = New System.Drawing.Size(125, 23)
        Me.BtnZNJC.TabIndex = 313
        Me.BtnZNJC.Text = "单台设备智能搜索"
        Me.BtnZNJC.UseVisualStyleBackColor = True
        '
        'GMax
        '
        Me.GMax.Controls.Add(Me.LVAddr)
        Me.GMax.Controls.Add(Me.Label18)
        Me.GMax.Controls.Add(Me.LblSearchAddr)
        Me.GMax.Controls.Add(Me.BtnStopSearch)
        Me.GMax.Controls.Add(Me.BtnStartSearch)
        Me.GMax.Controls.Add(Me.Label17)
        Me.GMax.Controls.Add(Me.TxtStopAddr)
        Me.GMax.Controls.Add(Me.TxtStartAddr)
        Me.GMax.Controls.Add(Me.Label16)
        Me.GMax.Location = New System.Drawing.Point(4, 52)
        Me.GMax.Name = "GMax"
        Me.GMax.Size = New System.Drawing.Size(754, 401)
        Me.GMax.TabIndex = 7
        Me.GMax.TabStop = False
        Me.GMax.Text = "多台设备搜索"
        Me.GMax.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 37)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 12)
        Me.Label18.TabIndex = 314
        Me.Label18.Text = "搜索设备列表："
        '
        'LblSearchAddr
        '
        Me.LblSearchAddr.AutoSize = True
        Me.LblSearchAddr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblSearchAddr.Location = New System.Drawing.Point(560, 25)
        Me.LblSearchAddr.Name = "LblSearchAddr"
        Me.LblSearchAddr.Size = New System.Drawing.Size(65, 12)
        Me.LblSearchAddr.TabIndex = 315
        Me.LblSearchAddr.Text = "搜索地址号"
        '
        'BtnStopSearch
        '
        Me.BtnStopSearch.Location = New System.Drawing.Point(479, 19)
        Me.BtnStopSearch.Name = "BtnStopSearch"
        Me.BtnStopSearch.Size = New System.Drawing.Size(75, 23)
        Me.BtnStopSearch.TabIndex = 316
        Me.BtnStopSearch.Text = "停止搜索"
        Me.BtnStopSearch.UseVisualStyleBackColor = True
        '
        'BtnStartSearch
        '
        Me.BtnStartSearch.Location = New System.Drawing.Point(398, 19)
        Me.BtnStartSearch.Name = "BtnStartSearch"
        Me.BtnStartSearch.Size = New System.Drawing.Size(75, 23)
        Me.BtnStartSearch.TabIndex = 317
        Me.BtnStartSearch.Text = "开始搜索"
        Me.BtnStartSearch.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(300, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 12)
        Me.Label17.TabIndex = 318
        Me.Label17.Text = "——"
        '
        'TxtStopAddr
        '
        Me.TxtStopAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtStopAddr.Location = New System.Drawing.Point(330, 21)
        Me.TxtStopAddr.Name = "TxtStopAddr"
        Me.TxtStopAddr.Size = New System.Drawing.Size(40, 21)
        Me.TxtStopAddr.TabIndex = 319
        Me.TxtStopAddr.Text = "247"
        '
        'TxtStartAddr
        '
        Me.TxtStartAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtStartAddr.Location = New System.Drawing.Point(257, 21)
        Me.TxtStartAddr.Name = "TxtStartAddr"
        Me.TxtStartAddr.Size = New System.Drawing.Size(40, 21)
        Me.TxtStartAddr.TabIndex = 320
        Me.TxtStartAddr.Text = "1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(173, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 12)
        Me.Label16.TabIndex = 321
        Me.Label16.Text = "搜索地址范围："
        '
        'LVAddr
        '
        Me.LVAddr.BackColor = System.Drawing.Color.White
        Me.LVAddr.FullRowSelect = True
        Me.LVAddr.UseCompatibleStateImageBehavior = False
        Me.LVAddr.View = System.Windows.Forms.View.Details
        Me.LVAddr.Location = New System.Drawing.Point(6, 63)
        Me.LVAddr.Name = "LVAddr"
        Me.LVAddr.Size = New System.Drawing.Size(727, 321)
        Me.LVAddr.TabIndex = 322
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TabControl3)
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(882, 508)
        Me.TabPage3.TabIndex = 323
        Me.TabPage3.Text = "参数配置"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage10)
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        '
        'TabControl3
        '
        Me.TabControl3.Location = New System.Drawing.Point(6, 6)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.Size = New System.Drawing.Size(859, 495)
        Me.TabControl3.TabIndex = 324
        Me.TabPage5.Controls.Add(Me.Gpara)
        Me.TabPage5.Controls.Add(Me.Button1)
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(851, 470)
        Me.TabPage5.TabIndex = 325
        Me.TabPage5.Text = "基本参数设置"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Visible = False
        Me.Button1.Location = New System.Drawing.Point(360, 324)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 326
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.TabPage8.Controls.Add(Me.GroupBox7)
        Me.TabPage8.Controls.Add(Me.GroupBox2)
        Me.TabPage8.Controls.Add(Me.GroupBox5)
        Me.TabPage8.Controls.Add(Me.GroupBox1)
        Me.TabPage8.Controls.Add(Me.GroupBox6)
        Me.TabPage8.Controls.Add(Me.ChkReset)
        Me.TabPage8.Controls.Add(Me.lblReset)
        Me.TabPage8.Controls.Add(Me.BtnReadNet)
        Me.TabPage8.Controls.Add(Me.BtnSetNet)
        '
        'TabPage8
        '
        Me.TabPage8.Location = New System.Drawing.Point(4, 21)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(851, 470)
        Me.TabPage8.TabIndex = 327
        Me.TabPage8.Text = "网络参数设置"
        Me.TabPage8.UseVisualStyleBackColor = True
        Me.GroupBox7.Controls.Add(Me.lblipAddr)
        Me.GroupBox7.Controls.Add(Me.txtipAddr)
        Me.GroupBox7.Controls.Add(Me.lblNetMask)
        Me.GroupBox7.Controls.Add(Me.txtNetMask)
        Me.GroupBox7.Controls.Add(Me.lblDefGate)
        Me.GroupBox7.Controls.Add(Me.txtDefGate)
        Me.GroupBox7.Controls.Add(Me.lblMacAddr)
        Me.GroupBox7.Controls.Add(Me.txtMacAddr)
        '
        'GroupBox7
        '
        Me.GroupBox7.Location = New System.Drawing.Point(10, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(400, 150)
        Me.GroupBox7.TabIndex = 328
        Me.GroupBox7.Text = "本地网络参数"
        Me.GroupBox7.TabStop = False
        '
        'lblipAddr
        '
        Me.lblipAddr.AutoSize = True
        Me.lblipAddr.Location = New System.Drawing.Point(20, 28)
        Me.lblipAddr.Name = "lblipAddr"
        Me.lblipAddr.Size = New System.Drawing.Size(65, 12)
        Me.lblipAddr.TabIndex = 329
        Me.lblipAddr.Text = "IP地址："
        '
        'txtipAddr
        '
        Me.txtipAddr.Location = New System.Drawing.Point(110, 24)
        Me.txtipAddr.Name = "txtipAddr"
        Me.txtipAddr.Size = New System.Drawing.Size(150, 21)
        Me.txtipAddr.TabIndex = 330
        '
        'lblNetMask
        '
        Me.lblNetMask.AutoSize = True
        Me.lblNetMask.Location = New System.Drawing.Point(20, 58)
        Me.lblNetMask.Name = "lblNetMask"
        Me.lblNetMask.Size = New System.Drawing.Size(65, 12)
        Me.lblNetMask.TabIndex = 331
        Me.lblNetMask.Text = "子网掩码："
        '
        'txtNetMask
        '
        Me.txtNetMask.Location = New System.Drawing.Point(110, 54)
        Me.txtNetMask.Name = "txtNetMask"
        Me.txtNetMask.Size = New System.Drawing.Size(150, 21)
        Me.txtNetMask.TabIndex = 332
        '
        'lblDefGate
        '
        Me.lblDefGate.AutoSize = True
        Me.lblDefGate.Location = New System.Drawing.Point(20, 88)
        Me.lblDefGate.Name = "lblDefGate"
        Me.lblDefGate.Size = New System.Drawing.Size(65, 12)
        Me.lblDefGate.TabIndex = 333
        Me.lblDefGate.Text = "默认网关："
        '
        'txtDefGate
        '
        Me.txtDefGate.Location = New System.Drawing.Point(110, 84)
        Me.txtDefGate.Name = "txtDefGate"
        Me.txtDefGate.Size = New System.Drawing.Size(150, 21)
        Me.txtDefGate.TabIndex = 334
        '
        'lblMacAddr
        '
        Me.lblMacAddr.AutoSize = True
        Me.lblMacAddr.Location = New System.Drawing.Point(20, 118)
        Me.lblMacAddr.Name = "lblMacAddr"
        Me.lblMacAddr.Size = New System.Drawing.Size(77, 12)
        Me.lblMacAddr.TabIndex = 335
        Me.lblMacAddr.Text = "MAC地址："
        '
        'txtMacAddr
        '
        Me.txtMacAddr.Location = New System.Drawing.Point(110, 114)
        Me.txtMacAddr.Name = "txtMacAddr"
        Me.txtMacAddr.Size = New System.Drawing.Size(150, 21)
        Me.txtMacAddr.TabIndex = 336
        Me.GroupBox2.Controls.Add(Me.chkGprsE)
        Me.GroupBox2.Controls.Add(Me.BtnRGprsE)
        Me.GroupBox2.Controls.Add(Me.BtnSGprsE)
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(420, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(260, 150)
        Me.GroupBox2.TabIndex = 337
        Me.GroupBox2.Text = "GPRS使能"
        Me.GroupBox2.TabStop = False
        '
        'chkGprsE
        '
        Me.chkGprsE.AutoSize = True
        Me.chkGprsE.Location = New System.Drawing.Point(20, 30)
        Me.chkGprsE.Name = "chkGprsE"
        Me.chkGprsE.Size = New System.Drawing.Size(92, 16)
        Me.chkGprsE.TabIndex = 338
        Me.chkGprsE.Text = "启用GPRS"
        Me.chkGprsE.UseVisualStyleBackColor = True
        '
        'BtnRGprsE
        '
        Me.BtnRGprsE.Location = New System.Drawing.Point(20, 70)
        Me.BtnRGprsE.Name = "BtnRGprsE"
        Me.BtnRGprsE.Size = New System.Drawing.Size(60, 23)
        Me.BtnRGprsE.TabIndex = 339
        Me.BtnRGprsE.Text = "读取"
        Me.BtnRGprsE.UseVisualStyleBackColor = True
        '
        'BtnSGprsE
        '
        Me.BtnSGprsE.Location = New System.Drawing.Point(100, 70)
        Me.BtnSGprsE.Name = "BtnSGprsE"
        Me.BtnSGprsE.Size = New System.Drawing.Size(60, 23)
        Me.BtnSGprsE.TabIndex = 340
        Me.BtnSGprsE.Text = "设置"
        Me.BtnSGprsE.UseVisualStyleBackColor = True
        Me.GroupBox5.Controls.Add(Me.lblModel0)
        Me.GroupBox5.Controls.Add(Me.cmbModel0)
        Me.GroupBox5.Controls.Add(Me.lblPort0)
        Me.GroupBox5.Controls.Add(Me.txtPort0)
        Me.GroupBox5.Controls.Add(Me.lblPurpIp0)
        Me.GroupBox5.Controls.Add(Me.txtPurpIp0)
        Me.GroupBox5.Controls.Add(Me.lblPurpPort0)
        Me.GroupBox5.Controls.Add(Me.txtPurpPort0)
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(10, 165)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(270, 150)
        Me.GroupBox5.TabIndex = 341
        Me.GroupBox5.Text = "通道1(Socket0)"
        Me.GroupBox5.TabStop = False
        '
        'lblModel0
        '
        Me.lblModel0.AutoSize = True
        Me.lblModel0.Location = New System.Drawing.Point(12, 28)
        Me.lblModel0.Name = "lblModel0"
        Me.lblModel0.Size = New System.Drawing.Size(65, 12)
        Me.lblModel0.TabIndex = 342
        Me.lblModel0.Text = "通道模式："
        '
        'cmbModel0
        '
        Me.cmbModel0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModel0.FormattingEnabled = True
        Me.cmbModel0.Location = New System.Drawing.Point(100, 24)
        Me.cmbModel0.Name = "cmbModel0"
        Me.cmbModel0.Size = New System.Drawing.Size(150, 20)
        Me.cmbModel0.TabIndex = 343
        '
        'lblPort0
        '
        Me.lblPort0.AutoSize = True
        Me.lblPort0.Location = New System.Drawing.Point(12, 58)
        Me.lblPort0.Name = "lblPort0"
        Me.lblPort0.Size = New System.Drawing.Size(65, 12)
        Me.lblPort0.TabIndex = 344
        Me.lblPort0.Text = "本地端口："
        '
        'txtPort0
        '
        Me.txtPort0.Location = New System.Drawing.Point(100, 54)
        Me.txtPort0.Name = "txtPort0"
        Me.txtPort0.Size = New System.Drawing.Size(150, 21)
        Me.txtPort0.TabIndex = 345
        '
        'lblPurpIp0
        '
        Me.lblPurpIp0.AutoSize = True
        Me.lblPurpIp0.Location = New System.Drawing.Point(12, 88)
        Me.lblPurpIp0.Name = "lblPurpIp0"
        Me.lblPurpIp0.Size = New System.Drawing.Size(65, 12)
        Me.lblPurpIp0.TabIndex = 346
        Me.lblPurpIp0.Text = "对端IP："
        '
        'txtPurpIp0
        '
        Me.txtPurpIp0.Location = New System.Drawing.Point(100, 84)
        Me.txtPurpIp0.Name = "txtPurpIp0"
        Me.txtPurpIp0.Size = New System.Drawing.Size(150, 21)
        Me.txtPurpIp0.TabIndex = 347
        '
        'lblPurpPort0
        '
        Me.lblPurpPort0.AutoSize = True
        Me.lblPurpPort0.Location = New System.Drawing.Point(12, 118)
        Me.lblPurpPort0.Name = "lblPurpPort0"
        Me.lblPurpPort0.Size = New System.Drawing.Size(65, 12)
        Me.lblPurpPort0.TabIndex = 348
        Me.lblPurpPort0.Text = "对端端口："
        '
        'txtPurpPort0
        '
        Me.txtPurpPort0.Location = New System.Drawing.Point(100, 114)
        Me.txtPurpPort0.Name = "txtPurpPort0"
        Me.txtPurpPort0.Size = New System.Drawing.Size(150, 21)
        Me.txtPurpPort0.TabIndex = 349
        Me.GroupBox1.Controls.Add(Me.lblModel1)
        Me.GroupBox1.Controls.Add(Me.cmbModel1)
        Me.GroupBox1.Controls.Add(Me.lblPort1)
        Me.GroupBox1.Controls.Add(Me.txtPort1)
        Me.GroupBox1.Controls.Add(Me.lblPurpIp1)
        Me.GroupBox1.Controls.Add(Me.txtPurpIp1)
        Me.GroupBox1.Controls.Add(Me.lblPurpPort1)
        Me.GroupBox1.Controls.Add(Me.txtPurpPort1)
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(290, 165)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(270, 150)
        Me.GroupBox1.TabIndex = 350
        Me.GroupBox1.Text = "通道2(Socket1)"
        Me.GroupBox1.TabStop = False
        '
        'lblModel1
        '
        Me.lblModel1.AutoSize = True
        Me.lblModel1.Location = New System.Drawing.Point(12, 28)
        Me.lblModel1.Name = "lblModel1"
        Me.lblModel1.Size = New System.Drawing.Size(65, 12)
        Me.lblModel1.TabIndex = 351
        Me.lblModel1.Text = "通道模式："
        '
        'cmbModel1
        '
        Me.cmbModel1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModel1.FormattingEnabled = True
        Me.cmbModel1.Location = New System.Drawing.Point(100, 24)
        Me.cmbModel1.Name = "cmbModel1"
        Me.cmbModel1.Size = New System.Drawing.Size(150, 20)
        Me.cmbModel1.TabIndex = 352
        '
        'lblPort1
        '
        Me.lblPort1.AutoSize = True
        Me.lblPort1.Location = New System.Drawing.Point(12, 58)
        Me.lblPort1.Name = "lblPort1"
        Me.lblPort1.Size = New System.Drawing.Size(65, 12)
        Me.lblPort1.TabIndex = 353
        Me.lblPort1.Text = "本地端口："
        '
        'txtPort1
        '
        Me.txtPort1.Location = New System.Drawing.Point(100, 54)
        Me.txtPort1.Name = "txtPort1"
        Me.txtPort1.Size = New System.Drawing.Size(150, 21)
        Me.txtPort1.TabIndex = 354
        '
        'lblPurpIp1
        '
        Me.lblPurpIp1.AutoSize = True
        Me.lblPurpIp1.Location = New System.Drawing.Point(12, 88)
        Me.lblPurpIp1.Name = "lblPurpIp1"
        Me.lblPurpIp1.Size = New System.Drawing.Size(65, 12)
        Me.lblPurpIp1.TabIndex = 355
        Me.lblPurpIp1.Text = "对端IP："
        '
        'txtPurpIp1
        '
        Me.txtPurpIp1.Location = New System.Drawing.Point(100, 84)
        Me.txtPurpIp1.Name = "txtPurpIp1"
        Me.txtPurpIp1.Size = New System.Drawing.Size(150, 21)
        Me.txtPurpIp1.TabIndex = 356
        '
        'lblPurpPort1
        '
        Me.lblPurpPort1.AutoSize = True
        Me.lblPurpPort1.Location = New System.Drawing.Point(12, 118)
        Me.lblPurpPort1.Name = "lblPurpPort1"
        Me.lblPurpPort1.Size = New System.Drawing.Size(65, 12)
        Me.lblPurpPort1.TabIndex = 357
        Me.lblPurpPort1.Text = "对端端口："
        '
        'txtPurpPort1
        '
        Me.txtPurpPort1.Location = New System.Drawing.Point(100, 114)
        Me.txtPurpPort1.Name = "txtPurpPort1"
        Me.txtPurpPort1.Size = New System.Drawing.Size(150, 21)
        Me.txtPurpPort1.TabIndex = 358
        Me.GroupBox6.Controls.Add(Me.lblModel2)
        Me.GroupBox6.Controls.Add(Me.cmbModel2)
        Me.GroupBox6.Controls.Add(Me.lblPort2)
        Me.GroupBox6.Controls.Add(Me.txtPort2)
        Me.GroupBox6.Controls.Add(Me.lblPurpIp2)
        Me.GroupBox6.Controls.Add(Me.txtPurpIp2)
        Me.GroupBox6.Controls.Add(Me.lblPurpPort2)
        Me.GroupBox6.Controls.Add(Me.txtPurpPort2)
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(570, 165)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(270, 150)
        Me.GroupBox6.TabIndex = 359
        Me.GroupBox6.Text = "通道3(Socket2)"
        Me.GroupBox6.TabStop = False
        '
        'lblModel2
        '
        Me.lblModel2.AutoSize = True
        Me.lblModel2.Location = New System.Drawing.Point(12, 28)
        Me.lblModel2.Name = "lblModel2"
        Me.lblModel2.Size = New System.Drawing.Size(65, 12)
        Me.lblModel2.TabIndex = 360
        Me.lblModel2.Text = "通道模式："
        '
        'cmbModel2
        '
        Me.cmbModel2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModel2.FormattingEnabled = True
        Me.cmbModel2.Location = New System.Drawing.Point(100, 24)
        Me.cmbModel2.Name = "cmbModel2"
        Me.cmbModel2.Size = New System.Drawing.Size(150, 20)
        Me.cmbModel2.TabIndex = 361
        '
        'lblPort2
        '
        Me.lblPort2.AutoSize = True
        Me.lblPort2.Location = New System.Drawing.Point(12, 58)
        Me.lblPort2.Name = "lblPort2"
        Me.lblPort2.Size = New System.Drawing.Size(65, 12)
        Me.lblPort2.TabIndex = 362
        Me.lblPort2.Text = "本地端口："
        '
        'txtPort2
        '
        Me.txtPort2.Location = New System.Drawing.Point(100, 54)
        Me.txtPort2.Name = "txtPort2"
        Me.txtPort2.Size = New System.Drawing.Size(150, 21)
        Me.txtPort2.TabIndex = 363
        '
        'lblPurpIp2
        '
        Me.lblPurpIp2.AutoSize = True
        Me.lblPurpIp2.Location = New System.Drawing.Point(12, 88)
        Me.lblPurpIp2.Name = "lblPurpIp2"
        Me.lblPurpIp2.Size = New System.Drawing.Size(65, 12)
        Me.lblPurpIp2.TabIndex = 364
        Me.lblPurpIp2.Text = "对端IP："
        '
        'txtPurpIp2
        '
        Me.txtPurpIp2.Location = New System.Drawing.Point(100, 84)
        Me.txtPurpIp2.Name = "txtPurpIp2"
        Me.txtPurpIp2.Size = New System.Drawing.Size(150, 21)
        Me.txtPurpIp2.TabIndex = 365
        '
        'lblPurpPort2
        '
        Me.lblPurpPort2.AutoSize = True
        Me.lblPurpPort2.Location = New System.Drawing.Point(12, 118)
        Me.lblPurpPort2.Name = "lblPurpPort2"
        Me.lblPurpPort2.Size = New System.Drawing.Size(65, 12)
        Me.lblPurpPort2.TabIndex = 366
        Me.lblPurpPort2.Text = "对端端口："
        '
        'txtPurpPort2
        '
        Me.txtPurpPort2.Location = New System.Drawing.Point(100, 114)
        Me.txtPurpPort2.Name = "txtPurpPort2"
        Me.txtPurpPort2.Size = New System.Drawing.Size(150, 21)
        Me.txtPurpPort2.TabIndex = 367
        '
        'ChkReset
        '
        Me.ChkReset.AutoSize = True
        Me.ChkReset.Location = New System.Drawing.Point(20, 334)
        Me.ChkReset.Name = "ChkReset"
        Me.ChkReset.Size = New System.Drawing.Size(44, 16)
        Me.ChkReset.TabIndex = 368
        Me.ChkReset.Text = "复位"
        Me.ChkReset.UseVisualStyleBackColor = True
        '
        'lblReset
        '
        Me.lblReset.AutoSize = True
        Me.lblReset.Location = New System.Drawing.Point(90, 336)
        Me.lblReset.Name = "lblReset"
        Me.lblReset.Size = New System.Drawing.Size(113, 12)
        Me.lblReset.TabIndex = 369
        Me.lblReset.Text = "(设置后模块复位)"
        '
        'BtnReadNet
        '
        Me.BtnReadNet.Location = New System.Drawing.Point(300, 330)
        Me.BtnReadNet.Name = "BtnReadNet"
        Me.BtnReadNet.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadNet.TabIndex = 370
        Me.BtnReadNet.Text = "读取"
        Me.BtnReadNet.UseVisualStyleBackColor = True
        '
        'BtnSetNet
        '
        Me.BtnSetNet.Location = New System.Drawing.Point(390, 330)
        Me.BtnSetNet.Name = "BtnSetNet"
        Me.BtnSetNet.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetNet.TabIndex = 371
        Me.BtnSetNet.Text = "设置"
        Me.BtnSetNet.UseVisualStyleBackColor = True
        Me.TabPage10.Controls.Add(Me.PassWordError)
        Me.TabPage10.Controls.Add(Me.BtnClear)
        Me.TabPage10.Controls.Add(Me.GroupBox18)
        Me.TabPage10.Controls.Add(Me.Gtime208)
        '
        'TabPage10
        '
        Me.TabPage10.Location = New System.Drawing.Point(4, 21)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(851, 470)
        Me.TabPage10.TabIndex = 372
        Me.TabPage10.Text = "冻结、时钟及清零"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'BtnClear
        '
        Me.BtnClear.Location = New System.Drawing.Point(20, 20)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(90, 23)
        Me.BtnClear.TabIndex = 373
        Me.BtnClear.Text = "电能清零"
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'PassWordError
        '
        Me.PassWordError.AutoSize = True
        Me.PassWordError.ForeColor = System.Drawing.Color.Red
        Me.PassWordError.Location = New System.Drawing.Point(120, 26)
        Me.PassWordError.Name = "PassWordError"
        Me.PassWordError.Size = New System.Drawing.Size(10, 12)
        Me.PassWordError.TabIndex = 374
        Me.PassWordError.Text = ""
        Me.GroupBox18.Controls.Add(Me.Label63)
        Me.GroupBox18.Controls.Add(Me.txtFHour)
        Me.GroupBox18.Controls.Add(Me.Label157)
        Me.GroupBox18.Controls.Add(Me.txtFMinute)
        Me.GroupBox18.Controls.Add(Me.Label62)
        Me.GroupBox18.Controls.Add(Me.Label176)
        Me.GroupBox18.Controls.Add(Me.txtSDay)
        Me.GroupBox18.Controls.Add(Me.Label175)
        Me.GroupBox18.Controls.Add(Me.txtSHour)
        Me.GroupBox18.Controls.Add(Me.Label174)
        Me.GroupBox18.Controls.Add(Me.Label178)
        Me.GroupBox18.Controls.Add(Me.txtLMinute)
        Me.GroupBox18.Controls.Add(Me.Label177)
        Me.GroupBox18.Controls.Add(Me.BntReadSave)
        Me.GroupBox18.Controls.Add(Me.BntSetSave)
        '
        'GroupBox18
        '
        Me.GroupBox18.Location = New System.Drawing.Point(20, 60)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(320, 170)
        Me.GroupBox18.TabIndex = 375
        Me.GroupBox18.Text = "冻结信息设定"
        Me.GroupBox18.TabStop = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(15, 28)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(77, 12)
        Me.Label63.TabIndex = 376
        Me.Label63.Text = "日冻结时间："
        '
        'txtFHour
        '
        Me.txtFHour.Location = New System.Drawing.Point(110, 24)
        Me.txtFHour.Name = "txtFHour"
        Me.txtFHour.Size = New System.Drawing.Size(40, 21)
        Me.txtFHour.TabIndex = 377
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(155, 28)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(17, 12)
        Me.Label157.TabIndex = 378
        Me.Label157.Text = "时"
        '
        'txtFMinute
        '
        Me.txtFMinute.Location = New System.Drawing.Point(175, 24)
        Me.txtFMinute.Name = "txtFMinute"
        Me.txtFMinute.Size = New System.Drawing.Size(40, 21)
        Me.txtFMinute.TabIndex = 379
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(220, 28)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(17, 12)
        Me.Label62.TabIndex = 380
        Me.Label62.Text = "分"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Location = New System.Drawing.Point(15, 62)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(53, 12)
        Me.Label176.TabIndex = 381
        Me.Label176.Text = "结算日："
        '
        'txtSDay
        '
        Me.txtSDay.Location = New System.Drawing.Point(110, 58)
        Me.txtSDay.Name = "txtSDay"
        Me.txtSDay.Size = New System.Drawing.Size(40, 21)
        Me.txtSDay.TabIndex = 382
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Location = New System.Drawing.Point(155, 62)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(17, 12)
        Me.Label175.TabIndex = 383
        Me.Label175.Text = "日"
        '
        'txtSHour
        '
        Me.txtSHour.Location = New System.Drawing.Point(175, 58)
        Me.txtSHour.Name = "txtSHour"
        Me.txtSHour.Size = New System.Drawing.Size(40, 21)
        Me.txtSHour.TabIndex = 384
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Location = New System.Drawing.Point(220, 62)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(17, 12)
        Me.Label174.TabIndex = 385
        Me.Label174.Text = "时"
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Location = New System.Drawing.Point(15, 96)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(89, 12)
        Me.Label178.TabIndex = 386
        Me.Label178.Text = "负荷记录间隔："
        '
        'txtLMinute
        '
        Me.txtLMinute.Location = New System.Drawing.Point(110, 92)
        Me.txtLMinute.Name = "txtLMinute"
        Me.txtLMinute.Size = New System.Drawing.Size(40, 21)
        Me.txtLMinute.TabIndex = 387
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Location = New System.Drawing.Point(155, 96)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(29, 12)
        Me.Label177.TabIndex = 388
        Me.Label177.Text = "分钟"
        '
        'BntReadSave
        '
        Me.BntReadSave.Location = New System.Drawing.Point(60, 130)
        Me.BntReadSave.Name = "BntReadSave"
        Me.BntReadSave.Size = New System.Drawing.Size(60, 23)
        Me.BntReadSave.TabIndex = 389
        Me.BntReadSave.Text = "读取"
        Me.BntReadSave.UseVisualStyleBackColor = True
        '
        'BntSetSave
        '
        Me.BntSetSave.Location = New System.Drawing.Point(150, 130)
        Me.BntSetSave.Name = "BntSetSave"
        Me.BntSetSave.Size = New System.Drawing.Size(60, 23)
        Me.BntSetSave.TabIndex = 390
        Me.BntSetSave.Text = "设置"
        Me.BntSetSave.UseVisualStyleBackColor = True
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
        Me.Gtime208.Controls.Add(Me.txtWeek)
        Me.Gtime208.Controls.Add(Me.lblWeek)
        '
        'Gtime208
        '
        Me.Gtime208.Location = New System.Drawing.Point(360, 60)
        Me.Gtime208.Name = "Gtime208"
        Me.Gtime208.Size = New System.Drawing.Size(436, 83)
        Me.Gtime208.TabIndex = 391
        Me.Gtime208.Text = "时钟设置"
        Me.Gtime208.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(2, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(10, 12)
        Me.Label5.TabIndex = 392
        Me.Label5.Text = ""
        '
        'BtnSetTime208
        '
        Me.BtnSetTime208.Location = New System.Drawing.Point(263, 48)
        Me.BtnSetTime208.Name = "BtnSetTime208"
        Me.BtnSetTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetTime208.TabIndex = 393
        Me.BtnSetTime208.Text = "设置"
        Me.BtnSetTime208.UseVisualStyleBackColor = True
        '
        'BtnReadTime208
        '
        Me.BtnReadTime208.Location = New System.Drawing.Point(197, 48)
        Me.BtnReadTime208.Name = "BtnReadTime208"
        Me.BtnReadTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadTime208.TabIndex = 394
        Me.BtnReadTime208.Text = "读取"
        Me.BtnReadTime208.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Location = New System.Drawing.Point(112, 51)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(83, 16)
        Me.RadioButton4.TabIndex = 395
        Me.RadioButton4.Text = "自定义时间"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(18, 51)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton3.TabIndex = 396
        Me.RadioButton3.Text = "系统时间"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(12, 16)
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(44, 21)
        Me.TxtYear.TabIndex = 397
        '
        'TxtMonth
        '
        Me.TxtMonth.Location = New System.Drawing.Point(82, 16)
        Me.TxtMonth.Name = "TxtMonth"
        Me.TxtMonth.Size = New System.Drawing.Size(28, 21)
        Me.TxtMonth.TabIndex = 398
        '
        'TxtDay
        '
        Me.TxtDay.Location = New System.Drawing.Point(134, 16)
        Me.TxtDay.Name = "TxtDay"
        Me.TxtDay.Size = New System.Drawing.Size(28, 21)
        Me.TxtDay.TabIndex = 399
        '
        'TxtHour
        '
        Me.TxtHour.Location = New System.Drawing.Point(189, 16)
        Me.TxtHour.Name = "TxtHour"
        Me.TxtHour.Size = New System.Drawing.Size(28, 21)
        Me.TxtHour.TabIndex = 400
        '
        'TxtMinute
        '
        Me.TxtMinute.Location = New System.Drawing.Point(242, 16)
        Me.TxtMinute.Name = "TxtMinute"
        Me.TxtMinute.Size = New System.Drawing.Size(28, 21)
        Me.TxtMinute.TabIndex = 401
        '
        'TxtSecond
        '
        Me.TxtSecond.Location = New System.Drawing.Point(293, 16)
        Me.TxtSecond.Name = "TxtSecond"
        Me.TxtSecond.Size = New System.Drawing.Size(28, 21)
        Me.TxtSecond.TabIndex = 402
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(57, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(17, 12)
        Me.Label42.TabIndex = 403
        Me.Label42.Text = "年"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(111, 20)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(17, 12)
        Me.Label41.TabIndex = 404
        Me.Label41.Text = "月"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(164, 20)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(17, 12)
        Me.Label40.TabIndex = 405
        Me.Label40.Text = "日"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(217, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(17, 12)
        Me.Label33.TabIndex = 406
        Me.Label33.Text = "时"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(271, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(17, 12)
        Me.Label32.TabIndex = 407
        Me.Label32.Text = "分"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(323, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(17, 12)
        Me.Label31.TabIndex = 408
        Me.Label31.Text = "秒"
        '
        'lblWeek
        '
        Me.lblWeek.AutoSize = True
        Me.lblWeek.Location = New System.Drawing.Point(345, 20)
        Me.lblWeek.Name = "lblWeek"
        Me.lblWeek.Size = New System.Drawing.Size(29, 12)
        Me.lblWeek.TabIndex = 409
        Me.lblWeek.Text = "星期"
        '
        'txtWeek
        '
        Me.txtWeek.Location = New System.Drawing.Point(380, 16)
        Me.txtWeek.Name = "txtWeek"
        Me.txtWeek.Size = New System.Drawing.Size(28, 21)
        Me.txtWeek.TabIndex = 410
        Me.TabPage9.Controls.Add(Me.GroupA)
        Me.TabPage9.Controls.Add(Me.GroupBox9)
        Me.TabPage9.Controls.Add(Me.BtnReadAlarm)
        Me.TabPage9.Controls.Add(Me.BtnSetAlarm)
        Me.TabPage9.Controls.Add(Me.GroupIexceed)
        '
        'TabPage9
        '
        Me.TabPage9.Location = New System.Drawing.Point(4, 21)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(851, 470)
        Me.TabPage9.TabIndex = 411
        Me.TabPage9.Text = "报警参数设置"
        Me.TabPage9.UseVisualStyleBackColor = True
        Me.GroupA.Controls.Add(Me.chkBuzz)
        Me.GroupA.Controls.Add(Me.chkAlarm1)
        Me.GroupA.Controls.Add(Me.chkAlarm2)
        Me.GroupA.Controls.Add(Me.chkAlarm3)
        Me.GroupA.Controls.Add(Me.chkAlarm4)
        '
        'GroupA
        '
        Me.GroupA.Location = New System.Drawing.Point(3, 0)
        Me.GroupA.Name = "GroupA"
        Me.GroupA.Size = New System.Drawing.Size(420, 46)
        Me.GroupA.TabIndex = 412
        Me.GroupA.Text = "报警存储"
        Me.GroupA.TabStop = False
        '
        'chkAlarm1
        '
        Me.chkAlarm1.AutoSize = True
        Me.chkAlarm1.Location = New System.Drawing.Point(8, 20)
        Me.chkAlarm1.Name = "chkAlarm1"
        Me.chkAlarm1.Size = New System.Drawing.Size(80, 16)
        Me.chkAlarm1.TabIndex = 413
        Me.chkAlarm1.Text = "报警类型1"
        Me.chkAlarm1.UseVisualStyleBackColor = True
        '
        'chkAlarm2
        '
        Me.chkAlarm2.AutoSize = True
        Me.chkAlarm2.Location = New System.Drawing.Point(93, 20)
        Me.chkAlarm2.Name = "chkAlarm2"
        Me.chkAlarm2.Size = New System.Drawing.Size(80, 16)
        Me.chkAlarm2.TabIndex = 414
        Me.chkAlarm2.Text = "报警类型2"
        Me.chkAlarm2.UseVisualStyleBackColor = True
        '
        'chkAlarm3
        '
        Me.chkAlarm3.AutoSize = True
        Me.chkAlarm3.Location = New System.Drawing.Point(178, 20)
        Me.chkAlarm3.Name = "chkAlarm3"
        Me.chkAlarm3.Size = New System.Drawing.Size(80, 16)
        Me.chkAlarm3.TabIndex = 415
        Me.chkAlarm3.Text = "报警类型3"
        Me.chkAlarm3.UseVisualStyleBackColor = True
        '
        'chkAlarm4
        '
        Me.chkAlarm4.AutoSize = True
        Me.chkAlarm4.Location = New System.Drawing.Point(263, 20)
        Me.chkAlarm4.Name = "chkAlarm4"
        Me.chkAlarm4.Size = New System.Drawing.Size(80, 16)
        Me.chkAlarm4.TabIndex = 416
        Me.chkAlarm4.Text = "报警类型4"
        Me.chkAlarm4.UseVisualStyleBackColor = True
        '
        'chkBuzz
        '
        Me.chkBuzz.AutoSize = True
        Me.chkBuzz.Location = New System.Drawing.Point(350, 20)
        Me.chkBuzz.Name = "chkBuzz"
        Me.chkBuzz.Size = New System.Drawing.Size(44, 16)
        Me.chkBuzz.TabIndex = 417
        Me.chkBuzz.Text = "蜂鸣"
        Me.chkBuzz.UseVisualStyleBackColor = True
        Me.GroupBox9.Controls.Add(Me.Label1)
        Me.GroupBox9.Controls.Add(Me.V_exceed)
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.Label21)
        Me.GroupBox9.Controls.Add(Me.V_lack)
        Me.GroupBox9.Controls.Add(Me.Label10)
        '
        'GroupBox9
        '
        Me.GroupBox9.Location = New System.Drawing.Point(428, 0)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(270, 46)
        Me.GroupBox9.TabIndex = 418
        Me.GroupBox9.Text = "对时信号电压"
        Me.GroupBox9.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 419
        Me.Label1.Text = "上限："
        '
        'V_exceed
        '
        Me.V_exceed.Location = New System.Drawing.Point(44, 18)
        Me.V_exceed.Name = "V_exceed"
        Me.V_exceed.Size = New System.Drawing.Size(50, 21)
        Me.V_exceed.TabIndex = 420
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(96, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 421
        Me.Label9.Text = "V"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(130, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 12)
        Me.Label21.TabIndex = 422
        Me.Label21.Text = "下限："
        '
        'V_lack
        '
        Me.V_lack.Location = New System.Drawing.Point(168, 18)
        Me.V_lack.Name = "V_lack"
        Me.V_lack.Size = New System.Drawing.Size(50, 21)
        Me.V_lack.TabIndex = 423
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(220, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 424
        Me.Label10.Text = "V"
        '
        'BtnReadAlarm
        '
        Me.BtnReadAlarm.Location = New System.Drawing.Point(705, 14)
        Me.BtnReadAlarm.Name = "BtnReadAlarm"
        Me.BtnReadAlarm.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadAlarm.TabIndex = 425
        Me.BtnReadAlarm.Text = "读取"
        Me.BtnReadAlarm.UseVisualStyleBackColor = True
        '
        'BtnSetAlarm
        '
        Me.BtnSetAlarm.Location = New System.Drawing.Point(772, 14)
        Me.BtnSetAlarm.Name = "BtnSetAlarm"
        Me.BtnSetAlarm.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetAlarm.TabIndex = 426
        Me.BtnSetAlarm.Text = "设置"
        Me.BtnSetAlarm.UseVisualStyleBackColor = True
        Me.GroupIexceed.Controls.Add(Me.Label156)
        Me.GroupIexceed.Controls.Add(Me.txtDef)
        Me.GroupIexceed.Controls.Add(Me.BtnReset)
        Me.GroupIexceed.Controls.Add(Me.Label166)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed63)
        Me.GroupIexceed.Controls.Add(Me.Label167)
        Me.GroupIexceed.Controls.Add(Me.Label168)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed50)
        Me.GroupIexceed.Controls.Add(Me.Label169)
        Me.GroupIexceed.Controls.Add(Me.Label170)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed37)
        Me.GroupIexceed.Controls.Add(Me.Label171)
        Me.GroupIexceed.Controls.Add(Me.Label172)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed24)
        Me.GroupIexceed.Controls.Add(Me.Label173)
        Me.GroupIexceed.Controls.Add(Me.Label164)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed12)
        Me.GroupIexceed.Controls.Add(Me.Label165)
        Me.GroupIexceed.Controls.Add(Me.Label158)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed62)
    End Sub

End Class
