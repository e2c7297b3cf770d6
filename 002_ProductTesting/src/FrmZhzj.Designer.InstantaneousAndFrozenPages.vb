Partial Class FrmZhzj
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.GrBZ.Controls.Add(Me.Label182)
        Me.GrBZ.Controls.Add(Me.TxtZE10)
        Me.GrBZ.Controls.Add(Me.Label183)
        Me.GrBZ.Controls.Add(Me.TxtZE9)
        Me.GrBZ.Controls.Add(Me.Label184)
        Me.GrBZ.Controls.Add(Me.Label185)
        Me.GrBZ.Controls.Add(Me.Label186)
        Me.GrBZ.Controls.Add(Me.Label187)
        Me.GrBZ.ForeColor = System.Drawing.Color.Red
        Me.GrBZ.Location = New System.Drawing.Point(110, 187)
        Me.GrBZ.Name = "GrBZ"
        Me.GrBZ.Size = New System.Drawing.Size(698, 50)
        Me.GrBZ.TabIndex = 328
        Me.GrBZ.TabStop = False
        Me.GrBZ.Text = "总电能数据"
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label180.Location = New System.Drawing.Point(645, 23)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(39, 15)
        Me.Label180.TabIndex = 311
        Me.Label180.Text = "kvarh"
        '
        'TxtZE12
        '
        Me.TxtZE12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtZE12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtZE12.Location = New System.Drawing.Point(553, 20)
        Me.TxtZE12.Name = "TxtZE12"
        Me.TxtZE12.ReadOnly = True
        Me.TxtZE12.Size = New System.Drawing.Size(92, 21)
        Me.TxtZE12.TabIndex = 310
        Me.TxtZE12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label181.Location = New System.Drawing.Point(517, 23)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(30, 15)
        Me.Label181.TabIndex = 309
        Me.Label181.Text = "EQ-:"
        '
        'TxtZE11
        '
        Me.TxtZE11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtZE11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtZE11.Location = New System.Drawing.Point(380, 20)
        Me.TxtZE11.Name = "TxtZE11"
        Me.TxtZE11.ReadOnly = True
        Me.TxtZE11.Size = New System.Drawing.Size(93, 21)
        Me.TxtZE11.TabIndex = 307
        Me.TxtZE11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label182.Location = New System.Drawing.Point(342, 23)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(33, 15)
        Me.Label182.TabIndex = 306
        Me.Label182.Text = "EQ+:"
        '
        'TxtZE10
        '
        Me.TxtZE10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtZE10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtZE10.Location = New System.Drawing.Point(209, 20)
        Me.TxtZE10.Name = "TxtZE10"
        Me.TxtZE10.ReadOnly = True
        Me.TxtZE10.Size = New System.Drawing.Size(92, 21)
        Me.TxtZE10.TabIndex = 304
        Me.TxtZE10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label183.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label183.Location = New System.Drawing.Point(172, 23)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(29, 15)
        Me.Label183.TabIndex = 303
        Me.Label183.Text = "EP-:"
        '
        'TxtZE9
        '
        Me.TxtZE9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtZE9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtZE9.Location = New System.Drawing.Point(41, 20)
        Me.TxtZE9.Name = "TxtZE9"
        Me.TxtZE9.ReadOnly = True
        Me.TxtZE9.Size = New System.Drawing.Size(93, 21)
        Me.TxtZE9.TabIndex = 301
        Me.TxtZE9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label184.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label184.Location = New System.Drawing.Point(3, 23)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(32, 15)
        Me.Label184.TabIndex = 300
        Me.Label184.Text = "EP+:"
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label185.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label185.Location = New System.Drawing.Point(133, 23)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(33, 15)
        Me.Label185.TabIndex = 302
        Me.Label185.Text = "kWh"
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label186.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label186.Location = New System.Drawing.Point(306, 23)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(33, 15)
        Me.Label186.TabIndex = 305
        Me.Label186.Text = "kWh"
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label187.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label187.Location = New System.Drawing.Point(475, 23)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(39, 15)
        Me.Label187.TabIndex = 308
        Me.Label187.Text = "kvarh"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TxtPFc)
        Me.GroupBox10.Controls.Add(Me.TxtPFb)
        Me.GroupBox10.Controls.Add(Me.TxtPFa)
        Me.GroupBox10.Controls.Add(Me.Label188)
        Me.GroupBox10.Controls.Add(Me.Label189)
        Me.GroupBox10.Controls.Add(Me.Label190)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Red
        Me.GroupBox10.Location = New System.Drawing.Point(452, 131)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(356, 50)
        Me.GroupBox10.TabIndex = 327
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "三相功率因数"
        '
        'TxtPFc
        '
        Me.TxtPFc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtPFc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPFc.ForeColor = System.Drawing.Color.Black
        Me.TxtPFc.Location = New System.Drawing.Point(266, 15)
        Me.TxtPFc.Name = "TxtPFc"
        Me.TxtPFc.ReadOnly = True
        Me.TxtPFc.Size = New System.Drawing.Size(76, 21)
        Me.TxtPFc.TabIndex = 292
        Me.TxtPFc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtPFb
        '
        Me.TxtPFb.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtPFb.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPFb.ForeColor = System.Drawing.Color.Black
        Me.TxtPFb.Location = New System.Drawing.Point(153, 16)
        Me.TxtPFb.Name = "TxtPFb"
        Me.TxtPFb.ReadOnly = True
        Me.TxtPFb.Size = New System.Drawing.Size(76, 21)
        Me.TxtPFb.TabIndex = 291
        Me.TxtPFb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtPFa
        '
        Me.TxtPFa.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtPFa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPFa.ForeColor = System.Drawing.Color.Black
        Me.TxtPFa.Location = New System.Drawing.Point(39, 17)
        Me.TxtPFa.Name = "TxtPFa"
        Me.TxtPFa.ReadOnly = True
        Me.TxtPFa.Size = New System.Drawing.Size(76, 21)
        Me.TxtPFa.TabIndex = 290
        Me.TxtPFa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label188.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label188.Location = New System.Drawing.Point(236, 19)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(32, 15)
        Me.Label188.TabIndex = 289
        Me.Label188.Text = "PFC:"
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label189.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label189.Location = New System.Drawing.Point(121, 20)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(32, 15)
        Me.Label189.TabIndex = 288
        Me.Label189.Text = "PFB:"
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label190.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label190.Location = New System.Drawing.Point(8, 22)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(32, 15)
        Me.Label190.TabIndex = 287
        Me.Label190.Text = "PFA:"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.TxtQc)
        Me.GroupBox14.Controls.Add(Me.TxtQb)
        Me.GroupBox14.Controls.Add(Me.TxtQa)
        Me.GroupBox14.Controls.Add(Me.Label191)
        Me.GroupBox14.Controls.Add(Me.Label192)
        Me.GroupBox14.Controls.Add(Me.Label193)
        Me.GroupBox14.ForeColor = System.Drawing.Color.Red
        Me.GroupBox14.Location = New System.Drawing.Point(111, 130)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(333, 50)
        Me.GroupBox14.TabIndex = 326
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "三相无功(kvar)"
        '
        'TxtQc
        '
        Me.TxtQc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtQc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtQc.Location = New System.Drawing.Point(250, 18)
        Me.TxtQc.Name = "TxtQc"
        Me.TxtQc.ReadOnly = True
        Me.TxtQc.Size = New System.Drawing.Size(76, 21)
        Me.TxtQc.TabIndex = 277
        Me.TxtQc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtQb
        '
        Me.TxtQb.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtQb.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtQb.Location = New System.Drawing.Point(142, 18)
        Me.TxtQb.Name = "TxtQb"
        Me.TxtQb.ReadOnly = True
        Me.TxtQb.Size = New System.Drawing.Size(76, 21)
        Me.TxtQb.TabIndex = 276
        Me.TxtQb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtQa
        '
        Me.TxtQa.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtQa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtQa.Location = New System.Drawing.Point(35, 18)
        Me.TxtQa.Name = "TxtQa"
        Me.TxtQa.ReadOnly = True
        Me.TxtQa.Size = New System.Drawing.Size(76, 21)
        Me.TxtQa.TabIndex = 275
        Me.TxtQa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label191.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label191.Location = New System.Drawing.Point(222, 20)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(27, 15)
        Me.Label191.TabIndex = 274
        Me.Label191.Text = "QC:"
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label192.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label192.Location = New System.Drawing.Point(114, 21)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(27, 15)
        Me.Label192.TabIndex = 273
        Me.Label192.Text = "QB:"
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label193.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label193.Location = New System.Drawing.Point(9, 20)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(27, 15)
        Me.Label193.TabIndex = 272
        Me.Label193.Text = "QA:"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.TxtPc)
        Me.GroupBox15.Controls.Add(Me.TxtPb)
        Me.GroupBox15.Controls.Add(Me.TxtPa)
        Me.GroupBox15.Controls.Add(Me.Label194)
        Me.GroupBox15.Controls.Add(Me.Label195)
        Me.GroupBox15.Controls.Add(Me.Label196)
        Me.GroupBox15.ForeColor = System.Drawing.Color.Red
        Me.GroupBox15.Location = New System.Drawing.Point(452, 70)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(356, 50)
        Me.GroupBox15.TabIndex = 325
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "三相有功(kW)"
        '
        'TxtPc
        '
        Me.TxtPc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtPc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPc.Location = New System.Drawing.Point(265, 17)
        Me.TxtPc.Name = "TxtPc"
        Me.TxtPc.ReadOnly = True
        Me.TxtPc.Size = New System.Drawing.Size(76, 21)
        Me.TxtPc.TabIndex = 268
        Me.TxtPc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtPb
        '
        Me.TxtPb.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtPb.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPb.Location = New System.Drawing.Point(144, 16)
        Me.TxtPb.Name = "TxtPb"
        Me.TxtPb.ReadOnly = True
        Me.TxtPb.Size = New System.Drawing.Size(76, 21)
        Me.TxtPb.TabIndex = 267
        Me.TxtPb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtPa
        '
        Me.TxtPa.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtPa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPa.Location = New System.Drawing.Point(37, 16)
        Me.TxtPa.Name = "TxtPa"
        Me.TxtPa.ReadOnly = True
        Me.TxtPa.Size = New System.Drawing.Size(76, 21)
        Me.TxtPa.TabIndex = 266
        Me.TxtPa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label194.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label194.Location = New System.Drawing.Point(240, 20)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(26, 15)
        Me.Label194.TabIndex = 265
        Me.Label194.Text = "PC:"
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label195.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label195.Location = New System.Drawing.Point(119, 19)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(26, 15)
        Me.Label195.TabIndex = 264
        Me.Label195.Text = "PB:"
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label196.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label196.Location = New System.Drawing.Point(10, 19)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(26, 15)
        Me.Label196.TabIndex = 263
        Me.Label196.Text = "PA:"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.TxtPF)
        Me.GroupBox16.Controls.Add(Me.LblDW13)
        Me.GroupBox16.Controls.Add(Me.TxtQ)
        Me.GroupBox16.Controls.Add(Me.TxtP)
        Me.GroupBox16.Controls.Add(Me.Label199)
        Me.GroupBox16.Controls.Add(Me.Label201)
        Me.GroupBox16.Controls.Add(Me.Label202)
        Me.GroupBox16.Controls.Add(Me.LblDW12)
        Me.GroupBox16.ForeColor = System.Drawing.Color.Red
        Me.GroupBox16.Location = New System.Drawing.Point(113, 70)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(331, 50)
        Me.GroupBox16.TabIndex = 324
        Me.GroupBox16.TabStop = False
        '
        'TxtPF
        '
        Me.TxtPF.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtPF.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPF.Location = New System.Drawing.Point(254, 16)
        Me.TxtPF.Name = "TxtPF"
        Me.TxtPF.ReadOnly = True
        Me.TxtPF.Size = New System.Drawing.Size(57, 21)
        Me.TxtPF.TabIndex = 264
        Me.TxtPF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblDW13
        '
        Me.LblDW13.AutoSize = True
        Me.LblDW13.BackColor = System.Drawing.Color.Transparent
        Me.LblDW13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDW13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblDW13.Location = New System.Drawing.Point(200, 18)
        Me.LblDW13.Name = "LblDW13"
        Me.LblDW13.Size = New System.Drawing.Size(32, 15)
        Me.LblDW13.TabIndex = 261
        Me.LblDW13.Text = "kvar"
        '
        'TxtQ
        '
        Me.TxtQ.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtQ.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtQ.Location = New System.Drawing.Point(136, 15)
        Me.TxtQ.Name = "TxtQ"
        Me.TxtQ.ReadOnly = True
        Me.TxtQ.Size = New System.Drawing.Size(64, 21)
        Me.TxtQ.TabIndex = 260
        Me.TxtQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtP
        '
        Me.TxtP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtP.Location = New System.Drawing.Point(25, 15)
        Me.TxtP.Name = "TxtP"
        Me.TxtP.ReadOnly = True
        Me.TxtP.Size = New System.Drawing.Size(68, 21)
        Me.TxtP.TabIndex = 258
        Me.TxtP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.BackColor = System.Drawing.Color.Transparent
        Me.Label199.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label199.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label199.Location = New System.Drawing.Point(230, 19)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(24, 15)
        Me.Label199.TabIndex = 256
        Me.Label199.Text = "PF:"
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.BackColor = System.Drawing.Color.Transparent
        Me.Label201.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label201.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label201.Location = New System.Drawing.Point(117, 18)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(19, 15)
        Me.Label201.TabIndex = 254
        Me.Label201.Text = "Q:"
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.BackColor = System.Drawing.Color.Transparent
        Me.Label202.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label202.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label202.Location = New System.Drawing.Point(7, 18)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(18, 15)
        Me.Label202.TabIndex = 253
        Me.Label202.Text = "P:"
        '
        'LblDW12
        '
        Me.LblDW12.AutoSize = True
        Me.LblDW12.BackColor = System.Drawing.Color.Transparent
        Me.LblDW12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDW12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblDW12.Location = New System.Drawing.Point(92, 18)
        Me.LblDW12.Name = "LblDW12"
        Me.LblDW12.Size = New System.Drawing.Size(26, 15)
        Me.LblDW12.TabIndex = 259
        Me.LblDW12.Text = "kW"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.TxtIc)
        Me.GroupBox19.Controls.Add(Me.TxtIb)
        Me.GroupBox19.Controls.Add(Me.TxtIa)
        Me.GroupBox19.Controls.Add(Me.Label203)
        Me.GroupBox19.Controls.Add(Me.Label204)
        Me.GroupBox19.Controls.Add(Me.Label205)
        Me.GroupBox19.ForeColor = System.Drawing.Color.Red
        Me.GroupBox19.Location = New System.Drawing.Point(452, 14)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(356, 50)
        Me.GroupBox19.TabIndex = 323
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "三相电流(A)"
        '
        'TxtIc
        '
        Me.TxtIc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtIc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIc.Location = New System.Drawing.Point(263, 17)
        Me.TxtIc.Name = "TxtIc"
        Me.TxtIc.ReadOnly = True
        Me.TxtIc.Size = New System.Drawing.Size(76, 21)
        Me.TxtIc.TabIndex = 243
        Me.TxtIc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtIb
        '
        Me.TxtIb.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtIb.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIb.Location = New System.Drawing.Point(143, 19)
        Me.TxtIb.Name = "TxtIb"
        Me.TxtIb.ReadOnly = True
        Me.TxtIb.Size = New System.Drawing.Size(76, 21)
        Me.TxtIb.TabIndex = 242
        Me.TxtIb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtIa
        '
        Me.TxtIa.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtIa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIa.Location = New System.Drawing.Point(32, 19)
        Me.TxtIa.Name = "TxtIa"
        Me.TxtIa.ReadOnly = True
        Me.TxtIa.Size = New System.Drawing.Size(76, 21)
        Me.TxtIa.TabIndex = 241
        Me.TxtIa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.BackColor = System.Drawing.Color.Transparent
        Me.Label203.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label203.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label203.Location = New System.Drawing.Point(240, 20)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(21, 15)
        Me.Label203.TabIndex = 240
        Me.Label203.Text = "IC:"
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.BackColor = System.Drawing.Color.Transparent
        Me.Label204.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label204.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label204.Location = New System.Drawing.Point(122, 22)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(21, 15)
        Me.Label204.TabIndex = 239
        Me.Label204.Text = "IB:"
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.BackColor = System.Drawing.Color.Transparent
        Me.Label205.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label205.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label205.Location = New System.Drawing.Point(11, 22)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(21, 15)
        Me.Label205.TabIndex = 238
        Me.Label205.Text = "IA:"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.TxtUc)
        Me.GroupBox20.Controls.Add(Me.TxtUb)
        Me.GroupBox20.Controls.Add(Me.TxtUa)
        Me.GroupBox20.Controls.Add(Me.Label206)
        Me.GroupBox20.Controls.Add(Me.Label207)
        Me.GroupBox20.Controls.Add(Me.Label208)
        Me.GroupBox20.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox20.ForeColor = System.Drawing.Color.Red
        Me.GroupBox20.Location = New System.Drawing.Point(113, 14)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(331, 50)
        Me.GroupBox20.TabIndex = 322
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "三相电压(V)"
        '
        'TxtUc
        '
        Me.TxtUc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtUc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUc.Location = New System.Drawing.Point(249, 19)
        Me.TxtUc.Name = "TxtUc"
        Me.TxtUc.ReadOnly = True
        Me.TxtUc.Size = New System.Drawing.Size(76, 21)
        Me.TxtUc.TabIndex = 237
        Me.TxtUc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtUb
        '
        Me.TxtUb.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtUb.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUb.Location = New System.Drawing.Point(142, 19)
        Me.TxtUb.Name = "TxtUb"
        Me.TxtUb.ReadOnly = True
        Me.TxtUb.Size = New System.Drawing.Size(76, 21)
        Me.TxtUb.TabIndex = 236
        Me.TxtUb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtUa
        '
        Me.TxtUa.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtUa.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUa.Location = New System.Drawing.Point(34, 19)
        Me.TxtUa.Name = "TxtUa"
        Me.TxtUa.ReadOnly = True
        Me.TxtUa.Size = New System.Drawing.Size(76, 21)
        Me.TxtUa.TabIndex = 235
        Me.TxtUa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.BackColor = System.Drawing.Color.Transparent
        Me.Label206.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label206.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label206.Location = New System.Drawing.Point(222, 22)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(26, 15)
        Me.Label206.TabIndex = 234
        Me.Label206.Text = "UC:"
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.BackColor = System.Drawing.Color.Transparent
        Me.Label207.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label207.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label207.Location = New System.Drawing.Point(117, 22)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(26, 15)
        Me.Label207.TabIndex = 233
        Me.Label207.Text = "UB:"
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.BackColor = System.Drawing.Color.Transparent
        Me.Label208.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label208.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label208.Location = New System.Drawing.Point(8, 22)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(26, 15)
        Me.Label208.TabIndex = 232
        Me.Label208.Text = "UA:"
        '
        'CmbNoSelect
        '
        Me.CmbNoSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNoSelect.FormattingEnabled = True
        Me.CmbNoSelect.Location = New System.Drawing.Point(14, 38)
        Me.CmbNoSelect.Name = "CmbNoSelect"
        Me.CmbNoSelect.Size = New System.Drawing.Size(87, 20)
        Me.CmbNoSelect.TabIndex = 122
        '
        'BtnReadRealData
        '
        Me.BtnReadRealData.Location = New System.Drawing.Point(12, 76)
        Me.BtnReadRealData.Name = "BtnReadRealData"
        Me.BtnReadRealData.Size = New System.Drawing.Size(88, 34)
        Me.BtnReadRealData.TabIndex = 121
        Me.BtnReadRealData.Text = "读取"
        Me.BtnReadRealData.UseVisualStyleBackColor = True
        '
        'LblSJDCS
        '
        Me.LblSJDCS.AutoSize = True
        Me.LblSJDCS.Location = New System.Drawing.Point(12, 19)
        Me.LblSJDCS.Name = "LblSJDCS"
        Me.LblSJDCS.Size = New System.Drawing.Size(89, 12)
        Me.LblSJDCS.TabIndex = 118
        Me.LblSJDCS.Text = "电表路数选择："
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage11.Controls.Add(Me.TabControl4)
        Me.TabPage11.Location = New System.Drawing.Point(4, 21)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(882, 508)
        Me.TabPage11.TabIndex = 3
        Me.TabPage11.Text = "冻结数据"
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage15)
        Me.TabControl4.Controls.Add(Me.TabPage12)
        Me.TabControl4.Controls.Add(Me.TabPage13)
        Me.TabControl4.Controls.Add(Me.TabPage14)
        Me.TabControl4.Location = New System.Drawing.Point(4, 2)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(822, 497)
        Me.TabControl4.TabIndex = 1
        '
        'TabPage15
        '
        Me.TabPage15.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage15.Controls.Add(Me.Label231)
        Me.TabPage15.Controls.Add(Me.txtLRD)
        Me.TabPage15.Controls.Add(Me.Label229)
        Me.TabPage15.Controls.Add(Me.cmbLRD)
        Me.TabPage15.Controls.Add(Me.BtnReadLRD)
        Me.TabPage15.Controls.Add(Me.Label61)
        Me.TabPage15.Controls.Add(Me.LvLRD)
        Me.TabPage15.Location = New System.Drawing.Point(4, 21)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(814, 472)
        Me.TabPage15.TabIndex = 4
        Me.TabPage15.Text = "负荷记录"
        '
        'Label231
        '
        Me.Label231.AutoSize = True
        Me.Label231.Location = New System.Drawing.Point(7, 9)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(131, 12)
        Me.Label231.TabIndex = 129
        Me.Label231.Text = "输入上(1-680)条记录："
        '
        'txtLRD
        '
        Me.txtLRD.Location = New System.Drawing.Point(9, 26)
        Me.txtLRD.MaxLength = 12
        Me.txtLRD.Name = "txtLRD"
        Me.txtLRD.Size = New System.Drawing.Size(80, 21)
        Me.txtLRD.TabIndex = 128
        Me.txtLRD.Text = "1"
        '
        'Label229
        '
        Me.Label229.AutoSize = True
        Me.Label229.Location = New System.Drawing.Point(8, 78)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(89, 12)
        Me.Label229.TabIndex = 126
        Me.Label229.Text = "电表路数选择："
        '
        'cmbLRD
        '
        Me.cmbLRD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLRD.FormattingEnabled = True
        Me.cmbLRD.Location = New System.Drawing.Point(8, 96)
        Me.cmbLRD.Name = "cmbLRD"
        Me.cmbLRD.Size = New System.Drawing.Size(82, 20)
        Me.cmbLRD.TabIndex = 125
        '
        'BtnReadLRD
        '
        Me.BtnReadLRD.Location = New System.Drawing.Point(8, 134)
        Me.BtnReadLRD.Name = "BtnReadLRD"
        Me.BtnReadLRD.Size = New System.Drawing.Size(82, 34)
        Me.BtnReadLRD.TabIndex = 124
        Me.BtnReadLRD.Text = "读取"
        Me.BtnReadLRD.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(140, 8)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(89, 12)
        Me.Label61.TabIndex = 19
        Me.Label61.Text = "负荷记录数据："
        '
        'LvLRD
        '
        Me.LvLRD.BackColor = System.Drawing.Color.White
        Me.LvLRD.FullRowSelect = True
        Me.LvLRD.GridLines = True
        Me.LvLRD.Location = New System.Drawing.Point(143, 23)
        Me.LvLRD.Name = "LvLRD"
        Me.LvLRD.Size = New System.Drawing.Size(405, 438)
        Me.LvLRD.TabIndex = 18
        Me.LvLRD.UseCompatibleStateImageBehavior = False
        Me.LvLRD.View = System.Windows.Forms.View.Details
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage12.Controls.Add(Me.txtDFD)
        Me.TabPage12.Controls.Add(Me.Label232)
        Me.TabPage12.Controls.Add(Me.Label233)
        Me.TabPage12.Controls.Add(Me.cmbDFD)
        Me.TabPage12.Controls.Add(Me.BtnReadDFD)
        Me.TabPage12.Controls.Add(Me.Label234)
        Me.TabPage12.Controls.Add(Me.LVDFD)
        Me.TabPage12.Location = New System.Drawing.Point(4, 21)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(814, 472)
        Me.TabPage12.TabIndex = 0
        Me.TabPage12.Text = "日冻结数据"
        '
        'txtDFD
        '
        Me.txtDFD.Location = New System.Drawing.Point(9, 26)
        Me.txtDFD.MaxLength = 12
        Me.txtDFD.Name = "txtDFD"
        Me.txtDFD.Size = New System.Drawing.Size(80, 21)
        Me.txtDFD.TabIndex = 136
        Me.txtDFD.Text = "1"
        '
        'Label232
        '
        Me.Label232.AutoSize = True
        Me.Label232.Location = New System.Drawing.Point(7, 9)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(119, 12)
        Me.Label232.TabIndex = 135
        Me.Label232.Text = "输入上(1-100)天记录"
        '
        'Label233
        '
        Me.Label233.AutoSize = True
        Me.Label233.Location = New System.Drawing.Point(8, 78)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(89, 12)
        Me.Label233.TabIndex = 134
        Me.Label233.Text = "电表路数选择："
        '
        'cmbDFD
        '
        Me.cmbDFD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDFD.FormattingEnabled = True
        Me.cmbDFD.Location = New System.Drawing.Point(8, 96)
        Me.cmbDFD.Name = "cmbDFD"
        Me.cmbDFD.Size = New System.Drawing.Size(82, 20)
        Me.cmbDFD.TabIndex = 133
        '
        'BtnReadDFD
        '
        Me.BtnReadDFD.Location = New System.Drawing.Point(8, 134)
        Me.BtnReadDFD.Name = "BtnReadDFD"
        Me.BtnReadDFD.Size = New System.Drawing.Size(82, 34)
        Me.BtnReadDFD.TabIndex = 132
        Me.BtnReadDFD.Text = "读取"
        Me.BtnReadDFD.UseVisualStyleBackColor = True
        '
        'Label234
        '
        Me.Label234.AutoSize = True
        Me.Label234.Location = New System.Drawing.Point(140, 8)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(77, 12)
        Me.Label234.TabIndex = 131
        Me.Label234.Text = "日冻结数据："
        '
        'LVDFD
        '
        Me.LVDFD.BackColor = System.Drawing.Color.White
        Me.LVDFD.FullRowSelect = True
        Me.LVDFD.GridLines = True
        Me.LVDFD.Location = New System.Drawing.Point(143, 23)
        Me.LVDFD.Name = "LVDFD"
        Me.LVDFD.Size = New System.Drawing.Size(405, 438)
        Me.LVDFD.TabIndex = 130
        Me.LVDFD.UseCompatibleStateImageBehavior = False
        Me.LVDFD.View = System.Windows.Forms.View.Details
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage13.Controls.Add(Me.txtSDD)
        Me.TabPage13.Controls.Add(Me.Label235)
        Me.TabPage13.Controls.Add(Me.Label236)
        Me.TabPage13.Controls.Add(Me.cmbSDD)
        Me.TabPage13.Controls.Add(Me.BtnReadSDD)
        Me.TabPage13.Controls.Add(Me.Label237)
        Me.TabPage13.Controls.Add(Me.LvSDD)
        Me.TabPage13.Location = New System.Drawing.Point(4, 21)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(814, 472)
        Me.TabPage13.TabIndex = 2
        Me.TabPage13.Text = "结算日数据"
        '
        'txtSDD
        '
        Me.txtSDD.Location = New System.Drawing.Point(9, 26)
        Me.txtSDD.MaxLength = 12
        Me.txtSDD.Name = "txtSDD"
        Me.txtSDD.Size = New System.Drawing.Size(80, 21)
        Me.txtSDD.TabIndex = 144
        Me.txtSDD.Text = "1"
        '
        'Label235
        '
        Me.Label235.AutoSize = True
        Me.Label235.Location = New System.Drawing.Point(7, 9)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(113, 12)
        Me.Label235.TabIndex = 143
        Me.Label235.Text = "输入上(1-12)月记录"
        '
        'Label236
        '
        Me.Label236.AutoSize = True
        Me.Label236.Location = New System.Drawing.Point(8, 78)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(89, 12)
        Me.Label236.TabIndex = 142
        Me.Label236.Text = "电表路数选择："
        '
        'cmbSDD
        '
        Me.cmbSDD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSDD.FormattingEnabled = True
        Me.cmbSDD.Location = New System.Drawing.Point(8, 96)
        Me.cmbSDD.Name = "cmbSDD"
    End Sub

End Class
