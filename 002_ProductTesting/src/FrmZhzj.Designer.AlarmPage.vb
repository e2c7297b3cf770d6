Partial Class FrmZhzj
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Me.GroupIexceed.Controls.Add(Me.Label159)
        Me.GroupIexceed.Controls.Add(Me.Label160)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed61)
        Me.GroupIexceed.Controls.Add(Me.Label161)
        Me.GroupIexceed.Controls.Add(Me.Label162)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed60)
        Me.GroupIexceed.Controls.Add(Me.Label163)
        Me.GroupIexceed.Controls.Add(Me.Label148)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed51)
        Me.GroupIexceed.Controls.Add(Me.Label149)
        Me.GroupIexceed.Controls.Add(Me.Label150)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed49)
        Me.GroupIexceed.Controls.Add(Me.Label151)
        Me.GroupIexceed.Controls.Add(Me.Label152)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed48)
        Me.GroupIexceed.Controls.Add(Me.Label153)
        Me.GroupIexceed.Controls.Add(Me.Label154)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed47)
        Me.GroupIexceed.Controls.Add(Me.Label155)
        Me.GroupIexceed.Controls.Add(Me.Label140)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed38)
        Me.GroupIexceed.Controls.Add(Me.Label141)
        Me.GroupIexceed.Controls.Add(Me.Label142)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed36)
        Me.GroupIexceed.Controls.Add(Me.Label143)
        Me.GroupIexceed.Controls.Add(Me.Label144)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed35)
        Me.GroupIexceed.Controls.Add(Me.Label145)
        Me.GroupIexceed.Controls.Add(Me.Label146)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed34)
        Me.GroupIexceed.Controls.Add(Me.Label147)
        Me.GroupIexceed.Controls.Add(Me.Label132)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed25)
        Me.GroupIexceed.Controls.Add(Me.Label133)
        Me.GroupIexceed.Controls.Add(Me.Label134)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed23)
        Me.GroupIexceed.Controls.Add(Me.Label135)
        Me.GroupIexceed.Controls.Add(Me.Label136)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed22)
        Me.GroupIexceed.Controls.Add(Me.Label137)
        Me.GroupIexceed.Controls.Add(Me.Label138)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed21)
        Me.GroupIexceed.Controls.Add(Me.Label139)
        Me.GroupIexceed.Controls.Add(Me.Label124)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed11)
        Me.GroupIexceed.Controls.Add(Me.Label125)
        Me.GroupIexceed.Controls.Add(Me.Label126)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed10)
        Me.GroupIexceed.Controls.Add(Me.Label127)
        Me.GroupIexceed.Controls.Add(Me.Label128)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed9)
        Me.GroupIexceed.Controls.Add(Me.Label129)
        Me.GroupIexceed.Controls.Add(Me.Label130)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed8)
        Me.GroupIexceed.Controls.Add(Me.Label131)
        Me.GroupIexceed.Controls.Add(Me.Label116)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed59)
        Me.GroupIexceed.Controls.Add(Me.Label117)
        Me.GroupIexceed.Controls.Add(Me.Label118)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed58)
        Me.GroupIexceed.Controls.Add(Me.Label119)
        Me.GroupIexceed.Controls.Add(Me.Label120)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed57)
        Me.GroupIexceed.Controls.Add(Me.Label121)
        Me.GroupIexceed.Controls.Add(Me.Label122)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed56)
        Me.GroupIexceed.Controls.Add(Me.Label123)
        Me.GroupIexceed.Controls.Add(Me.Label108)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed55)
        Me.GroupIexceed.Controls.Add(Me.Label109)
        Me.GroupIexceed.Controls.Add(Me.Label110)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed54)
        Me.GroupIexceed.Controls.Add(Me.Label111)
        Me.GroupIexceed.Controls.Add(Me.Label112)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed53)
        Me.GroupIexceed.Controls.Add(Me.Label113)
        Me.GroupIexceed.Controls.Add(Me.Label114)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed52)
        Me.GroupIexceed.Controls.Add(Me.Label115)
        Me.GroupIexceed.Controls.Add(Me.Label100)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed46)
        Me.GroupIexceed.Controls.Add(Me.Label101)
        Me.GroupIexceed.Controls.Add(Me.Label102)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed45)
        Me.GroupIexceed.Controls.Add(Me.Label103)
        Me.GroupIexceed.Controls.Add(Me.Label104)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed44)
        Me.GroupIexceed.Controls.Add(Me.Label105)
        Me.GroupIexceed.Controls.Add(Me.Label106)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed43)
        Me.GroupIexceed.Controls.Add(Me.Label107)
        Me.GroupIexceed.Controls.Add(Me.Label92)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed42)
        Me.GroupIexceed.Controls.Add(Me.Label93)
        Me.GroupIexceed.Controls.Add(Me.Label94)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed41)
        Me.GroupIexceed.Controls.Add(Me.Label95)
        Me.GroupIexceed.Controls.Add(Me.Label96)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed40)
        Me.GroupIexceed.Controls.Add(Me.Label97)
        Me.GroupIexceed.Controls.Add(Me.Label98)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed39)
        Me.GroupIexceed.Controls.Add(Me.Label99)
        Me.GroupIexceed.Controls.Add(Me.Label84)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed33)
        Me.GroupIexceed.Controls.Add(Me.Label85)
        Me.GroupIexceed.Controls.Add(Me.Label86)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed32)
        Me.GroupIexceed.Controls.Add(Me.Label87)
        Me.GroupIexceed.Controls.Add(Me.Label88)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed31)
        Me.GroupIexceed.Controls.Add(Me.Label89)
        Me.GroupIexceed.Controls.Add(Me.Label90)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed30)
        Me.GroupIexceed.Controls.Add(Me.Label91)
        Me.GroupIexceed.Controls.Add(Me.Label76)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed29)
        Me.GroupIexceed.Controls.Add(Me.Label77)
        Me.GroupIexceed.Controls.Add(Me.Label78)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed28)
        Me.GroupIexceed.Controls.Add(Me.Label79)
        Me.GroupIexceed.Controls.Add(Me.Label80)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed27)
        Me.GroupIexceed.Controls.Add(Me.Label81)
        Me.GroupIexceed.Controls.Add(Me.Label82)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed26)
        Me.GroupIexceed.Controls.Add(Me.Label83)
        Me.GroupIexceed.Controls.Add(Me.Label68)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed20)
        Me.GroupIexceed.Controls.Add(Me.Label69)
        Me.GroupIexceed.Controls.Add(Me.Label70)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed19)
        Me.GroupIexceed.Controls.Add(Me.Label71)
        Me.GroupIexceed.Controls.Add(Me.Label72)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed18)
        Me.GroupIexceed.Controls.Add(Me.Label73)
        Me.GroupIexceed.Controls.Add(Me.Label74)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed17)
        Me.GroupIexceed.Controls.Add(Me.Label75)
        Me.GroupIexceed.Controls.Add(Me.Label46)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed16)
        Me.GroupIexceed.Controls.Add(Me.Label47)
        Me.GroupIexceed.Controls.Add(Me.Label48)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed15)
        Me.GroupIexceed.Controls.Add(Me.Label56)
        Me.GroupIexceed.Controls.Add(Me.Label58)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed14)
        Me.GroupIexceed.Controls.Add(Me.Label60)
        Me.GroupIexceed.Controls.Add(Me.Label66)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed13)
        Me.GroupIexceed.Controls.Add(Me.Label67)
        Me.GroupIexceed.Controls.Add(Me.Label34)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed7)
        Me.GroupIexceed.Controls.Add(Me.Label36)
        Me.GroupIexceed.Controls.Add(Me.Label37)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed6)
        Me.GroupIexceed.Controls.Add(Me.Label38)
        Me.GroupIexceed.Controls.Add(Me.Label39)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed5)
        Me.GroupIexceed.Controls.Add(Me.Label43)
        Me.GroupIexceed.Controls.Add(Me.Label44)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed4)
        Me.GroupIexceed.Controls.Add(Me.Label45)
        Me.GroupIexceed.Controls.Add(Me.Label26)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed3)
        Me.GroupIexceed.Controls.Add(Me.Label27)
        Me.GroupIexceed.Controls.Add(Me.Label28)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed2)
        Me.GroupIexceed.Controls.Add(Me.Label29)
        Me.GroupIexceed.Controls.Add(Me.Label24)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed1)
        Me.GroupIexceed.Controls.Add(Me.Label25)
        Me.GroupIexceed.Controls.Add(Me.Label22)
        Me.GroupIexceed.Controls.Add(Me.txtIexceed0)
        Me.GroupIexceed.Controls.Add(Me.Label23)
        Me.GroupIexceed.Location = New System.Drawing.Point(3, 49)
        Me.GroupIexceed.Name = "GroupIexceed"
        Me.GroupIexceed.Size = New System.Drawing.Size(854, 415)
        Me.GroupIexceed.TabIndex = 15
        Me.GroupIexceed.TabStop = False
        Me.GroupIexceed.Text = "过流阈值"
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(819, 394)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(11, 12)
        Me.Label156.TabIndex = 207
        Me.Label156.Text = "A"
        '
        'txtDef
        '
        Me.txtDef.Location = New System.Drawing.Point(767, 389)
        Me.txtDef.Name = "txtDef"
        Me.txtDef.Size = New System.Drawing.Size(51, 21)
        Me.txtDef.TabIndex = 206
        Me.txtDef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnReset
        '
        Me.BtnReset.Location = New System.Drawing.Point(694, 388)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(69, 23)
        Me.BtnReset.TabIndex = 205
        Me.BtnReset.Text = "重置"
        Me.BtnReset.UseVisualStyleBackColor = True
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(819, 363)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(11, 12)
        Me.Label166.TabIndex = 204
        Me.Label166.Text = "A"
        '
        'txtIexceed63
        '
        Me.txtIexceed63.Location = New System.Drawing.Point(767, 358)
        Me.txtIexceed63.Name = "txtIexceed63"
        Me.txtIexceed63.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed63.TabIndex = 203
        Me.txtIexceed63.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(694, 362)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(77, 12)
        Me.Label167.TabIndex = 202
        Me.Label167.Text = "第64路阈值："
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(645, 363)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(11, 12)
        Me.Label168.TabIndex = 201
        Me.Label168.Text = "A"
        '
        'txtIexceed50
        '
        Me.txtIexceed50.Location = New System.Drawing.Point(593, 358)
        Me.txtIexceed50.Name = "txtIexceed50"
        Me.txtIexceed50.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed50.TabIndex = 200
        Me.txtIexceed50.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(520, 362)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(77, 12)
        Me.Label169.TabIndex = 199
        Me.Label169.Text = "第51路阈值："
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Location = New System.Drawing.Point(475, 363)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(11, 12)
        Me.Label170.TabIndex = 198
        Me.Label170.Text = "A"
        '
        'txtIexceed37
        '
        Me.txtIexceed37.Location = New System.Drawing.Point(422, 358)
        Me.txtIexceed37.Name = "txtIexceed37"
        Me.txtIexceed37.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed37.TabIndex = 197
        Me.txtIexceed37.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Location = New System.Drawing.Point(349, 362)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(77, 12)
        Me.Label171.TabIndex = 196
        Me.Label171.Text = "第38路阈值："
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Location = New System.Drawing.Point(304, 363)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(11, 12)
        Me.Label172.TabIndex = 195
        Me.Label172.Text = "A"
        '
        'txtIexceed24
        '
        Me.txtIexceed24.Location = New System.Drawing.Point(251, 358)
        Me.txtIexceed24.Name = "txtIexceed24"
        Me.txtIexceed24.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed24.TabIndex = 194
        Me.txtIexceed24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Location = New System.Drawing.Point(178, 362)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(77, 12)
        Me.Label173.TabIndex = 193
        Me.Label173.Text = "第25路阈值："
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(134, 392)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(11, 12)
        Me.Label164.TabIndex = 192
        Me.Label164.Text = "A"
        '
        'txtIexceed12
        '
        Me.txtIexceed12.Location = New System.Drawing.Point(80, 388)
        Me.txtIexceed12.Name = "txtIexceed12"
        Me.txtIexceed12.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed12.TabIndex = 191
        Me.txtIexceed12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(7, 392)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(77, 12)
        Me.Label165.TabIndex = 190
        Me.Label165.Text = "第13路阈值："
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(819, 332)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(11, 12)
        Me.Label158.TabIndex = 186
        Me.Label158.Text = "A"
        '
        'txtIexceed62
        '
        Me.txtIexceed62.Location = New System.Drawing.Point(767, 327)
        Me.txtIexceed62.Name = "txtIexceed62"
        Me.txtIexceed62.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed62.TabIndex = 185
        Me.txtIexceed62.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(694, 331)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(77, 12)
        Me.Label159.TabIndex = 184
        Me.Label159.Text = "第63路阈值："
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(819, 300)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(11, 12)
        Me.Label160.TabIndex = 183
        Me.Label160.Text = "A"
        '
        'txtIexceed61
        '
        Me.txtIexceed61.Location = New System.Drawing.Point(767, 296)
        Me.txtIexceed61.Name = "txtIexceed61"
        Me.txtIexceed61.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed61.TabIndex = 182
        Me.txtIexceed61.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(694, 300)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(77, 12)
        Me.Label161.TabIndex = 181
        Me.Label161.Text = "第62路阈值："
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(819, 270)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(11, 12)
        Me.Label162.TabIndex = 180
        Me.Label162.Text = "A"
        '
        'txtIexceed60
        '
        Me.txtIexceed60.Location = New System.Drawing.Point(767, 265)
        Me.txtIexceed60.Name = "txtIexceed60"
        Me.txtIexceed60.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed60.TabIndex = 179
        Me.txtIexceed60.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(694, 269)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(77, 12)
        Me.Label163.TabIndex = 178
        Me.Label163.Text = "第61路阈值："
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(645, 392)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(11, 12)
        Me.Label148.TabIndex = 177
        Me.Label148.Text = "A"
        '
        'txtIexceed51
        '
        Me.txtIexceed51.Location = New System.Drawing.Point(593, 388)
        Me.txtIexceed51.Name = "txtIexceed51"
        Me.txtIexceed51.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed51.TabIndex = 176
        Me.txtIexceed51.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(520, 392)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(77, 12)
        Me.Label149.TabIndex = 175
        Me.Label149.Text = "第52路阈值："
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(645, 332)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(11, 12)
        Me.Label150.TabIndex = 174
        Me.Label150.Text = "A"
        '
        'txtIexceed49
        '
        Me.txtIexceed49.Location = New System.Drawing.Point(593, 327)
        Me.txtIexceed49.Name = "txtIexceed49"
        Me.txtIexceed49.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed49.TabIndex = 173
        Me.txtIexceed49.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(520, 331)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(77, 12)
        Me.Label151.TabIndex = 172
        Me.Label151.Text = "第50路阈值："
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(645, 300)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(11, 12)
        Me.Label152.TabIndex = 171
        Me.Label152.Text = "A"
        '
        'txtIexceed48
        '
        Me.txtIexceed48.Location = New System.Drawing.Point(593, 296)
        Me.txtIexceed48.Name = "txtIexceed48"
        Me.txtIexceed48.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed48.TabIndex = 170
        Me.txtIexceed48.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(520, 300)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(77, 12)
        Me.Label153.TabIndex = 169
        Me.Label153.Text = "第49路阈值："
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(645, 270)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(11, 12)
        Me.Label154.TabIndex = 168
        Me.Label154.Text = "A"
        '
        'txtIexceed47
        '
        Me.txtIexceed47.Location = New System.Drawing.Point(593, 265)
        Me.txtIexceed47.Name = "txtIexceed47"
        Me.txtIexceed47.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed47.TabIndex = 167
        Me.txtIexceed47.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(520, 269)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(77, 12)
        Me.Label155.TabIndex = 166
        Me.Label155.Text = "第48路阈值："
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(475, 392)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(11, 12)
        Me.Label140.TabIndex = 165
        Me.Label140.Text = "A"
        '
        'txtIexceed38
        '
        Me.txtIexceed38.Location = New System.Drawing.Point(422, 388)
        Me.txtIexceed38.Name = "txtIexceed38"
        Me.txtIexceed38.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed38.TabIndex = 164
        Me.txtIexceed38.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(349, 392)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(77, 12)
        Me.Label141.TabIndex = 163
        Me.Label141.Text = "第39路阈值："
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(475, 332)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(11, 12)
        Me.Label142.TabIndex = 162
        Me.Label142.Text = "A"
        '
        'txtIexceed36
        '
        Me.txtIexceed36.Location = New System.Drawing.Point(422, 327)
        Me.txtIexceed36.Name = "txtIexceed36"
        Me.txtIexceed36.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed36.TabIndex = 161
        Me.txtIexceed36.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(349, 331)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(77, 12)
        Me.Label143.TabIndex = 160
        Me.Label143.Text = "第37路阈值："
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(475, 300)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(11, 12)
        Me.Label144.TabIndex = 159
        Me.Label144.Text = "A"
        '
        'txtIexceed35
        '
        Me.txtIexceed35.Location = New System.Drawing.Point(422, 296)
        Me.txtIexceed35.Name = "txtIexceed35"
        Me.txtIexceed35.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed35.TabIndex = 158
        Me.txtIexceed35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(349, 300)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(77, 12)
        Me.Label145.TabIndex = 157
        Me.Label145.Text = "第36路阈值："
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(475, 270)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(11, 12)
        Me.Label146.TabIndex = 156
        Me.Label146.Text = "A"
        '
        'txtIexceed34
        '
        Me.txtIexceed34.Location = New System.Drawing.Point(422, 265)
        Me.txtIexceed34.Name = "txtIexceed34"
        Me.txtIexceed34.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed34.TabIndex = 155
        Me.txtIexceed34.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(349, 269)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(77, 12)
        Me.Label147.TabIndex = 154
        Me.Label147.Text = "第35路阈值："
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(304, 392)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(11, 12)
        Me.Label132.TabIndex = 153
        Me.Label132.Text = "A"
        '
        'txtIexceed25
        '
        Me.txtIexceed25.Location = New System.Drawing.Point(251, 388)
        Me.txtIexceed25.Name = "txtIexceed25"
        Me.txtIexceed25.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed25.TabIndex = 152
        Me.txtIexceed25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(178, 392)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(77, 12)
        Me.Label133.TabIndex = 151
        Me.Label133.Text = "第26路阈值："
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(304, 332)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(11, 12)
        Me.Label134.TabIndex = 150
        Me.Label134.Text = "A"
        '
        'txtIexceed23
        '
        Me.txtIexceed23.Location = New System.Drawing.Point(251, 327)
        Me.txtIexceed23.Name = "txtIexceed23"
        Me.txtIexceed23.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed23.TabIndex = 149
        Me.txtIexceed23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(178, 331)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(77, 12)
        Me.Label135.TabIndex = 148
        Me.Label135.Text = "第24路阈值："
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(304, 300)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(11, 12)
        Me.Label136.TabIndex = 147
        Me.Label136.Text = "A"
        '
        'txtIexceed22
        '
        Me.txtIexceed22.Location = New System.Drawing.Point(251, 296)
        Me.txtIexceed22.Name = "txtIexceed22"
        Me.txtIexceed22.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed22.TabIndex = 146
        Me.txtIexceed22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(178, 300)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(77, 12)
        Me.Label137.TabIndex = 145
        Me.Label137.Text = "第23路阈值："
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(304, 270)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(11, 12)
        Me.Label138.TabIndex = 144
        Me.Label138.Text = "A"
        '
        'txtIexceed21
        '
        Me.txtIexceed21.Location = New System.Drawing.Point(251, 265)
        Me.txtIexceed21.Name = "txtIexceed21"
        Me.txtIexceed21.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed21.TabIndex = 143
        Me.txtIexceed21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(178, 269)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(77, 12)
        Me.Label139.TabIndex = 142
        Me.Label139.Text = "第22路阈值："
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(134, 363)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(11, 12)
        Me.Label124.TabIndex = 141
        Me.Label124.Text = "A"
        '
        'txtIexceed11
        '
        Me.txtIexceed11.Location = New System.Drawing.Point(80, 358)
        Me.txtIexceed11.Name = "txtIexceed11"
        Me.txtIexceed11.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed11.TabIndex = 140
        Me.txtIexceed11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(7, 362)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(77, 12)
        Me.Label125.TabIndex = 139
        Me.Label125.Text = "第12路阈值："
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(134, 332)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(11, 12)
        Me.Label126.TabIndex = 138
        Me.Label126.Text = "A"
        '
        'txtIexceed10
        '
        Me.txtIexceed10.Location = New System.Drawing.Point(80, 327)
        Me.txtIexceed10.Name = "txtIexceed10"
        Me.txtIexceed10.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed10.TabIndex = 137
        Me.txtIexceed10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(7, 331)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(77, 12)
        Me.Label127.TabIndex = 136
        Me.Label127.Text = "第11路阈值："
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(134, 300)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(11, 12)
        Me.Label128.TabIndex = 135
        Me.Label128.Text = "A"
        '
        'txtIexceed9
        '
        Me.txtIexceed9.Location = New System.Drawing.Point(80, 296)
        Me.txtIexceed9.Name = "txtIexceed9"
        Me.txtIexceed9.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed9.TabIndex = 134
        Me.txtIexceed9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(7, 300)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(77, 12)
        Me.Label129.TabIndex = 133
        Me.Label129.Text = "第10路阈值："
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(134, 270)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(11, 12)
        Me.Label130.TabIndex = 132
        Me.Label130.Text = "A"
        '
        'txtIexceed8
        '
        Me.txtIexceed8.Location = New System.Drawing.Point(80, 265)
        Me.txtIexceed8.Name = "txtIexceed8"
        Me.txtIexceed8.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed8.TabIndex = 131
        Me.txtIexceed8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(7, 269)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(77, 12)
        Me.Label131.TabIndex = 130
        Me.Label131.Text = "第09路阈值："
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(819, 239)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(11, 12)
        Me.Label116.TabIndex = 129
        Me.Label116.Text = "A"
        '
        'txtIexceed59
        '
        Me.txtIexceed59.Location = New System.Drawing.Point(767, 234)
        Me.txtIexceed59.Name = "txtIexceed59"
        Me.txtIexceed59.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed59.TabIndex = 128
        Me.txtIexceed59.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(694, 238)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(77, 12)
        Me.Label117.TabIndex = 127
        Me.Label117.Text = "第60路阈值："
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(819, 207)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(11, 12)
        Me.Label118.TabIndex = 126
        Me.Label118.Text = "A"
        '
        'txtIexceed58
        '
        Me.txtIexceed58.Location = New System.Drawing.Point(767, 204)
        Me.txtIexceed58.Name = "txtIexceed58"
        Me.txtIexceed58.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed58.TabIndex = 125
        Me.txtIexceed58.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(694, 207)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(77, 12)
        Me.Label119.TabIndex = 124
        Me.Label119.Text = "第59路阈值："
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(819, 177)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(11, 12)
        Me.Label120.TabIndex = 123
        Me.Label120.Text = "A"
        '
        'txtIexceed57
        '
        Me.txtIexceed57.Location = New System.Drawing.Point(767, 172)
        Me.txtIexceed57.Name = "txtIexceed57"
        Me.txtIexceed57.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed57.TabIndex = 122
        Me.txtIexceed57.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(694, 176)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(77, 12)
        Me.Label121.TabIndex = 121
        Me.Label121.Text = "第58路阈值："
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(819, 147)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(11, 12)
        Me.Label122.TabIndex = 120
        Me.Label122.Text = "A"
        '
        'txtIexceed56
        '
        Me.txtIexceed56.Location = New System.Drawing.Point(767, 141)
        Me.txtIexceed56.Name = "txtIexceed56"
        Me.txtIexceed56.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed56.TabIndex = 119
        Me.txtIexceed56.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(694, 145)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(77, 12)
        Me.Label123.TabIndex = 118
        Me.Label123.Text = "第57路阈值："
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(819, 115)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(11, 12)
        Me.Label108.TabIndex = 117
        Me.Label108.Text = "A"
        '
        'txtIexceed55
        '
        Me.txtIexceed55.Location = New System.Drawing.Point(767, 110)
        Me.txtIexceed55.Name = "txtIexceed55"
        Me.txtIexceed55.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed55.TabIndex = 116
        Me.txtIexceed55.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(694, 114)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(77, 12)
        Me.Label109.TabIndex = 115
        Me.Label109.Text = "第56路阈值："
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(819, 82)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(11, 12)
        Me.Label110.TabIndex = 114
        Me.Label110.Text = "A"
        '
        'txtIexceed54
        '
        Me.txtIexceed54.Location = New System.Drawing.Point(767, 77)
        Me.txtIexceed54.Name = "txtIexceed54"
        Me.txtIexceed54.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed54.TabIndex = 113
        Me.txtIexceed54.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(694, 83)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(77, 12)
        Me.Label111.TabIndex = 112
        Me.Label111.Text = "第55路阈值："
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(819, 52)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(11, 12)
        Me.Label112.TabIndex = 111
        Me.Label112.Text = "A"
        '
        'txtIexceed53
        '
        Me.txtIexceed53.Location = New System.Drawing.Point(767, 47)
        Me.txtIexceed53.Name = "txtIexceed53"
        Me.txtIexceed53.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed53.TabIndex = 110
        Me.txtIexceed53.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(694, 52)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(77, 12)
        Me.Label113.TabIndex = 109
        Me.Label113.Text = "第54路阈值："
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(819, 22)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(11, 12)
        Me.Label114.TabIndex = 108
        Me.Label114.Text = "A"
        '
        'txtIexceed52
        '
        Me.txtIexceed52.Location = New System.Drawing.Point(766, 17)
        Me.txtIexceed52.Name = "txtIexceed52"
        Me.txtIexceed52.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed52.TabIndex = 107
        Me.txtIexceed52.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(693, 21)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(77, 12)
        Me.Label115.TabIndex = 106
        Me.Label115.Text = "第53路阈值："
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(645, 239)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(11, 12)
        Me.Label100.TabIndex = 105
        Me.Label100.Text = "A"
        '
        'txtIexceed46
        '
        Me.txtIexceed46.Location = New System.Drawing.Point(593, 234)
        Me.txtIexceed46.Name = "txtIexceed46"
        Me.txtIexceed46.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed46.TabIndex = 104
        Me.txtIexceed46.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(520, 238)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(77, 12)
        Me.Label101.TabIndex = 103
        Me.Label101.Text = "第47路阈值："
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(645, 207)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(11, 12)
        Me.Label102.TabIndex = 102
        Me.Label102.Text = "A"
        '
        'txtIexceed45
        '
        Me.txtIexceed45.Location = New System.Drawing.Point(593, 204)
        Me.txtIexceed45.Name = "txtIexceed45"
        Me.txtIexceed45.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed45.TabIndex = 101
        Me.txtIexceed45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(520, 207)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(77, 12)
        Me.Label103.TabIndex = 100
        Me.Label103.Text = "第46路阈值："
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(645, 177)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(11, 12)
        Me.Label104.TabIndex = 99
        Me.Label104.Text = "A"
        '
        'txtIexceed44
        '
        Me.txtIexceed44.Location = New System.Drawing.Point(593, 172)
        Me.txtIexceed44.Name = "txtIexceed44"
        Me.txtIexceed44.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed44.TabIndex = 98
        Me.txtIexceed44.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(520, 176)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(77, 12)
        Me.Label105.TabIndex = 97
        Me.Label105.Text = "第45路阈值："
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(645, 147)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(11, 12)
        Me.Label106.TabIndex = 96
        Me.Label106.Text = "A"
        '
        'txtIexceed43
        '
        Me.txtIexceed43.Location = New System.Drawing.Point(593, 141)
        Me.txtIexceed43.Name = "txtIexceed43"
        Me.txtIexceed43.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed43.TabIndex = 95
        Me.txtIexceed43.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(520, 145)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(77, 12)
        Me.Label107.TabIndex = 94
        Me.Label107.Text = "第44路阈值："
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(645, 115)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(11, 12)
        Me.Label92.TabIndex = 93
        Me.Label92.Text = "A"
        '
        'txtIexceed42
        '
        Me.txtIexceed42.Location = New System.Drawing.Point(593, 110)
        Me.txtIexceed42.Name = "txtIexceed42"
        Me.txtIexceed42.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed42.TabIndex = 92
        Me.txtIexceed42.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(520, 114)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(77, 12)
        Me.Label93.TabIndex = 91
        Me.Label93.Text = "第43路阈值："
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(645, 82)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(11, 12)
        Me.Label94.TabIndex = 90
        Me.Label94.Text = "A"
        '
        'txtIexceed41
        '
        Me.txtIexceed41.Location = New System.Drawing.Point(593, 77)
        Me.txtIexceed41.Name = "txtIexceed41"
        Me.txtIexceed41.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed41.TabIndex = 89
        Me.txtIexceed41.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(520, 83)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(77, 12)
        Me.Label95.TabIndex = 88
        Me.Label95.Text = "第42路阈值："
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(645, 52)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(11, 12)
        Me.Label96.TabIndex = 87
        Me.Label96.Text = "A"
        '
        'txtIexceed40
        '
        Me.txtIexceed40.Location = New System.Drawing.Point(593, 47)
        Me.txtIexceed40.Name = "txtIexceed40"
        Me.txtIexceed40.Size = New System.Drawing.Size(51, 21)
        Me.txtIexceed40.TabIndex = 86
        Me.txtIexceed40.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(520, 52)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(77, 12)
        Me.Label97.TabIndex = 85
        Me.Label97.Text = "第41路阈值："
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(645, 22)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(11, 12)
        Me.Label98.TabIndex = 84
        Me.Label98.Text = "A"
    End Sub

End Class
