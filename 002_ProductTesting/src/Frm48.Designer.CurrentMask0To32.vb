Partial Class Frm48
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.CmdSetPB32.Location = New System.Drawing.Point(556, 302)
        Me.CmdSetPB32.Name = "CmdSetPB32"
        Me.CmdSetPB32.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB32.TabIndex = 132
        Me.CmdSetPB32.Text = "设 置"
        Me.CmdSetPB32.UseVisualStyleBackColor = True
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(539, 307)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(11, 12)
        Me.Label120.TabIndex = 131
        Me.Label120.Text = "%"
        '
        'TxtPB32
        '
        Me.TxtPB32.Location = New System.Drawing.Point(481, 304)
        Me.TxtPB32.Name = "TxtPB32"
        Me.TxtPB32.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB32.TabIndex = 130
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(437, 307)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(47, 12)
        Me.Label121.TabIndex = 129
        Me.Label121.Text = "第32路:"
        '
        'CmdSetPB31
        '
        Me.CmdSetPB31.Location = New System.Drawing.Point(556, 271)
        Me.CmdSetPB31.Name = "CmdSetPB31"
        Me.CmdSetPB31.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB31.TabIndex = 128
        Me.CmdSetPB31.Text = "设 置"
        Me.CmdSetPB31.UseVisualStyleBackColor = True
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(539, 276)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(11, 12)
        Me.Label122.TabIndex = 127
        Me.Label122.Text = "%"
        '
        'TxtPB31
        '
        Me.TxtPB31.Location = New System.Drawing.Point(481, 273)
        Me.TxtPB31.Name = "TxtPB31"
        Me.TxtPB31.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB31.TabIndex = 126
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(437, 276)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(47, 12)
        Me.Label123.TabIndex = 125
        Me.Label123.Text = "第31路:"
        '
        'CmdSetPB30
        '
        Me.CmdSetPB30.Location = New System.Drawing.Point(556, 240)
        Me.CmdSetPB30.Name = "CmdSetPB30"
        Me.CmdSetPB30.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB30.TabIndex = 124
        Me.CmdSetPB30.Text = "设 置"
        Me.CmdSetPB30.UseVisualStyleBackColor = True
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(539, 245)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(11, 12)
        Me.Label124.TabIndex = 123
        Me.Label124.Text = "%"
        '
        'TxtPB30
        '
        Me.TxtPB30.Location = New System.Drawing.Point(481, 242)
        Me.TxtPB30.Name = "TxtPB30"
        Me.TxtPB30.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB30.TabIndex = 122
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(437, 245)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(47, 12)
        Me.Label125.TabIndex = 121
        Me.Label125.Text = "第30路:"
        '
        'CmdSetPB29
        '
        Me.CmdSetPB29.Location = New System.Drawing.Point(556, 209)
        Me.CmdSetPB29.Name = "CmdSetPB29"
        Me.CmdSetPB29.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB29.TabIndex = 120
        Me.CmdSetPB29.Text = "设 置"
        Me.CmdSetPB29.UseVisualStyleBackColor = True
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(539, 214)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(11, 12)
        Me.Label126.TabIndex = 119
        Me.Label126.Text = "%"
        '
        'TxtPB29
        '
        Me.TxtPB29.Location = New System.Drawing.Point(481, 211)
        Me.TxtPB29.Name = "TxtPB29"
        Me.TxtPB29.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB29.TabIndex = 118
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(437, 214)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(47, 12)
        Me.Label127.TabIndex = 117
        Me.Label127.Text = "第29路:"
        '
        'CmdSetPB28
        '
        Me.CmdSetPB28.Location = New System.Drawing.Point(556, 178)
        Me.CmdSetPB28.Name = "CmdSetPB28"
        Me.CmdSetPB28.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB28.TabIndex = 116
        Me.CmdSetPB28.Text = "设 置"
        Me.CmdSetPB28.UseVisualStyleBackColor = True
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(539, 183)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(11, 12)
        Me.Label128.TabIndex = 115
        Me.Label128.Text = "%"
        '
        'TxtPB28
        '
        Me.TxtPB28.Location = New System.Drawing.Point(481, 180)
        Me.TxtPB28.Name = "TxtPB28"
        Me.TxtPB28.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB28.TabIndex = 114
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(437, 183)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(47, 12)
        Me.Label129.TabIndex = 113
        Me.Label129.Text = "第28路:"
        '
        'CmdSetPB27
        '
        Me.CmdSetPB27.Location = New System.Drawing.Point(556, 147)
        Me.CmdSetPB27.Name = "CmdSetPB27"
        Me.CmdSetPB27.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB27.TabIndex = 112
        Me.CmdSetPB27.Text = "设 置"
        Me.CmdSetPB27.UseVisualStyleBackColor = True
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(539, 152)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(11, 12)
        Me.Label130.TabIndex = 111
        Me.Label130.Text = "%"
        '
        'TxtPB27
        '
        Me.TxtPB27.Location = New System.Drawing.Point(481, 149)
        Me.TxtPB27.Name = "TxtPB27"
        Me.TxtPB27.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB27.TabIndex = 110
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(437, 152)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(47, 12)
        Me.Label131.TabIndex = 109
        Me.Label131.Text = "第27路:"
        '
        'CmdSetPB26
        '
        Me.CmdSetPB26.Location = New System.Drawing.Point(556, 116)
        Me.CmdSetPB26.Name = "CmdSetPB26"
        Me.CmdSetPB26.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB26.TabIndex = 108
        Me.CmdSetPB26.Text = "设 置"
        Me.CmdSetPB26.UseVisualStyleBackColor = True
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(539, 121)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(11, 12)
        Me.Label132.TabIndex = 107
        Me.Label132.Text = "%"
        '
        'TxtPB26
        '
        Me.TxtPB26.Location = New System.Drawing.Point(481, 118)
        Me.TxtPB26.Name = "TxtPB26"
        Me.TxtPB26.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB26.TabIndex = 106
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(437, 121)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(47, 12)
        Me.Label133.TabIndex = 105
        Me.Label133.Text = "第26路:"
        '
        'CmdSetPB25
        '
        Me.CmdSetPB25.Location = New System.Drawing.Point(556, 85)
        Me.CmdSetPB25.Name = "CmdSetPB25"
        Me.CmdSetPB25.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB25.TabIndex = 104
        Me.CmdSetPB25.Text = "设 置"
        Me.CmdSetPB25.UseVisualStyleBackColor = True
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(539, 90)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(11, 12)
        Me.Label134.TabIndex = 103
        Me.Label134.Text = "%"
        '
        'TxtPB25
        '
        Me.TxtPB25.Location = New System.Drawing.Point(481, 87)
        Me.TxtPB25.Name = "TxtPB25"
        Me.TxtPB25.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB25.TabIndex = 102
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(437, 90)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(47, 12)
        Me.Label135.TabIndex = 101
        Me.Label135.Text = "第25路:"
        '
        'CmdSetPB24
        '
        Me.CmdSetPB24.Location = New System.Drawing.Point(342, 426)
        Me.CmdSetPB24.Name = "CmdSetPB24"
        Me.CmdSetPB24.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB24.TabIndex = 100
        Me.CmdSetPB24.Text = "设 置"
        Me.CmdSetPB24.UseVisualStyleBackColor = True
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(325, 431)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(11, 12)
        Me.Label88.TabIndex = 99
        Me.Label88.Text = "%"
        '
        'TxtPB24
        '
        Me.TxtPB24.Location = New System.Drawing.Point(267, 428)
        Me.TxtPB24.Name = "TxtPB24"
        Me.TxtPB24.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB24.TabIndex = 98
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(223, 431)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(47, 12)
        Me.Label89.TabIndex = 97
        Me.Label89.Text = "第24路:"
        '
        'CmdSetPB23
        '
        Me.CmdSetPB23.Location = New System.Drawing.Point(342, 395)
        Me.CmdSetPB23.Name = "CmdSetPB23"
        Me.CmdSetPB23.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB23.TabIndex = 96
        Me.CmdSetPB23.Text = "设 置"
        Me.CmdSetPB23.UseVisualStyleBackColor = True
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(325, 400)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(11, 12)
        Me.Label90.TabIndex = 95
        Me.Label90.Text = "%"
        '
        'TxtPB23
        '
        Me.TxtPB23.Location = New System.Drawing.Point(267, 397)
        Me.TxtPB23.Name = "TxtPB23"
        Me.TxtPB23.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB23.TabIndex = 94
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(223, 400)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(47, 12)
        Me.Label91.TabIndex = 93
        Me.Label91.Text = "第23路:"
        '
        'CmdSetPB22
        '
        Me.CmdSetPB22.Location = New System.Drawing.Point(342, 364)
        Me.CmdSetPB22.Name = "CmdSetPB22"
        Me.CmdSetPB22.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB22.TabIndex = 92
        Me.CmdSetPB22.Text = "设 置"
        Me.CmdSetPB22.UseVisualStyleBackColor = True
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(325, 369)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(11, 12)
        Me.Label92.TabIndex = 91
        Me.Label92.Text = "%"
        '
        'TxtPB22
        '
        Me.TxtPB22.Location = New System.Drawing.Point(267, 366)
        Me.TxtPB22.Name = "TxtPB22"
        Me.TxtPB22.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB22.TabIndex = 90
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(223, 369)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(47, 12)
        Me.Label93.TabIndex = 89
        Me.Label93.Text = "第22路:"
        '
        'CmdSetPB21
        '
        Me.CmdSetPB21.Location = New System.Drawing.Point(342, 333)
        Me.CmdSetPB21.Name = "CmdSetPB21"
        Me.CmdSetPB21.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB21.TabIndex = 88
        Me.CmdSetPB21.Text = "设 置"
        Me.CmdSetPB21.UseVisualStyleBackColor = True
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(325, 338)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(11, 12)
        Me.Label94.TabIndex = 87
        Me.Label94.Text = "%"
        '
        'TxtPB21
        '
        Me.TxtPB21.Location = New System.Drawing.Point(267, 335)
        Me.TxtPB21.Name = "TxtPB21"
        Me.TxtPB21.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB21.TabIndex = 86
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(223, 338)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(47, 12)
        Me.Label95.TabIndex = 85
        Me.Label95.Text = "第21路:"
        '
        'CmdSetPB20
        '
        Me.CmdSetPB20.Location = New System.Drawing.Point(342, 302)
        Me.CmdSetPB20.Name = "CmdSetPB20"
        Me.CmdSetPB20.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB20.TabIndex = 84
        Me.CmdSetPB20.Text = "设 置"
        Me.CmdSetPB20.UseVisualStyleBackColor = True
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(325, 307)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(11, 12)
        Me.Label96.TabIndex = 83
        Me.Label96.Text = "%"
        '
        'TxtPB20
        '
        Me.TxtPB20.Location = New System.Drawing.Point(267, 304)
        Me.TxtPB20.Name = "TxtPB20"
        Me.TxtPB20.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB20.TabIndex = 82
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(223, 307)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(47, 12)
        Me.Label97.TabIndex = 81
        Me.Label97.Text = "第20路:"
        '
        'CmdSetPB19
        '
        Me.CmdSetPB19.Location = New System.Drawing.Point(342, 271)
        Me.CmdSetPB19.Name = "CmdSetPB19"
        Me.CmdSetPB19.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB19.TabIndex = 80
        Me.CmdSetPB19.Text = "设 置"
        Me.CmdSetPB19.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(325, 276)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(11, 12)
        Me.Label98.TabIndex = 79
        Me.Label98.Text = "%"
        '
        'TxtPB19
        '
        Me.TxtPB19.Location = New System.Drawing.Point(267, 273)
        Me.TxtPB19.Name = "TxtPB19"
        Me.TxtPB19.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB19.TabIndex = 78
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(223, 276)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(47, 12)
        Me.Label99.TabIndex = 77
        Me.Label99.Text = "第19路:"
        '
        'CmdSetPB18
        '
        Me.CmdSetPB18.Location = New System.Drawing.Point(342, 240)
        Me.CmdSetPB18.Name = "CmdSetPB18"
        Me.CmdSetPB18.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB18.TabIndex = 76
        Me.CmdSetPB18.Text = "设 置"
        Me.CmdSetPB18.UseVisualStyleBackColor = True
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(325, 245)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(11, 12)
        Me.Label100.TabIndex = 75
        Me.Label100.Text = "%"
        '
        'TxtPB18
        '
        Me.TxtPB18.Location = New System.Drawing.Point(267, 242)
        Me.TxtPB18.Name = "TxtPB18"
        Me.TxtPB18.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB18.TabIndex = 74
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(223, 245)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(47, 12)
        Me.Label101.TabIndex = 73
        Me.Label101.Text = "第18路:"
        '
        'CmdSetPB17
        '
        Me.CmdSetPB17.Location = New System.Drawing.Point(342, 209)
        Me.CmdSetPB17.Name = "CmdSetPB17"
        Me.CmdSetPB17.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB17.TabIndex = 72
        Me.CmdSetPB17.Text = "设 置"
        Me.CmdSetPB17.UseVisualStyleBackColor = True
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(325, 214)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(11, 12)
        Me.Label102.TabIndex = 71
        Me.Label102.Text = "%"
        '
        'TxtPB17
        '
        Me.TxtPB17.Location = New System.Drawing.Point(267, 211)
        Me.TxtPB17.Name = "TxtPB17"
        Me.TxtPB17.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB17.TabIndex = 70
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(223, 214)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(47, 12)
        Me.Label103.TabIndex = 69
        Me.Label103.Text = "第17路:"
        '
        'CmdSetPB16
        '
        Me.CmdSetPB16.Location = New System.Drawing.Point(342, 178)
        Me.CmdSetPB16.Name = "CmdSetPB16"
        Me.CmdSetPB16.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB16.TabIndex = 68
        Me.CmdSetPB16.Text = "设 置"
        Me.CmdSetPB16.UseVisualStyleBackColor = True
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(325, 183)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(11, 12)
        Me.Label104.TabIndex = 67
        Me.Label104.Text = "%"
        '
        'TxtPB16
        '
        Me.TxtPB16.Location = New System.Drawing.Point(267, 180)
        Me.TxtPB16.Name = "TxtPB16"
        Me.TxtPB16.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB16.TabIndex = 66
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(223, 183)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(47, 12)
        Me.Label105.TabIndex = 65
        Me.Label105.Text = "第16路:"
        '
        'CmdSetPB15
        '
        Me.CmdSetPB15.Location = New System.Drawing.Point(342, 147)
        Me.CmdSetPB15.Name = "CmdSetPB15"
        Me.CmdSetPB15.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB15.TabIndex = 64
        Me.CmdSetPB15.Text = "设 置"
        Me.CmdSetPB15.UseVisualStyleBackColor = True
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(325, 152)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(11, 12)
        Me.Label106.TabIndex = 63
        Me.Label106.Text = "%"
        '
        'TxtPB15
        '
        Me.TxtPB15.Location = New System.Drawing.Point(267, 149)
        Me.TxtPB15.Name = "TxtPB15"
        Me.TxtPB15.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB15.TabIndex = 62
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(223, 152)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(47, 12)
        Me.Label107.TabIndex = 61
        Me.Label107.Text = "第15路:"
        '
        'CmdSetPB14
        '
        Me.CmdSetPB14.Location = New System.Drawing.Point(342, 116)
        Me.CmdSetPB14.Name = "CmdSetPB14"
        Me.CmdSetPB14.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB14.TabIndex = 60
        Me.CmdSetPB14.Text = "设 置"
        Me.CmdSetPB14.UseVisualStyleBackColor = True
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(325, 121)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(11, 12)
        Me.Label108.TabIndex = 59
        Me.Label108.Text = "%"
        '
        'TxtPB14
        '
        Me.TxtPB14.Location = New System.Drawing.Point(267, 118)
        Me.TxtPB14.Name = "TxtPB14"
        Me.TxtPB14.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB14.TabIndex = 58
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(223, 121)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(47, 12)
        Me.Label109.TabIndex = 57
        Me.Label109.Text = "第14路:"
        '
        'CmdSetPB13
        '
        Me.CmdSetPB13.Location = New System.Drawing.Point(342, 85)
        Me.CmdSetPB13.Name = "CmdSetPB13"
        Me.CmdSetPB13.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB13.TabIndex = 56
        Me.CmdSetPB13.Text = "设 置"
        Me.CmdSetPB13.UseVisualStyleBackColor = True
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(325, 90)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(11, 12)
        Me.Label110.TabIndex = 55
        Me.Label110.Text = "%"
        '
        'TxtPB13
        '
        Me.TxtPB13.Location = New System.Drawing.Point(267, 87)
        Me.TxtPB13.Name = "TxtPB13"
        Me.TxtPB13.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB13.TabIndex = 54
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(223, 90)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(47, 12)
        Me.Label111.TabIndex = 53
        Me.Label111.Text = "第13路:"
        '
        'CmdSetPB12
        '
        Me.CmdSetPB12.Location = New System.Drawing.Point(136, 426)
        Me.CmdSetPB12.Name = "CmdSetPB12"
        Me.CmdSetPB12.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB12.TabIndex = 52
        Me.CmdSetPB12.Text = "设 置"
        Me.CmdSetPB12.UseVisualStyleBackColor = True
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(119, 431)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(11, 12)
        Me.Label86.TabIndex = 51
        Me.Label86.Text = "%"
        '
        'TxtPB12
        '
        Me.TxtPB12.Location = New System.Drawing.Point(61, 428)
        Me.TxtPB12.Name = "TxtPB12"
        Me.TxtPB12.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB12.TabIndex = 50
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(17, 431)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(47, 12)
        Me.Label87.TabIndex = 49
        Me.Label87.Text = "第12路:"
        '
        'CmdSetPB11
        '
        Me.CmdSetPB11.Location = New System.Drawing.Point(136, 395)
        Me.CmdSetPB11.Name = "CmdSetPB11"
        Me.CmdSetPB11.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB11.TabIndex = 48
        Me.CmdSetPB11.Text = "设 置"
        Me.CmdSetPB11.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(119, 400)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(11, 12)
        Me.Label84.TabIndex = 47
        Me.Label84.Text = "%"
        '
        'TxtPB11
        '
        Me.TxtPB11.Location = New System.Drawing.Point(61, 397)
        Me.TxtPB11.Name = "TxtPB11"
        Me.TxtPB11.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB11.TabIndex = 46
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(17, 400)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(47, 12)
        Me.Label85.TabIndex = 45
        Me.Label85.Text = "第11路:"
        '
        'CmdSetPB10
        '
        Me.CmdSetPB10.Location = New System.Drawing.Point(136, 364)
        Me.CmdSetPB10.Name = "CmdSetPB10"
        Me.CmdSetPB10.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB10.TabIndex = 44
        Me.CmdSetPB10.Text = "设 置"
        Me.CmdSetPB10.UseVisualStyleBackColor = True
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(119, 369)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(11, 12)
        Me.Label82.TabIndex = 43
        Me.Label82.Text = "%"
        '
        'TxtPB10
        '
        Me.TxtPB10.Location = New System.Drawing.Point(61, 366)
        Me.TxtPB10.Name = "TxtPB10"
        Me.TxtPB10.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB10.TabIndex = 42
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(17, 369)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(47, 12)
        Me.Label83.TabIndex = 41
        Me.Label83.Text = "第10路:"
        '
        'CmdSetPB9
        '
        Me.CmdSetPB9.Location = New System.Drawing.Point(136, 333)
        Me.CmdSetPB9.Name = "CmdSetPB9"
        Me.CmdSetPB9.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB9.TabIndex = 40
        Me.CmdSetPB9.Text = "设 置"
        Me.CmdSetPB9.UseVisualStyleBackColor = True
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(119, 338)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(11, 12)
        Me.Label80.TabIndex = 39
        Me.Label80.Text = "%"
        '
        'TxtPB9
        '
        Me.TxtPB9.Location = New System.Drawing.Point(61, 335)
        Me.TxtPB9.Name = "TxtPB9"
        Me.TxtPB9.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB9.TabIndex = 38
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(23, 338)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(41, 12)
        Me.Label81.TabIndex = 37
        Me.Label81.Text = "第9路:"
        '
        'CmdSetPB8
        '
        Me.CmdSetPB8.Location = New System.Drawing.Point(136, 302)
        Me.CmdSetPB8.Name = "CmdSetPB8"
        Me.CmdSetPB8.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB8.TabIndex = 36
        Me.CmdSetPB8.Text = "设 置"
        Me.CmdSetPB8.UseVisualStyleBackColor = True
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(119, 307)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(11, 12)
        Me.Label78.TabIndex = 35
        Me.Label78.Text = "%"
        '
        'TxtPB8
        '
        Me.TxtPB8.Location = New System.Drawing.Point(61, 304)
        Me.TxtPB8.Name = "TxtPB8"
        Me.TxtPB8.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB8.TabIndex = 34
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(23, 307)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(41, 12)
        Me.Label79.TabIndex = 33
        Me.Label79.Text = "第8路:"
        '
        'CmdSetPB7
        '
        Me.CmdSetPB7.Location = New System.Drawing.Point(136, 271)
        Me.CmdSetPB7.Name = "CmdSetPB7"
        Me.CmdSetPB7.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB7.TabIndex = 32
        Me.CmdSetPB7.Text = "设 置"
        Me.CmdSetPB7.UseVisualStyleBackColor = True
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(119, 276)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(11, 12)
        Me.Label75.TabIndex = 31
        Me.Label75.Text = "%"
        '
        'TxtPB7
        '
        Me.TxtPB7.Location = New System.Drawing.Point(61, 273)
        Me.TxtPB7.Name = "TxtPB7"
        Me.TxtPB7.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB7.TabIndex = 30
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(23, 276)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(41, 12)
        Me.Label77.TabIndex = 29
        Me.Label77.Text = "第7路:"
        '
        'CmdSetPB6
        '
        Me.CmdSetPB6.Location = New System.Drawing.Point(136, 240)
        Me.CmdSetPB6.Name = "CmdSetPB6"
        Me.CmdSetPB6.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB6.TabIndex = 28
        Me.CmdSetPB6.Text = "设 置"
        Me.CmdSetPB6.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(119, 245)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(11, 12)
        Me.Label73.TabIndex = 27
        Me.Label73.Text = "%"
        '
        'TxtPB6
        '
        Me.TxtPB6.Location = New System.Drawing.Point(61, 242)
        Me.TxtPB6.Name = "TxtPB6"
        Me.TxtPB6.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB6.TabIndex = 26
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(23, 245)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(41, 12)
        Me.Label74.TabIndex = 25
        Me.Label74.Text = "第6路:"
        '
        'CmdSetPB5
        '
        Me.CmdSetPB5.Location = New System.Drawing.Point(136, 209)
        Me.CmdSetPB5.Name = "CmdSetPB5"
        Me.CmdSetPB5.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB5.TabIndex = 24
        Me.CmdSetPB5.Text = "设 置"
        Me.CmdSetPB5.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(119, 214)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(11, 12)
        Me.Label71.TabIndex = 23
        Me.Label71.Text = "%"
        '
        'TxtPB5
        '
        Me.TxtPB5.Location = New System.Drawing.Point(61, 211)
        Me.TxtPB5.Name = "TxtPB5"
        Me.TxtPB5.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB5.TabIndex = 22
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(23, 214)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(41, 12)
        Me.Label72.TabIndex = 21
        Me.Label72.Text = "第5路:"
        '
        'CmdSetPB4
        '
        Me.CmdSetPB4.Location = New System.Drawing.Point(136, 178)
        Me.CmdSetPB4.Name = "CmdSetPB4"
        Me.CmdSetPB4.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB4.TabIndex = 20
        Me.CmdSetPB4.Text = "设 置"
        Me.CmdSetPB4.UseVisualStyleBackColor = True
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(119, 183)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(11, 12)
        Me.Label69.TabIndex = 19
        Me.Label69.Text = "%"
        '
        'TxtPB4
        '
        Me.TxtPB4.Location = New System.Drawing.Point(61, 180)
        Me.TxtPB4.Name = "TxtPB4"
        Me.TxtPB4.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB4.TabIndex = 18
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(23, 183)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(41, 12)
        Me.Label70.TabIndex = 17
        Me.Label70.Text = "第4路:"
        '
        'CmdSetPB3
        '
        Me.CmdSetPB3.Location = New System.Drawing.Point(136, 147)
        Me.CmdSetPB3.Name = "CmdSetPB3"
        Me.CmdSetPB3.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB3.TabIndex = 16
        Me.CmdSetPB3.Text = "设 置"
        Me.CmdSetPB3.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(119, 152)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(11, 12)
        Me.Label67.TabIndex = 15
        Me.Label67.Text = "%"
        '
        'TxtPB3
        '
        Me.TxtPB3.Location = New System.Drawing.Point(61, 149)
        Me.TxtPB3.Name = "TxtPB3"
        Me.TxtPB3.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB3.TabIndex = 14
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(23, 152)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(41, 12)
        Me.Label68.TabIndex = 13
        Me.Label68.Text = "第3路:"
        '
        'CmdSetPB2
        '
        Me.CmdSetPB2.Location = New System.Drawing.Point(136, 116)
        Me.CmdSetPB2.Name = "CmdSetPB2"
        Me.CmdSetPB2.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB2.TabIndex = 12
        Me.CmdSetPB2.Text = "设 置"
        Me.CmdSetPB2.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(119, 121)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(11, 12)
        Me.Label65.TabIndex = 11
        Me.Label65.Text = "%"
        '
        'TxtPB2
        '
        Me.TxtPB2.Location = New System.Drawing.Point(61, 118)
        Me.TxtPB2.Name = "TxtPB2"
        Me.TxtPB2.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB2.TabIndex = 10
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(23, 121)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(41, 12)
        Me.Label66.TabIndex = 9
        Me.Label66.Text = "第2路:"
        '
        'CmdSetPB1
        '
        Me.CmdSetPB1.Location = New System.Drawing.Point(136, 85)
        Me.CmdSetPB1.Name = "CmdSetPB1"
        Me.CmdSetPB1.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetPB1.TabIndex = 8
        Me.CmdSetPB1.Text = "设 置"
        Me.CmdSetPB1.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(119, 90)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(11, 12)
        Me.Label63.TabIndex = 7
        Me.Label63.Text = "%"
        '
        'TxtPB1
        '
        Me.TxtPB1.Location = New System.Drawing.Point(61, 87)
        Me.TxtPB1.Name = "TxtPB1"
        Me.TxtPB1.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB1.TabIndex = 6
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(23, 90)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(41, 12)
        Me.Label64.TabIndex = 5
        Me.Label64.Text = "第1路:"
        '
        'CmdSetZero_PB
        '
        Me.CmdSetZero_PB.Location = New System.Drawing.Point(315, 29)
        Me.CmdSetZero_PB.Name = "CmdSetZero_PB"
        Me.CmdSetZero_PB.Size = New System.Drawing.Size(51, 22)
        Me.CmdSetZero_PB.TabIndex = 4
        Me.CmdSetZero_PB.Text = "设 置"
        Me.CmdSetZero_PB.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(298, 32)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(11, 12)
        Me.Label62.TabIndex = 3
        Me.Label62.Text = "%"
        '
        'TxtPB0
        '
        Me.TxtPB0.Location = New System.Drawing.Point(240, 29)
        Me.TxtPB0.Name = "TxtPB0"
        Me.TxtPB0.Size = New System.Drawing.Size(52, 21)
        Me.TxtPB0.TabIndex = 2
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(159, 32)
        Me.Label61.Name = "Label61"
    End Sub

End Class
