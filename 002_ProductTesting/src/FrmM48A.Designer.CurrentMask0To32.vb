Partial Class FrmM48A
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'Label119
        '
        Me.Label119.Location = New System.Drawing.Point(452, 338)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(47, 12)
        Me.Label119.TabIndex = 334
        Me.Label119.Text = "第33路:"
        '
        'CmdSetPB32
        '
        Me.CmdSetPB32.Location = New System.Drawing.Point(571, 302)
        Me.CmdSetPB32.Name = "CmdSetPB32"
        Me.CmdSetPB32.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB32.TabIndex = 333
        Me.CmdSetPB32.Text = "设 置"
        Me.CmdSetPB32.UseVisualStyleBackColor = True
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(554, 307)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(11, 12)
        Me.Label120.TabIndex = 332
        Me.Label120.Text = "%"
        '
        'TxtPB32
        '
        Me.TxtPB32.Location = New System.Drawing.Point(496, 304)
        Me.TxtPB32.Name = "TxtPB32"
        Me.TxtPB32.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB32.TabIndex = 331
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(452, 307)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(47, 12)
        Me.Label121.TabIndex = 330
        Me.Label121.Text = "第32路:"
        '
        'CmdSetPB31
        '
        Me.CmdSetPB31.Location = New System.Drawing.Point(571, 271)
        Me.CmdSetPB31.Name = "CmdSetPB31"
        Me.CmdSetPB31.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB31.TabIndex = 329
        Me.CmdSetPB31.Text = "设 置"
        Me.CmdSetPB31.UseVisualStyleBackColor = True
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(554, 276)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(11, 12)
        Me.Label122.TabIndex = 328
        Me.Label122.Text = "%"
        '
        'TxtPB31
        '
        Me.TxtPB31.Location = New System.Drawing.Point(496, 273)
        Me.TxtPB31.Name = "TxtPB31"
        Me.TxtPB31.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB31.TabIndex = 327
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(452, 276)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(47, 12)
        Me.Label123.TabIndex = 326
        Me.Label123.Text = "第31路:"
        '
        'CmdSetPB30
        '
        Me.CmdSetPB30.Location = New System.Drawing.Point(571, 240)
        Me.CmdSetPB30.Name = "CmdSetPB30"
        Me.CmdSetPB30.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB30.TabIndex = 325
        Me.CmdSetPB30.Text = "设 置"
        Me.CmdSetPB30.UseVisualStyleBackColor = True
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(554, 245)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(11, 12)
        Me.Label124.TabIndex = 324
        Me.Label124.Text = "%"
        '
        'TxtPB30
        '
        Me.TxtPB30.Location = New System.Drawing.Point(496, 242)
        Me.TxtPB30.Name = "TxtPB30"
        Me.TxtPB30.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB30.TabIndex = 323
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(452, 245)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(47, 12)
        Me.Label125.TabIndex = 322
        Me.Label125.Text = "第30路:"
        '
        'CmdSetPB29
        '
        Me.CmdSetPB29.Location = New System.Drawing.Point(571, 209)
        Me.CmdSetPB29.Name = "CmdSetPB29"
        Me.CmdSetPB29.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB29.TabIndex = 321
        Me.CmdSetPB29.Text = "设 置"
        Me.CmdSetPB29.UseVisualStyleBackColor = True
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(554, 214)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(11, 12)
        Me.Label126.TabIndex = 320
        Me.Label126.Text = "%"
        '
        'TxtPB29
        '
        Me.TxtPB29.Location = New System.Drawing.Point(496, 211)
        Me.TxtPB29.Name = "TxtPB29"
        Me.TxtPB29.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB29.TabIndex = 319
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(452, 214)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(47, 12)
        Me.Label127.TabIndex = 318
        Me.Label127.Text = "第29路:"
        '
        'CmdSetPB28
        '
        Me.CmdSetPB28.Location = New System.Drawing.Point(571, 178)
        Me.CmdSetPB28.Name = "CmdSetPB28"
        Me.CmdSetPB28.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB28.TabIndex = 317
        Me.CmdSetPB28.Text = "设 置"
        Me.CmdSetPB28.UseVisualStyleBackColor = True
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(554, 183)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(11, 12)
        Me.Label128.TabIndex = 316
        Me.Label128.Text = "%"
        '
        'TxtPB28
        '
        Me.TxtPB28.Location = New System.Drawing.Point(496, 180)
        Me.TxtPB28.Name = "TxtPB28"
        Me.TxtPB28.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB28.TabIndex = 315
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(452, 183)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(47, 12)
        Me.Label129.TabIndex = 314
        Me.Label129.Text = "第28路:"
        '
        'CmdSetPB27
        '
        Me.CmdSetPB27.Location = New System.Drawing.Point(571, 147)
        Me.CmdSetPB27.Name = "CmdSetPB27"
        Me.CmdSetPB27.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB27.TabIndex = 313
        Me.CmdSetPB27.Text = "设 置"
        Me.CmdSetPB27.UseVisualStyleBackColor = True
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(554, 152)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(11, 12)
        Me.Label130.TabIndex = 312
        Me.Label130.Text = "%"
        '
        'TxtPB27
        '
        Me.TxtPB27.Location = New System.Drawing.Point(496, 149)
        Me.TxtPB27.Name = "TxtPB27"
        Me.TxtPB27.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB27.TabIndex = 311
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(452, 152)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(47, 12)
        Me.Label131.TabIndex = 310
        Me.Label131.Text = "第27路:"
        '
        'CmdSetPB26
        '
        Me.CmdSetPB26.Location = New System.Drawing.Point(571, 116)
        Me.CmdSetPB26.Name = "CmdSetPB26"
        Me.CmdSetPB26.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB26.TabIndex = 309
        Me.CmdSetPB26.Text = "设 置"
        Me.CmdSetPB26.UseVisualStyleBackColor = True
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(554, 121)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(11, 12)
        Me.Label132.TabIndex = 308
        Me.Label132.Text = "%"
        '
        'TxtPB26
        '
        Me.TxtPB26.Location = New System.Drawing.Point(496, 118)
        Me.TxtPB26.Name = "TxtPB26"
        Me.TxtPB26.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB26.TabIndex = 307
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(452, 121)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(47, 12)
        Me.Label133.TabIndex = 306
        Me.Label133.Text = "第26路:"
        '
        'CmdSetPB25
        '
        Me.CmdSetPB25.Location = New System.Drawing.Point(571, 85)
        Me.CmdSetPB25.Name = "CmdSetPB25"
        Me.CmdSetPB25.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB25.TabIndex = 305
        Me.CmdSetPB25.Text = "设 置"
        Me.CmdSetPB25.UseVisualStyleBackColor = True
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(554, 90)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(11, 12)
        Me.Label134.TabIndex = 304
        Me.Label134.Text = "%"
        '
        'TxtPB25
        '
        Me.TxtPB25.Location = New System.Drawing.Point(496, 87)
        Me.TxtPB25.Name = "TxtPB25"
        Me.TxtPB25.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB25.TabIndex = 303
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(452, 90)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(47, 12)
        Me.Label135.TabIndex = 302
        Me.Label135.Text = "第25路:"
        '
        'CmdSetPB24
        '
        Me.CmdSetPB24.Location = New System.Drawing.Point(357, 426)
        Me.CmdSetPB24.Name = "CmdSetPB24"
        Me.CmdSetPB24.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB24.TabIndex = 301
        Me.CmdSetPB24.Text = "设 置"
        Me.CmdSetPB24.UseVisualStyleBackColor = True
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(340, 431)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(11, 12)
        Me.Label88.TabIndex = 300
        Me.Label88.Text = "%"
        '
        'TxtPB24
        '
        Me.TxtPB24.Location = New System.Drawing.Point(282, 428)
        Me.TxtPB24.Name = "TxtPB24"
        Me.TxtPB24.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB24.TabIndex = 299
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(238, 431)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(47, 12)
        Me.Label89.TabIndex = 298
        Me.Label89.Text = "第24路:"
        '
        'CmdSetPB23
        '
        Me.CmdSetPB23.Location = New System.Drawing.Point(357, 395)
        Me.CmdSetPB23.Name = "CmdSetPB23"
        Me.CmdSetPB23.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB23.TabIndex = 297
        Me.CmdSetPB23.Text = "设 置"
        Me.CmdSetPB23.UseVisualStyleBackColor = True
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(340, 400)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(11, 12)
        Me.Label90.TabIndex = 296
        Me.Label90.Text = "%"
        '
        'TxtPB23
        '
        Me.TxtPB23.Location = New System.Drawing.Point(282, 397)
        Me.TxtPB23.Name = "TxtPB23"
        Me.TxtPB23.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB23.TabIndex = 295
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(238, 400)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(47, 12)
        Me.Label91.TabIndex = 294
        Me.Label91.Text = "第23路:"
        '
        'CmdSetPB22
        '
        Me.CmdSetPB22.Location = New System.Drawing.Point(357, 364)
        Me.CmdSetPB22.Name = "CmdSetPB22"
        Me.CmdSetPB22.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB22.TabIndex = 293
        Me.CmdSetPB22.Text = "设 置"
        Me.CmdSetPB22.UseVisualStyleBackColor = True
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(340, 369)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(11, 12)
        Me.Label92.TabIndex = 292
        Me.Label92.Text = "%"
        '
        'TxtPB22
        '
        Me.TxtPB22.Location = New System.Drawing.Point(282, 366)
        Me.TxtPB22.Name = "TxtPB22"
        Me.TxtPB22.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB22.TabIndex = 291
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(238, 369)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(47, 12)
        Me.Label93.TabIndex = 290
        Me.Label93.Text = "第22路:"
        '
        'CmdSetPB21
        '
        Me.CmdSetPB21.Location = New System.Drawing.Point(357, 333)
        Me.CmdSetPB21.Name = "CmdSetPB21"
        Me.CmdSetPB21.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB21.TabIndex = 289
        Me.CmdSetPB21.Text = "设 置"
        Me.CmdSetPB21.UseVisualStyleBackColor = True
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(340, 338)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(11, 12)
        Me.Label94.TabIndex = 288
        Me.Label94.Text = "%"
        '
        'TxtPB21
        '
        Me.TxtPB21.Location = New System.Drawing.Point(282, 335)
        Me.TxtPB21.Name = "TxtPB21"
        Me.TxtPB21.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB21.TabIndex = 287
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(238, 338)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(47, 12)
        Me.Label95.TabIndex = 286
        Me.Label95.Text = "第21路:"
        '
        'CmdSetPB20
        '
        Me.CmdSetPB20.Location = New System.Drawing.Point(357, 302)
        Me.CmdSetPB20.Name = "CmdSetPB20"
        Me.CmdSetPB20.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB20.TabIndex = 285
        Me.CmdSetPB20.Text = "设 置"
        Me.CmdSetPB20.UseVisualStyleBackColor = True
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(340, 307)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(11, 12)
        Me.Label96.TabIndex = 284
        Me.Label96.Text = "%"
        '
        'TxtPB20
        '
        Me.TxtPB20.Location = New System.Drawing.Point(282, 304)
        Me.TxtPB20.Name = "TxtPB20"
        Me.TxtPB20.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB20.TabIndex = 283
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(238, 307)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(47, 12)
        Me.Label97.TabIndex = 282
        Me.Label97.Text = "第20路:"
        '
        'CmdSetPB19
        '
        Me.CmdSetPB19.Location = New System.Drawing.Point(357, 271)
        Me.CmdSetPB19.Name = "CmdSetPB19"
        Me.CmdSetPB19.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB19.TabIndex = 281
        Me.CmdSetPB19.Text = "设 置"
        Me.CmdSetPB19.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(340, 276)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(11, 12)
        Me.Label98.TabIndex = 280
        Me.Label98.Text = "%"
        '
        'TxtPB19
        '
        Me.TxtPB19.Location = New System.Drawing.Point(282, 273)
        Me.TxtPB19.Name = "TxtPB19"
        Me.TxtPB19.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB19.TabIndex = 279
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(238, 276)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(47, 12)
        Me.Label99.TabIndex = 278
        Me.Label99.Text = "第19路:"
        '
        'CmdSetPB18
        '
        Me.CmdSetPB18.Location = New System.Drawing.Point(357, 240)
        Me.CmdSetPB18.Name = "CmdSetPB18"
        Me.CmdSetPB18.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB18.TabIndex = 277
        Me.CmdSetPB18.Text = "设 置"
        Me.CmdSetPB18.UseVisualStyleBackColor = True
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(340, 245)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(11, 12)
        Me.Label100.TabIndex = 276
        Me.Label100.Text = "%"
        '
        'TxtPB18
        '
        Me.TxtPB18.Location = New System.Drawing.Point(282, 242)
        Me.TxtPB18.Name = "TxtPB18"
        Me.TxtPB18.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB18.TabIndex = 275
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(238, 245)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(47, 12)
        Me.Label101.TabIndex = 274
        Me.Label101.Text = "第18路:"
        '
        'CmdSetPB17
        '
        Me.CmdSetPB17.Location = New System.Drawing.Point(357, 209)
        Me.CmdSetPB17.Name = "CmdSetPB17"
        Me.CmdSetPB17.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB17.TabIndex = 273
        Me.CmdSetPB17.Text = "设 置"
        Me.CmdSetPB17.UseVisualStyleBackColor = True
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(340, 214)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(11, 12)
        Me.Label102.TabIndex = 272
        Me.Label102.Text = "%"
        '
        'TxtPB17
        '
        Me.TxtPB17.Location = New System.Drawing.Point(282, 211)
        Me.TxtPB17.Name = "TxtPB17"
        Me.TxtPB17.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB17.TabIndex = 271
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(238, 214)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(47, 12)
        Me.Label103.TabIndex = 270
        Me.Label103.Text = "第17路:"
        '
        'CmdSetPB16
        '
        Me.CmdSetPB16.Location = New System.Drawing.Point(357, 178)
        Me.CmdSetPB16.Name = "CmdSetPB16"
        Me.CmdSetPB16.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB16.TabIndex = 269
        Me.CmdSetPB16.Text = "设 置"
        Me.CmdSetPB16.UseVisualStyleBackColor = True
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(340, 183)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(11, 12)
        Me.Label104.TabIndex = 268
        Me.Label104.Text = "%"
        '
        'TxtPB16
        '
        Me.TxtPB16.Location = New System.Drawing.Point(282, 180)
        Me.TxtPB16.Name = "TxtPB16"
        Me.TxtPB16.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB16.TabIndex = 267
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(238, 183)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(47, 12)
        Me.Label105.TabIndex = 266
        Me.Label105.Text = "第16路:"
        '
        'CmdSetPB15
        '
        Me.CmdSetPB15.Location = New System.Drawing.Point(357, 147)
        Me.CmdSetPB15.Name = "CmdSetPB15"
        Me.CmdSetPB15.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB15.TabIndex = 265
        Me.CmdSetPB15.Text = "设 置"
        Me.CmdSetPB15.UseVisualStyleBackColor = True
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(340, 152)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(11, 12)
        Me.Label106.TabIndex = 264
        Me.Label106.Text = "%"
        '
        'TxtPB15
        '
        Me.TxtPB15.Location = New System.Drawing.Point(282, 149)
        Me.TxtPB15.Name = "TxtPB15"
        Me.TxtPB15.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB15.TabIndex = 263
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(238, 152)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(47, 12)
        Me.Label107.TabIndex = 262
        Me.Label107.Text = "第15路:"
        '
        'CmdSetPB14
        '
        Me.CmdSetPB14.Location = New System.Drawing.Point(357, 116)
        Me.CmdSetPB14.Name = "CmdSetPB14"
        Me.CmdSetPB14.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB14.TabIndex = 261
        Me.CmdSetPB14.Text = "设 置"
        Me.CmdSetPB14.UseVisualStyleBackColor = True
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(340, 121)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(11, 12)
        Me.Label108.TabIndex = 260
        Me.Label108.Text = "%"
        '
        'TxtPB14
        '
        Me.TxtPB14.Location = New System.Drawing.Point(282, 118)
        Me.TxtPB14.Name = "TxtPB14"
        Me.TxtPB14.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB14.TabIndex = 259
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(238, 121)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(47, 12)
        Me.Label109.TabIndex = 258
        Me.Label109.Text = "第14路:"
        '
        'CmdSetPB13
        '
        Me.CmdSetPB13.Location = New System.Drawing.Point(357, 85)
        Me.CmdSetPB13.Name = "CmdSetPB13"
        Me.CmdSetPB13.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB13.TabIndex = 257
        Me.CmdSetPB13.Text = "设 置"
        Me.CmdSetPB13.UseVisualStyleBackColor = True
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(340, 90)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(11, 12)
        Me.Label110.TabIndex = 256
        Me.Label110.Text = "%"
        '
        'TxtPB13
        '
        Me.TxtPB13.Location = New System.Drawing.Point(282, 87)
        Me.TxtPB13.Name = "TxtPB13"
        Me.TxtPB13.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB13.TabIndex = 255
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(238, 90)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(47, 12)
        Me.Label111.TabIndex = 254
        Me.Label111.Text = "第13路:"
        '
        'CmdSetPB12
        '
        Me.CmdSetPB12.Location = New System.Drawing.Point(151, 426)
        Me.CmdSetPB12.Name = "CmdSetPB12"
        Me.CmdSetPB12.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB12.TabIndex = 253
        Me.CmdSetPB12.Text = "设 置"
        Me.CmdSetPB12.UseVisualStyleBackColor = True
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(134, 431)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(11, 12)
        Me.Label86.TabIndex = 252
        Me.Label86.Text = "%"
        '
        'TxtPB12
        '
        Me.TxtPB12.Location = New System.Drawing.Point(76, 428)
        Me.TxtPB12.Name = "TxtPB12"
        Me.TxtPB12.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB12.TabIndex = 251
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(32, 431)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(47, 12)
        Me.Label87.TabIndex = 250
        Me.Label87.Text = "第12路:"
        '
        'CmdSetPB11
        '
        Me.CmdSetPB11.Location = New System.Drawing.Point(151, 395)
        Me.CmdSetPB11.Name = "CmdSetPB11"
        Me.CmdSetPB11.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB11.TabIndex = 249
        Me.CmdSetPB11.Text = "设 置"
        Me.CmdSetPB11.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(134, 400)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(11, 12)
        Me.Label84.TabIndex = 248
        Me.Label84.Text = "%"
        '
        'TxtPB11
        '
        Me.TxtPB11.Location = New System.Drawing.Point(76, 397)
        Me.TxtPB11.Name = "TxtPB11"
        Me.TxtPB11.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB11.TabIndex = 247
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(32, 400)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(47, 12)
        Me.Label85.TabIndex = 246
        Me.Label85.Text = "第11路:"
        '
        'CmdSetPB10
        '
        Me.CmdSetPB10.Location = New System.Drawing.Point(151, 364)
        Me.CmdSetPB10.Name = "CmdSetPB10"
        Me.CmdSetPB10.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB10.TabIndex = 245
        Me.CmdSetPB10.Text = "设 置"
        Me.CmdSetPB10.UseVisualStyleBackColor = True
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(134, 369)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(11, 12)
        Me.Label82.TabIndex = 244
        Me.Label82.Text = "%"
        '
        'TxtPB10
        '
        Me.TxtPB10.Location = New System.Drawing.Point(76, 366)
        Me.TxtPB10.Name = "TxtPB10"
        Me.TxtPB10.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB10.TabIndex = 243
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(32, 369)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(47, 12)
        Me.Label83.TabIndex = 242
        Me.Label83.Text = "第10路:"
        '
        'CmdSetPB9
        '
        Me.CmdSetPB9.Location = New System.Drawing.Point(151, 333)
        Me.CmdSetPB9.Name = "CmdSetPB9"
        Me.CmdSetPB9.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB9.TabIndex = 241
        Me.CmdSetPB9.Text = "设 置"
        Me.CmdSetPB9.UseVisualStyleBackColor = True
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(134, 338)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(11, 12)
        Me.Label80.TabIndex = 240
        Me.Label80.Text = "%"
        '
        'TxtPB9
        '
        Me.TxtPB9.Location = New System.Drawing.Point(76, 335)
        Me.TxtPB9.Name = "TxtPB9"
        Me.TxtPB9.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB9.TabIndex = 239
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(38, 338)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(41, 12)
        Me.Label81.TabIndex = 238
        Me.Label81.Text = "第9路:"
        '
        'CmdSetPB8
        '
        Me.CmdSetPB8.Location = New System.Drawing.Point(151, 302)
        Me.CmdSetPB8.Name = "CmdSetPB8"
        Me.CmdSetPB8.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB8.TabIndex = 237
        Me.CmdSetPB8.Text = "设 置"
        Me.CmdSetPB8.UseVisualStyleBackColor = True
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(134, 307)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(11, 12)
        Me.Label78.TabIndex = 236
        Me.Label78.Text = "%"
        '
        'TxtPB8
        '
        Me.TxtPB8.Location = New System.Drawing.Point(76, 304)
        Me.TxtPB8.Name = "TxtPB8"
        Me.TxtPB8.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB8.TabIndex = 235
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(38, 307)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(41, 12)
        Me.Label79.TabIndex = 234
        Me.Label79.Text = "第8路:"
        '
        'CmdSetPB7
        '
        Me.CmdSetPB7.Location = New System.Drawing.Point(151, 271)
        Me.CmdSetPB7.Name = "CmdSetPB7"
        Me.CmdSetPB7.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB7.TabIndex = 233
        Me.CmdSetPB7.Text = "设 置"
        Me.CmdSetPB7.UseVisualStyleBackColor = True
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(134, 276)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(11, 12)
        Me.Label75.TabIndex = 232
        Me.Label75.Text = "%"
        '
        'TxtPB7
        '
        Me.TxtPB7.Location = New System.Drawing.Point(76, 273)
        Me.TxtPB7.Name = "TxtPB7"
        Me.TxtPB7.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB7.TabIndex = 231
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(38, 276)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(41, 12)
        Me.Label77.TabIndex = 230
        Me.Label77.Text = "第7路:"
        '
        'CmdSetPB6
        '
        Me.CmdSetPB6.Location = New System.Drawing.Point(151, 240)
        Me.CmdSetPB6.Name = "CmdSetPB6"
        Me.CmdSetPB6.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB6.TabIndex = 229
        Me.CmdSetPB6.Text = "设 置"
        Me.CmdSetPB6.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(134, 245)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(11, 12)
        Me.Label73.TabIndex = 228
        Me.Label73.Text = "%"
        '
        'TxtPB6
        '
        Me.TxtPB6.Location = New System.Drawing.Point(76, 242)
        Me.TxtPB6.Name = "TxtPB6"
        Me.TxtPB6.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB6.TabIndex = 227
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(38, 245)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(41, 12)
        Me.Label74.TabIndex = 226
        Me.Label74.Text = "第6路:"
        '
        'CmdSetPB5
        '
        Me.CmdSetPB5.Location = New System.Drawing.Point(151, 209)
        Me.CmdSetPB5.Name = "CmdSetPB5"
        Me.CmdSetPB5.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB5.TabIndex = 225
        Me.CmdSetPB5.Text = "设 置"
        Me.CmdSetPB5.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(134, 214)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(11, 12)
        Me.Label71.TabIndex = 224
        Me.Label71.Text = "%"
        '
        'TxtPB5
        '
        Me.TxtPB5.Location = New System.Drawing.Point(76, 211)
        Me.TxtPB5.Name = "TxtPB5"
        Me.TxtPB5.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB5.TabIndex = 223
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(38, 214)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(41, 12)
        Me.Label72.TabIndex = 222
        Me.Label72.Text = "第5路:"
        '
        'CmdSetPB4
        '
        Me.CmdSetPB4.Location = New System.Drawing.Point(151, 178)
        Me.CmdSetPB4.Name = "CmdSetPB4"
        Me.CmdSetPB4.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB4.TabIndex = 221
        Me.CmdSetPB4.Text = "设 置"
        Me.CmdSetPB4.UseVisualStyleBackColor = True
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(134, 183)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(11, 12)
        Me.Label69.TabIndex = 220
        Me.Label69.Text = "%"
        '
        'TxtPB4
        '
        Me.TxtPB4.Location = New System.Drawing.Point(76, 180)
        Me.TxtPB4.Name = "TxtPB4"
        Me.TxtPB4.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB4.TabIndex = 219
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(38, 183)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(41, 12)
        Me.Label70.TabIndex = 218
        Me.Label70.Text = "第4路:"
        '
        'CmdSetPB3
        '
        Me.CmdSetPB3.Location = New System.Drawing.Point(151, 147)
        Me.CmdSetPB3.Name = "CmdSetPB3"
        Me.CmdSetPB3.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB3.TabIndex = 217
        Me.CmdSetPB3.Text = "设 置"
        Me.CmdSetPB3.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(134, 152)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(11, 12)
        Me.Label67.TabIndex = 216
        Me.Label67.Text = "%"
        '
        'TxtPB3
        '
        Me.TxtPB3.Location = New System.Drawing.Point(76, 149)
        Me.TxtPB3.Name = "TxtPB3"
        Me.TxtPB3.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB3.TabIndex = 215
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(38, 152)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(41, 12)
        Me.Label68.TabIndex = 214
        Me.Label68.Text = "第3路:"
        '
        'CmdSetPB2
        '
        Me.CmdSetPB2.Location = New System.Drawing.Point(151, 116)
        Me.CmdSetPB2.Name = "CmdSetPB2"
        Me.CmdSetPB2.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB2.TabIndex = 213
        Me.CmdSetPB2.Text = "设 置"
        Me.CmdSetPB2.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(134, 121)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(11, 12)
        Me.Label65.TabIndex = 212
        Me.Label65.Text = "%"
        '
        'TxtPB2
        '
        Me.TxtPB2.Location = New System.Drawing.Point(76, 118)
        Me.TxtPB2.Name = "TxtPB2"
        Me.TxtPB2.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB2.TabIndex = 211
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(38, 121)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(41, 12)
        Me.Label66.TabIndex = 210
        Me.Label66.Text = "第2路:"
        '
        'CmdSetPB1
        '
        Me.CmdSetPB1.Location = New System.Drawing.Point(151, 85)
        Me.CmdSetPB1.Name = "CmdSetPB1"
        Me.CmdSetPB1.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB1.TabIndex = 209
        Me.CmdSetPB1.Text = "设 置"
        Me.CmdSetPB1.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(134, 90)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(11, 12)
        Me.Label63.TabIndex = 208
        Me.Label63.Text = "%"
        '
        'TxtPB1
        '
        Me.TxtPB1.Location = New System.Drawing.Point(76, 87)
        Me.TxtPB1.Name = "TxtPB1"
        Me.TxtPB1.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB1.TabIndex = 207
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(38, 90)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(41, 12)
        Me.Label64.TabIndex = 206
        Me.Label64.Text = "第1路:"
        '
        'CmdSetZero_PB
        '
        Me.CmdSetZero_PB.Location = New System.Drawing.Point(330, 29)
        Me.CmdSetZero_PB.Name = "CmdSetZero_PB"
        Me.CmdSetZero_PB.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetZero_PB.TabIndex = 205
        Me.CmdSetZero_PB.Text = "设 置"
        Me.CmdSetZero_PB.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(313, 32)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(11, 12)
        Me.Label62.TabIndex = 204
        Me.Label62.Text = "%"
        '
        'TxtPB0
        '
        Me.TxtPB0.Location = New System.Drawing.Point(255, 29)
        Me.TxtPB0.Name = "TxtPB0"
        Me.TxtPB0.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB0.TabIndex = 203
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(174, 32)
        Me.Label61.Name = "Label61"
    End Sub
End Class
