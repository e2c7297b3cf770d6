Partial Class FrmZhzj
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        '
        'txtIexceed39
        '
        Me.txtIexceed39.Location = New System.Drawing.Point(593, 17)
        Me.txtIexceed39.Name = "txtIexceed39"
        Me.txtIexceed39.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed39.TabIndex = 83
        Me.txtIexceed39.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(520, 21)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(77, 12)
        Me.Label99.TabIndex = 82
        Me.Label99.Text = "第40路阈值："
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(475, 239)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(11, 12)
        Me.Label84.TabIndex = 81
        Me.Label84.Text = "A"
        '
        'txtIexceed33
        '
        Me.txtIexceed33.Location = New System.Drawing.Point(422, 234)
        Me.txtIexceed33.Name = "txtIexceed33"
        Me.txtIexceed33.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed33.TabIndex = 80
        Me.txtIexceed33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(349, 238)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(77, 12)
        Me.Label85.TabIndex = 79
        Me.Label85.Text = "第34路阈值："
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(475, 207)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(11, 12)
        Me.Label86.TabIndex = 78
        Me.Label86.Text = "A"
        '
        'txtIexceed32
        '
        Me.txtIexceed32.Location = New System.Drawing.Point(422, 204)
        Me.txtIexceed32.Name = "txtIexceed32"
        Me.txtIexceed32.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed32.TabIndex = 77
        Me.txtIexceed32.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(349, 207)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(77, 12)
        Me.Label87.TabIndex = 76
        Me.Label87.Text = "第33路阈值："
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(475, 177)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(11, 12)
        Me.Label88.TabIndex = 75
        Me.Label88.Text = "A"
        '
        'txtIexceed31
        '
        Me.txtIexceed31.Location = New System.Drawing.Point(422, 172)
        Me.txtIexceed31.Name = "txtIexceed31"
        Me.txtIexceed31.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed31.TabIndex = 74
        Me.txtIexceed31.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(349, 176)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(77, 12)
        Me.Label89.TabIndex = 73
        Me.Label89.Text = "第32路阈值："
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(475, 147)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(11, 12)
        Me.Label90.TabIndex = 72
        Me.Label90.Text = "A"
        '
        'txtIexceed30
        '
        Me.txtIexceed30.Location = New System.Drawing.Point(422, 141)
        Me.txtIexceed30.Name = "txtIexceed30"
        Me.txtIexceed30.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed30.TabIndex = 71
        Me.txtIexceed30.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(349, 145)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(77, 12)
        Me.Label91.TabIndex = 70
        Me.Label91.Text = "第31路阈值："
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(475, 115)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(11, 12)
        Me.Label76.TabIndex = 69
        Me.Label76.Text = "A"
        '
        'txtIexceed29
        '
        Me.txtIexceed29.Location = New System.Drawing.Point(422, 110)
        Me.txtIexceed29.Name = "txtIexceed29"
        Me.txtIexceed29.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed29.TabIndex = 68
        Me.txtIexceed29.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(349, 114)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(77, 12)
        Me.Label77.TabIndex = 67
        Me.Label77.Text = "第30路阈值："
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(475, 82)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(11, 12)
        Me.Label78.TabIndex = 66
        Me.Label78.Text = "A"
        '
        'txtIexceed28
        '
        Me.txtIexceed28.Location = New System.Drawing.Point(422, 77)
        Me.txtIexceed28.Name = "txtIexceed28"
        Me.txtIexceed28.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed28.TabIndex = 65
        Me.txtIexceed28.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(349, 83)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(77, 12)
        Me.Label79.TabIndex = 64
        Me.Label79.Text = "第29路阈值："
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(475, 52)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(11, 12)
        Me.Label80.TabIndex = 63
        Me.Label80.Text = "A"
        '
        'txtIexceed27
        '
        Me.txtIexceed27.Location = New System.Drawing.Point(422, 47)
        Me.txtIexceed27.Name = "txtIexceed27"
        Me.txtIexceed27.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed27.TabIndex = 62
        Me.txtIexceed27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(349, 52)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(77, 12)
        Me.Label81.TabIndex = 61
        Me.Label81.Text = "第28路阈值："
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(475, 22)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(11, 12)
        Me.Label82.TabIndex = 60
        Me.Label82.Text = "A"
        '
        'txtIexceed26
        '
        Me.txtIexceed26.Location = New System.Drawing.Point(422, 17)
        Me.txtIexceed26.Name = "txtIexceed26"
        Me.txtIexceed26.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed26.TabIndex = 59
        Me.txtIexceed26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(349, 21)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(77, 12)
        Me.Label83.TabIndex = 58
        Me.Label83.Text = "第27路阈值："
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(304, 239)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(11, 12)
        Me.Label68.TabIndex = 57
        Me.Label68.Text = "A"
        '
        'txtIexceed20
        '
        Me.txtIexceed20.Location = New System.Drawing.Point(251, 234)
        Me.txtIexceed20.Name = "txtIexceed20"
        Me.txtIexceed20.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed20.TabIndex = 56
        Me.txtIexceed20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(178, 238)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(77, 12)
        Me.Label69.TabIndex = 55
        Me.Label69.Text = "第21路阈值："
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(304, 207)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(11, 12)
        Me.Label70.TabIndex = 54
        Me.Label70.Text = "A"
        '
        'txtIexceed19
        '
        Me.txtIexceed19.Location = New System.Drawing.Point(251, 204)
        Me.txtIexceed19.Name = "txtIexceed19"
        Me.txtIexceed19.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed19.TabIndex = 53
        Me.txtIexceed19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(178, 207)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(77, 12)
        Me.Label71.TabIndex = 52
        Me.Label71.Text = "第20路阈值："
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(304, 177)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(11, 12)
        Me.Label72.TabIndex = 51
        Me.Label72.Text = "A"
        '
        'txtIexceed18
        '
        Me.txtIexceed18.Location = New System.Drawing.Point(251, 172)
        Me.txtIexceed18.Name = "txtIexceed18"
        Me.txtIexceed18.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed18.TabIndex = 50
        Me.txtIexceed18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(178, 176)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(77, 12)
        Me.Label73.TabIndex = 49
        Me.Label73.Text = "第19路阈值："
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(304, 147)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(11, 12)
        Me.Label74.TabIndex = 48
        Me.Label74.Text = "A"
        '
        'txtIexceed17
        '
        Me.txtIexceed17.Location = New System.Drawing.Point(251, 141)
        Me.txtIexceed17.Name = "txtIexceed17"
        Me.txtIexceed17.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed17.TabIndex = 47
        Me.txtIexceed17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(178, 145)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(77, 12)
        Me.Label75.TabIndex = 46
        Me.Label75.Text = "第18路阈值："
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(304, 115)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(11, 12)
        Me.Label46.TabIndex = 45
        Me.Label46.Text = "A"
        '
        'txtIexceed16
        '
        Me.txtIexceed16.Location = New System.Drawing.Point(251, 110)
        Me.txtIexceed16.Name = "txtIexceed16"
        Me.txtIexceed16.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed16.TabIndex = 44
        Me.txtIexceed16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(178, 114)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(77, 12)
        Me.Label47.TabIndex = 43
        Me.Label47.Text = "第17路阈值："
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(304, 82)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(11, 12)
        Me.Label48.TabIndex = 42
        Me.Label48.Text = "A"
        '
        'txtIexceed15
        '
        Me.txtIexceed15.Location = New System.Drawing.Point(251, 77)
        Me.txtIexceed15.Name = "txtIexceed15"
        Me.txtIexceed15.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed15.TabIndex = 41
        Me.txtIexceed15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(178, 83)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(77, 12)
        Me.Label56.TabIndex = 40
        Me.Label56.Text = "第16路阈值："
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(304, 52)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(11, 12)
        Me.Label58.TabIndex = 39
        Me.Label58.Text = "A"
        '
        'txtIexceed14
        '
        Me.txtIexceed14.Location = New System.Drawing.Point(251, 47)
        Me.txtIexceed14.Name = "txtIexceed14"
        Me.txtIexceed14.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed14.TabIndex = 38
        Me.txtIexceed14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(178, 52)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(77, 12)
        Me.Label60.TabIndex = 37
        Me.Label60.Text = "第15路阈值："
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(304, 22)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(11, 12)
        Me.Label66.TabIndex = 36
        Me.Label66.Text = "A"
        '
        'txtIexceed13
        '
        Me.txtIexceed13.Location = New System.Drawing.Point(251, 17)
        Me.txtIexceed13.Name = "txtIexceed13"
        Me.txtIexceed13.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed13.TabIndex = 35
        Me.txtIexceed13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(178, 21)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(77, 12)
        Me.Label67.TabIndex = 34
        Me.Label67.Text = "第14路阈值："
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(134, 239)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(11, 12)
        Me.Label34.TabIndex = 33
        Me.Label34.Text = "A"
        '
        'txtIexceed7
        '
        Me.txtIexceed7.Location = New System.Drawing.Point(80, 234)
        Me.txtIexceed7.Name = "txtIexceed7"
        Me.txtIexceed7.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed7.TabIndex = 32
        Me.txtIexceed7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(7, 238)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(77, 12)
        Me.Label36.TabIndex = 31
        Me.Label36.Text = "第08路阈值："
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(134, 207)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(11, 12)
        Me.Label37.TabIndex = 30
        Me.Label37.Text = "A"
        '
        'txtIexceed6
        '
        Me.txtIexceed6.Location = New System.Drawing.Point(80, 204)
        Me.txtIexceed6.Name = "txtIexceed6"
        Me.txtIexceed6.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed6.TabIndex = 29
        Me.txtIexceed6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(7, 207)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(77, 12)
        Me.Label38.TabIndex = 28
        Me.Label38.Text = "第07路阈值："
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(134, 177)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(11, 12)
        Me.Label39.TabIndex = 27
        Me.Label39.Text = "A"
        '
        'txtIexceed5
        '
        Me.txtIexceed5.Location = New System.Drawing.Point(80, 172)
        Me.txtIexceed5.Name = "txtIexceed5"
        Me.txtIexceed5.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed5.TabIndex = 26
        Me.txtIexceed5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(7, 176)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(71, 12)
        Me.Label43.TabIndex = 25
        Me.Label43.Text = "第6路阈值："
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(134, 147)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(11, 12)
        Me.Label44.TabIndex = 24
        Me.Label44.Text = "A"
        '
        'txtIexceed4
        '
        Me.txtIexceed4.Location = New System.Drawing.Point(80, 141)
        Me.txtIexceed4.Name = "txtIexceed4"
        Me.txtIexceed4.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed4.TabIndex = 23
        Me.txtIexceed4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(7, 145)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(77, 12)
        Me.Label45.TabIndex = 22
        Me.Label45.Text = "第05路阈值："
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(134, 115)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(11, 12)
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "A"
        '
        'txtIexceed3
        '
        Me.txtIexceed3.Location = New System.Drawing.Point(80, 110)
        Me.txtIexceed3.Name = "txtIexceed3"
        Me.txtIexceed3.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed3.TabIndex = 20
        Me.txtIexceed3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(7, 114)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(77, 12)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "第04路阈值："
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(134, 82)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(11, 12)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "A"
        '
        'txtIexceed2
        '
        Me.txtIexceed2.Location = New System.Drawing.Point(80, 77)
        Me.txtIexceed2.Name = "txtIexceed2"
        Me.txtIexceed2.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed2.TabIndex = 17
        Me.txtIexceed2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(7, 83)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(77, 12)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "第03路阈值："
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(134, 52)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(11, 12)
        Me.Label24.TabIndex = 15
        Me.Label24.Text = "A"
        '
        'txtIexceed1
        '
        Me.txtIexceed1.Location = New System.Drawing.Point(80, 47)
        Me.txtIexceed1.Name = "txtIexceed1"
        Me.txtIexceed1.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed1.TabIndex = 14
        Me.txtIexceed1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 52)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(77, 12)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = "第02路阈值："
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(134, 22)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(11, 12)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "A"
        '
        'txtIexceed0
        '
        Me.txtIexceed0.Location = New System.Drawing.Point(80, 17)
        Me.txtIexceed0.Name = "txtIexceed0"
        Me.txtIexceed0.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed0.TabIndex = 11
        Me.txtIexceed0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(7, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 12)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "第01路阈值："
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(882, 508)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "参数采集"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Location = New System.Drawing.Point(6, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(859, 495)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.LvAlarm)
        Me.TabPage4.Controls.Add(Me.LblDN)
        Me.TabPage4.Controls.Add(Me.LvSwit)
        Me.TabPage4.Controls.Add(Me.BtnManual)
        Me.TabPage4.Controls.Add(Me.LblDCS)
        Me.TabPage4.Controls.Add(Me.LvComm)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(851, 470)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "实时状态数据"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(565, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 12)
        Me.Label4.TabIndex = 119
        Me.Label4.Text = "电表开关状态信息："
        '
        'LvAlarm
        '
        Me.LvAlarm.BackColor = System.Drawing.Color.White
        Me.LvAlarm.FullRowSelect = True
        Me.LvAlarm.GridLines = True
        Me.LvAlarm.Location = New System.Drawing.Point(286, 29)
        Me.LvAlarm.Name = "LvAlarm"
        Me.LvAlarm.Size = New System.Drawing.Size(264, 403)
        Me.LvAlarm.TabIndex = 118
        Me.LvAlarm.UseCompatibleStateImageBehavior = False
        Me.LvAlarm.View = System.Windows.Forms.View.Details
        '
        'LblDN
        '
        Me.LblDN.AutoSize = True
        Me.LblDN.Location = New System.Drawing.Point(289, 14)
        Me.LblDN.Name = "LblDN"
        Me.LblDN.Size = New System.Drawing.Size(113, 12)
        Me.LblDN.TabIndex = 117
        Me.LblDN.Text = "电表报警状态信息："
        '
        'LvSwit
        '
        Me.LvSwit.BackColor = System.Drawing.Color.White
        Me.LvSwit.FullRowSelect = True
        Me.LvSwit.GridLines = True
        Me.LvSwit.Location = New System.Drawing.Point(564, 29)
        Me.LvSwit.Name = "LvSwit"
        Me.LvSwit.Size = New System.Drawing.Size(264, 403)
        Me.LvSwit.TabIndex = 116
        Me.LvSwit.UseCompatibleStateImageBehavior = False
        Me.LvSwit.View = System.Windows.Forms.View.Details
        '
        'BtnManual
        '
        Me.BtnManual.Location = New System.Drawing.Point(360, 435)
        Me.BtnManual.Name = "BtnManual"
        Me.BtnManual.Size = New System.Drawing.Size(116, 29)
        Me.BtnManual.TabIndex = 114
        Me.BtnManual.Text = "读取实时状态数据"
        Me.BtnManual.UseVisualStyleBackColor = True
        '
        'LblDCS
        '
        Me.LblDCS.AutoSize = True
        Me.LblDCS.Location = New System.Drawing.Point(6, 14)
        Me.LblDCS.Name = "LblDCS"
        Me.LblDCS.Size = New System.Drawing.Size(113, 12)
        Me.LblDCS.TabIndex = 17
        Me.LblDCS.Text = "电表通讯状态信息："
        '
        'LvComm
        '
        Me.LvComm.BackColor = System.Drawing.Color.White
        Me.LvComm.FullRowSelect = True
        Me.LvComm.GridLines = True
        Me.LvComm.Location = New System.Drawing.Point(6, 29)
        Me.LvComm.Name = "LvComm"
        Me.LvComm.Size = New System.Drawing.Size(264, 403)
        Me.LvComm.TabIndex = 12
        Me.LvComm.UseCompatibleStateImageBehavior = False
        Me.LvComm.View = System.Windows.Forms.View.Details
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage6.Controls.Add(Me.GrBC)
        Me.TabPage6.Controls.Add(Me.GrBB)
        Me.TabPage6.Controls.Add(Me.GrBA)
        Me.TabPage6.Controls.Add(Me.GrBZ)
        Me.TabPage6.Controls.Add(Me.GroupBox10)
        Me.TabPage6.Controls.Add(Me.GroupBox14)
        Me.TabPage6.Controls.Add(Me.GroupBox15)
        Me.TabPage6.Controls.Add(Me.GroupBox16)
        Me.TabPage6.Controls.Add(Me.GroupBox19)
        Me.TabPage6.Controls.Add(Me.GroupBox20)
        Me.TabPage6.Controls.Add(Me.CmbNoSelect)
        Me.TabPage6.Controls.Add(Me.BtnReadRealData)
        Me.TabPage6.Controls.Add(Me.LblSJDCS)
        Me.TabPage6.Location = New System.Drawing.Point(4, 21)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(851, 470)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "实时瞬时数据"
        '
        'GrBC
        '
        Me.GrBC.Controls.Add(Me.Label220)
        Me.GrBC.Controls.Add(Me.TxtCE24)
        Me.GrBC.Controls.Add(Me.Label221)
        Me.GrBC.Controls.Add(Me.TxtCE23)
        Me.GrBC.Controls.Add(Me.Label222)
        Me.GrBC.Controls.Add(Me.TxtCE22)
        Me.GrBC.Controls.Add(Me.Label223)
        Me.GrBC.Controls.Add(Me.TxtCE21)
        Me.GrBC.Controls.Add(Me.Label224)
        Me.GrBC.Controls.Add(Me.Label225)
        Me.GrBC.Controls.Add(Me.Label226)
        Me.GrBC.Controls.Add(Me.Label227)
        Me.GrBC.ForeColor = System.Drawing.Color.Red
        Me.GrBC.Location = New System.Drawing.Point(109, 371)
        Me.GrBC.Name = "GrBC"
        Me.GrBC.Size = New System.Drawing.Size(698, 50)
        Me.GrBC.TabIndex = 331
        Me.GrBC.TabStop = False
        Me.GrBC.Text = "C相电能数据"
        '
        'Label220
        '
        Me.Label220.AutoSize = True
        Me.Label220.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label220.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label220.Location = New System.Drawing.Point(645, 23)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(39, 15)
        Me.Label220.TabIndex = 311
        Me.Label220.Text = "kvarh"
        '
        'TxtCE24
        '
        Me.TxtCE24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCE24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCE24.Location = New System.Drawing.Point(553, 20)
        Me.TxtCE24.Name = "TxtCE24"
        Me.TxtCE24.ReadOnly = True
        Me.TxtCE24.Size = New System.Drawing.Size(92, 21)
        Me.TxtCE24.TabIndex = 310
        Me.TxtCE24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label221.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label221.Location = New System.Drawing.Point(517, 23)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(30, 15)
        Me.Label221.TabIndex = 309
        Me.Label221.Text = "EQ-:"
        '
        'TxtCE23
        '
        Me.TxtCE23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCE23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCE23.Location = New System.Drawing.Point(380, 20)
        Me.TxtCE23.Name = "TxtCE23"
        Me.TxtCE23.ReadOnly = True
        Me.TxtCE23.Size = New System.Drawing.Size(93, 21)
        Me.TxtCE23.TabIndex = 307
        Me.TxtCE23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label222.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label222.Location = New System.Drawing.Point(342, 23)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(33, 15)
        Me.Label222.TabIndex = 306
        Me.Label222.Text = "EQ+:"
        '
        'TxtCE22
        '
        Me.TxtCE22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCE22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCE22.Location = New System.Drawing.Point(209, 20)
        Me.TxtCE22.Name = "TxtCE22"
        Me.TxtCE22.ReadOnly = True
        Me.TxtCE22.Size = New System.Drawing.Size(92, 21)
        Me.TxtCE22.TabIndex = 304
        Me.TxtCE22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label223.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label223.Location = New System.Drawing.Point(172, 23)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(29, 15)
        Me.Label223.TabIndex = 303
        Me.Label223.Text = "EP-:"
        '
        'TxtCE21
        '
        Me.TxtCE21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtCE21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCE21.Location = New System.Drawing.Point(41, 20)
        Me.TxtCE21.Name = "TxtCE21"
        Me.TxtCE21.ReadOnly = True
        Me.TxtCE21.Size = New System.Drawing.Size(93, 21)
        Me.TxtCE21.TabIndex = 301
        Me.TxtCE21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label224.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label224.Location = New System.Drawing.Point(3, 23)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(32, 15)
        Me.Label224.TabIndex = 300
        Me.Label224.Text = "EP+:"
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label225.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label225.Location = New System.Drawing.Point(133, 23)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(33, 15)
        Me.Label225.TabIndex = 302
        Me.Label225.Text = "kWh"
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label226.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label226.Location = New System.Drawing.Point(306, 23)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(33, 15)
        Me.Label226.TabIndex = 305
        Me.Label226.Text = "kWh"
        '
        'Label227
        '
        Me.Label227.AutoSize = True
        Me.Label227.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label227.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label227.Location = New System.Drawing.Point(475, 23)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(39, 15)
        Me.Label227.TabIndex = 308
        Me.Label227.Text = "kvarh"
        '
        'GrBB
        '
        Me.GrBB.Controls.Add(Me.Label212)
        Me.GrBB.Controls.Add(Me.TxtBE20)
        Me.GrBB.Controls.Add(Me.Label213)
        Me.GrBB.Controls.Add(Me.TxtBE19)
        Me.GrBB.Controls.Add(Me.Label214)
        Me.GrBB.Controls.Add(Me.TxtBE18)
        Me.GrBB.Controls.Add(Me.Label215)
        Me.GrBB.Controls.Add(Me.TxtBE17)
        Me.GrBB.Controls.Add(Me.Label216)
        Me.GrBB.Controls.Add(Me.Label217)
        Me.GrBB.Controls.Add(Me.Label218)
        Me.GrBB.Controls.Add(Me.Label219)
        Me.GrBB.ForeColor = System.Drawing.Color.Red
        Me.GrBB.Location = New System.Drawing.Point(111, 309)
        Me.GrBB.Name = "GrBB"
        Me.GrBB.Size = New System.Drawing.Size(698, 50)
        Me.GrBB.TabIndex = 330
        Me.GrBB.TabStop = False
        Me.GrBB.Text = "B相电能数据"
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label212.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label212.Location = New System.Drawing.Point(645, 23)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(39, 15)
        Me.Label212.TabIndex = 311
        Me.Label212.Text = "kvarh"
        '
        'TxtBE20
        '
        Me.TxtBE20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBE20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBE20.Location = New System.Drawing.Point(553, 20)
        Me.TxtBE20.Name = "TxtBE20"
        Me.TxtBE20.ReadOnly = True
        Me.TxtBE20.Size = New System.Drawing.Size(92, 21)
        Me.TxtBE20.TabIndex = 310
        Me.TxtBE20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label213.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label213.Location = New System.Drawing.Point(517, 23)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(30, 15)
        Me.Label213.TabIndex = 309
        Me.Label213.Text = "EQ-:"
        '
        'TxtBE19
        '
        Me.TxtBE19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBE19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBE19.Location = New System.Drawing.Point(380, 20)
        Me.TxtBE19.Name = "TxtBE19"
        Me.TxtBE19.ReadOnly = True
        Me.TxtBE19.Size = New System.Drawing.Size(93, 21)
        Me.TxtBE19.TabIndex = 307
        Me.TxtBE19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label214.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label214.Location = New System.Drawing.Point(342, 23)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(33, 15)
        Me.Label214.TabIndex = 306
        Me.Label214.Text = "EQ+:"
        '
        'TxtBE18
        '
        Me.TxtBE18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBE18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBE18.Location = New System.Drawing.Point(209, 20)
        Me.TxtBE18.Name = "TxtBE18"
        Me.TxtBE18.ReadOnly = True
        Me.TxtBE18.Size = New System.Drawing.Size(92, 21)
        Me.TxtBE18.TabIndex = 304
        Me.TxtBE18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label215.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label215.Location = New System.Drawing.Point(172, 23)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(29, 15)
        Me.Label215.TabIndex = 303
        Me.Label215.Text = "EP-:"
        '
        'TxtBE17
        '
        Me.TxtBE17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtBE17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBE17.Location = New System.Drawing.Point(41, 20)
        Me.TxtBE17.Name = "TxtBE17"
        Me.TxtBE17.ReadOnly = True
        Me.TxtBE17.Size = New System.Drawing.Size(93, 21)
        Me.TxtBE17.TabIndex = 301
        Me.TxtBE17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label216.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label216.Location = New System.Drawing.Point(3, 23)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(32, 15)
        Me.Label216.TabIndex = 300
        Me.Label216.Text = "EP+:"
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label217.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label217.Location = New System.Drawing.Point(133, 23)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(33, 15)
        Me.Label217.TabIndex = 302
        Me.Label217.Text = "kWh"
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label218.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label218.Location = New System.Drawing.Point(306, 23)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(33, 15)
        Me.Label218.TabIndex = 305
        Me.Label218.Text = "kWh"
        '
        'Label219
        '
        Me.Label219.AutoSize = True
        Me.Label219.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label219.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label219.Location = New System.Drawing.Point(475, 23)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(39, 15)
        Me.Label219.TabIndex = 308
        Me.Label219.Text = "kvarh"
        '
        'GrBA
        '
        Me.GrBA.Controls.Add(Me.Label50)
        Me.GrBA.Controls.Add(Me.TxtAE16)
        Me.GrBA.Controls.Add(Me.Label179)
        Me.GrBA.Controls.Add(Me.TxtAE15)
        Me.GrBA.Controls.Add(Me.Label197)
        Me.GrBA.Controls.Add(Me.TxtAE14)
        Me.GrBA.Controls.Add(Me.Label198)
        Me.GrBA.Controls.Add(Me.TxtAE13)
        Me.GrBA.Controls.Add(Me.Label200)
        Me.GrBA.Controls.Add(Me.Label209)
        Me.GrBA.Controls.Add(Me.Label210)
        Me.GrBA.Controls.Add(Me.Label211)
        Me.GrBA.ForeColor = System.Drawing.Color.Red
        Me.GrBA.Location = New System.Drawing.Point(111, 246)
        Me.GrBA.Name = "GrBA"
        Me.GrBA.Size = New System.Drawing.Size(698, 50)
        Me.GrBA.TabIndex = 329
        Me.GrBA.TabStop = False
        Me.GrBA.Text = "A相电能数据"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label50.Location = New System.Drawing.Point(645, 23)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(39, 15)
        Me.Label50.TabIndex = 311
        Me.Label50.Text = "kvarh"
        '
        'TxtAE16
        '
        Me.TxtAE16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtAE16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAE16.Location = New System.Drawing.Point(553, 20)
        Me.TxtAE16.Name = "TxtAE16"
        Me.TxtAE16.ReadOnly = True
        Me.TxtAE16.Size = New System.Drawing.Size(92, 21)
        Me.TxtAE16.TabIndex = 310
        Me.TxtAE16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label179.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label179.Location = New System.Drawing.Point(517, 23)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(30, 15)
        Me.Label179.TabIndex = 309
        Me.Label179.Text = "EQ-:"
        '
        'TxtAE15
        '
        Me.TxtAE15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtAE15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAE15.Location = New System.Drawing.Point(380, 20)
        Me.TxtAE15.Name = "TxtAE15"
        Me.TxtAE15.ReadOnly = True
        Me.TxtAE15.Size = New System.Drawing.Size(93, 21)
        Me.TxtAE15.TabIndex = 307
        Me.TxtAE15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label197.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label197.Location = New System.Drawing.Point(342, 23)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(33, 15)
        Me.Label197.TabIndex = 306
        Me.Label197.Text = "EQ+:"
        '
        'TxtAE14
        '
        Me.TxtAE14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtAE14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAE14.Location = New System.Drawing.Point(209, 20)
        Me.TxtAE14.Name = "TxtAE14"
        Me.TxtAE14.ReadOnly = True
        Me.TxtAE14.Size = New System.Drawing.Size(92, 21)
        Me.TxtAE14.TabIndex = 304
        Me.TxtAE14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label198.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label198.Location = New System.Drawing.Point(172, 23)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(29, 15)
        Me.Label198.TabIndex = 303
        Me.Label198.Text = "EP-:"
        '
        'TxtAE13
        '
        Me.TxtAE13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtAE13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAE13.Location = New System.Drawing.Point(41, 20)
        Me.TxtAE13.Name = "TxtAE13"
        Me.TxtAE13.ReadOnly = True
        Me.TxtAE13.Size = New System.Drawing.Size(93, 21)
        Me.TxtAE13.TabIndex = 301
        Me.TxtAE13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label200.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label200.Location = New System.Drawing.Point(3, 23)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(32, 15)
        Me.Label200.TabIndex = 300
        Me.Label200.Text = "EP+:"
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label209.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label209.Location = New System.Drawing.Point(133, 23)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(33, 15)
        Me.Label209.TabIndex = 302
        Me.Label209.Text = "kWh"
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label210.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label210.Location = New System.Drawing.Point(306, 23)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(33, 15)
        Me.Label210.TabIndex = 305
        Me.Label210.Text = "kWh"
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label211.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label211.Location = New System.Drawing.Point(475, 23)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(39, 15)
        Me.Label211.TabIndex = 308
        Me.Label211.Text = "kvarh"
        '
        'GrBZ
        '
        Me.GrBZ.Controls.Add(Me.Label180)
        Me.GrBZ.Controls.Add(Me.TxtZE12)
        Me.GrBZ.Controls.Add(Me.Label181)
        Me.GrBZ.Controls.Add(Me.TxtZE11)
    End Sub

End Class
