Partial Class FrmLCDGDTSD209
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.RC1)
        Me.Panel3.Controls.Add(Me.RC0)
        Me.Panel3.Location = New System.Drawing.Point(9, 90)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(245, 31)
        Me.Panel3.TabIndex = 2
        '
        'RC1
        '
        Me.RC1.AutoSize = True
        Me.RC1.Location = New System.Drawing.Point(126, 5)
        Me.RC1.Name = "RC1"
        Me.RC1.Size = New System.Drawing.Size(113, 16)
        Me.RC1.TabIndex = 1
        Me.RC1.Text = "C相电流反向接入"
        Me.RC1.UseVisualStyleBackColor = True
        '
        'RC0
        '
        Me.RC0.AutoSize = True
        Me.RC0.Checked = True
        Me.RC0.Location = New System.Drawing.Point(9, 5)
        Me.RC0.Name = "RC0"
        Me.RC0.Size = New System.Drawing.Size(113, 16)
        Me.RC0.TabIndex = 0
        Me.RC0.TabStop = True
        Me.RC0.Text = "C相电流正向接入"
        Me.RC0.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.RB1)
        Me.Panel2.Controls.Add(Me.RB0)
        Me.Panel2.Location = New System.Drawing.Point(9, 54)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(245, 31)
        Me.Panel2.TabIndex = 1
        '
        'RB1
        '
        Me.RB1.AutoSize = True
        Me.RB1.Location = New System.Drawing.Point(126, 6)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(113, 16)
        Me.RB1.TabIndex = 1
        Me.RB1.Text = "B相电流反向接入"
        Me.RB1.UseVisualStyleBackColor = True
        '
        'RB0
        '
        Me.RB0.AutoSize = True
        Me.RB0.Checked = True
        Me.RB0.Location = New System.Drawing.Point(9, 5)
        Me.RB0.Name = "RB0"
        Me.RB0.Size = New System.Drawing.Size(113, 16)
        Me.RB0.TabIndex = 0
        Me.RB0.TabStop = True
        Me.RB0.Text = "B相电流正向接入"
        Me.RB0.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.RA1)
        Me.Panel1.Controls.Add(Me.RA0)
        Me.Panel1.Location = New System.Drawing.Point(9, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(245, 31)
        Me.Panel1.TabIndex = 0
        '
        'RA1
        '
        Me.RA1.AutoSize = True
        Me.RA1.Location = New System.Drawing.Point(127, 5)
        Me.RA1.Name = "RA1"
        Me.RA1.Size = New System.Drawing.Size(113, 16)
        Me.RA1.TabIndex = 1
        Me.RA1.Text = "A相电流反向接入"
        Me.RA1.UseVisualStyleBackColor = True
        '
        'RA0
        '
        Me.RA0.AutoSize = True
        Me.RA0.Checked = True
        Me.RA0.Location = New System.Drawing.Point(9, 5)
        Me.RA0.Name = "RA0"
        Me.RA0.Size = New System.Drawing.Size(113, 16)
        Me.RA0.TabIndex = 0
        Me.RA0.TabStop = True
        Me.RA0.Text = "A相电流正向接入"
        Me.RA0.UseVisualStyleBackColor = True
        '
        'Gpara
        '
        Me.Gpara.Controls.Add(Me.Label39)
        Me.Gpara.Controls.Add(Me.Label40)
        Me.Gpara.Controls.Add(Me.txtI0S)
        Me.Gpara.Controls.Add(Me.Label37)
        Me.Gpara.Controls.Add(Me.txtU0S)
        Me.Gpara.Controls.Add(Me.Label38)
        Me.Gpara.Controls.Add(Me.TxtPassword)
        Me.Gpara.Controls.Add(Me.LabSetI0)
        Me.Gpara.Controls.Add(Me.TxtSetMC)
        Me.Gpara.Controls.Add(Me.LblSetMC)
        Me.Gpara.Controls.Add(Me.TxtSetIbb)
        Me.Gpara.Controls.Add(Me.LblSetIBB)
        Me.Gpara.Controls.Add(Me.TxtSetUbb)
        Me.Gpara.Controls.Add(Me.LblSetUbb)
        Me.Gpara.Controls.Add(Me.CmbSetVerfy)
        Me.Gpara.Controls.Add(Me.LblSetVerfy)
        Me.Gpara.Controls.Add(Me.CmbSetBTL)
        Me.Gpara.Controls.Add(Me.LblSetBTL)
        Me.Gpara.Controls.Add(Me.TxtSetAddr)
        Me.Gpara.Controls.Add(Me.LblSetAddr)
        Me.Gpara.Location = New System.Drawing.Point(17, 13)
        Me.Gpara.Name = "Gpara"
        Me.Gpara.Size = New System.Drawing.Size(232, 247)
        Me.Gpara.TabIndex = 0
        Me.Gpara.TabStop = False
        Me.Gpara.Text = "基本参数配置"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(208, 96)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(23, 12)
        Me.Label39.TabIndex = 25
        Me.Label39.Text = "(V)"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(208, 122)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(23, 12)
        Me.Label40.TabIndex = 24
        Me.Label40.Text = "(A)"
        '
        'txtI0S
        '
        Me.txtI0S.Location = New System.Drawing.Point(134, 116)
        Me.txtI0S.Name = "txtI0S"
        Me.txtI0S.Size = New System.Drawing.Size(73, 21)
        Me.txtI0S.TabIndex = 23
        Me.txtI0S.Text = "5"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(14, 120)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(119, 12)
        Me.Label37.TabIndex = 22
        Me.Label37.Text = "电流量程(1～5000)："
        '
        'txtU0S
        '
        Me.txtU0S.Location = New System.Drawing.Point(134, 91)
        Me.txtU0S.Name = "txtU0S"
        Me.txtU0S.Size = New System.Drawing.Size(73, 21)
        Me.txtU0S.TabIndex = 21
        Me.txtU0S.Text = "220"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(14, 96)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(113, 12)
        Me.Label38.TabIndex = 20
        Me.Label38.Text = "        电压量程："
        '
        'TxtPassword
        '
        Me.TxtPassword.Location = New System.Drawing.Point(133, 216)
        Me.TxtPassword.MaxLength = 6
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.Size = New System.Drawing.Size(73, 21)
        Me.TxtPassword.TabIndex = 19
        Me.TxtPassword.Text = "10620"
        '
        'LabSetI0
        '
        Me.LabSetI0.AutoSize = True
        Me.LabSetI0.Location = New System.Drawing.Point(38, 220)
        Me.LabSetI0.Name = "LabSetI0"
        Me.LabSetI0.Size = New System.Drawing.Size(89, 12)
        Me.LabSetI0.TabIndex = 18
        Me.LabSetI0.Text = "按键配置密码："
        Me.LabSetI0.Visible = False
        '
        'TxtSetMC
        '
        Me.TxtSetMC.Location = New System.Drawing.Point(133, 191)
        Me.TxtSetMC.Name = "TxtSetMC"
        Me.TxtSetMC.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetMC.TabIndex = 11
        Me.TxtSetMC.Text = "4800"
        '
        'LblSetMC
        '
        Me.LblSetMC.AutoSize = True
        Me.LblSetMC.Location = New System.Drawing.Point(62, 195)
        Me.LblSetMC.Name = "LblSetMC"
        Me.LblSetMC.Size = New System.Drawing.Size(65, 12)
        Me.LblSetMC.TabIndex = 10
        Me.LblSetMC.Text = "脉冲常数："
        '
        'TxtSetIbb
        '
        Me.TxtSetIbb.Location = New System.Drawing.Point(133, 166)
        Me.TxtSetIbb.Name = "TxtSetIbb"
        Me.TxtSetIbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb.TabIndex = 9
        Me.TxtSetIbb.Text = "1"
        '
        'LblSetIBB
        '
        Me.LblSetIBB.AutoSize = True
        Me.LblSetIBB.Location = New System.Drawing.Point(8, 170)
        Me.LblSetIBB.Name = "LblSetIBB"
        Me.LblSetIBB.Size = New System.Drawing.Size(119, 12)
        Me.LblSetIBB.TabIndex = 8
        Me.LblSetIBB.Text = "电流变比(1～1000)："
        '
        'TxtSetUbb
        '
        Me.TxtSetUbb.Location = New System.Drawing.Point(133, 141)
        Me.TxtSetUbb.Name = "TxtSetUbb"
        Me.TxtSetUbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetUbb.TabIndex = 7
        Me.TxtSetUbb.Text = "1"
        '
        'LblSetUbb
        '
        Me.LblSetUbb.AutoSize = True
        Me.LblSetUbb.Location = New System.Drawing.Point(14, 146)
        Me.LblSetUbb.Name = "LblSetUbb"
        Me.LblSetUbb.Size = New System.Drawing.Size(113, 12)
        Me.LblSetUbb.TabIndex = 6
        Me.LblSetUbb.Text = "        电压变比："
        '
        'CmbSetVerfy
        '
        Me.CmbSetVerfy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy.FormattingEnabled = True
        Me.CmbSetVerfy.Location = New System.Drawing.Point(133, 67)
        Me.CmbSetVerfy.Name = "CmbSetVerfy"
        Me.CmbSetVerfy.Size = New System.Drawing.Size(77, 20)
        Me.CmbSetVerfy.TabIndex = 5
        '
        'LblSetVerfy
        '
        Me.LblSetVerfy.AutoSize = True
        Me.LblSetVerfy.Location = New System.Drawing.Point(62, 72)
        Me.LblSetVerfy.Name = "LblSetVerfy"
        Me.LblSetVerfy.Size = New System.Drawing.Size(65, 12)
        Me.LblSetVerfy.TabIndex = 4
        Me.LblSetVerfy.Text = "通讯校验："
        '
        'CmbSetBTL
        '
        Me.CmbSetBTL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL.FormattingEnabled = True
        Me.CmbSetBTL.Location = New System.Drawing.Point(133, 43)
        Me.CmbSetBTL.Name = "CmbSetBTL"
        Me.CmbSetBTL.Size = New System.Drawing.Size(77, 20)
        Me.CmbSetBTL.TabIndex = 3
        '
        'LblSetBTL
        '
        Me.LblSetBTL.AutoSize = True
        Me.LblSetBTL.Location = New System.Drawing.Point(50, 48)
        Me.LblSetBTL.Name = "LblSetBTL"
        Me.LblSetBTL.Size = New System.Drawing.Size(77, 12)
        Me.LblSetBTL.TabIndex = 2
        Me.LblSetBTL.Text = "通讯波特率："
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(133, 18)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 1
        Me.TxtSetAddr.Text = "1"
        '
        'LblSetAddr
        '
        Me.LblSetAddr.AutoSize = True
        Me.LblSetAddr.Location = New System.Drawing.Point(14, 24)
        Me.LblSetAddr.Name = "LblSetAddr"
        Me.LblSetAddr.Size = New System.Drawing.Size(113, 12)
        Me.LblSetAddr.TabIndex = 0
        Me.LblSetAddr.Text = "设备地址(1～254)："
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.BtnSetPWD)
        Me.TabPage7.Controls.Add(Me.TxtPWD)
        Me.TabPage7.Controls.Add(Me.Label1)
        Me.TabPage7.Controls.Add(Me.Panel4)
        Me.TabPage7.Location = New System.Drawing.Point(4, 21)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(824, 462)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "电能底数设置"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'BtnSetPWD
        '
        Me.BtnSetPWD.Location = New System.Drawing.Point(494, 11)
        Me.BtnSetPWD.Name = "BtnSetPWD"
        Me.BtnSetPWD.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetPWD.TabIndex = 3
        Me.BtnSetPWD.Text = "确定"
        Me.BtnSetPWD.UseVisualStyleBackColor = True
        '
        'TxtPWD
        '
        Me.TxtPWD.Location = New System.Drawing.Point(295, 12)
        Me.TxtPWD.Name = "TxtPWD"
        Me.TxtPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPWD.Size = New System.Drawing.Size(193, 21)
        Me.TxtPWD.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(128, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "请输入设置电能时所需密码："
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.GclearDN)
        Me.Panel4.Controls.Add(Me.LblDNDW5)
        Me.Panel4.Controls.Add(Me.TxtDN5)
        Me.Panel4.Controls.Add(Me.LblDN5)
        Me.Panel4.Controls.Add(Me.LblDNDW4)
        Me.Panel4.Controls.Add(Me.TxtDN4)
        Me.Panel4.Controls.Add(Me.LblDN4)
        Me.Panel4.Controls.Add(Me.LblDNDW3)
        Me.Panel4.Controls.Add(Me.TxtDN3)
        Me.Panel4.Controls.Add(Me.LblDN3)
        Me.Panel4.Controls.Add(Me.LblDNDW2)
        Me.Panel4.Controls.Add(Me.TxtDN2)
        Me.Panel4.Controls.Add(Me.LblDN2)
        Me.Panel4.Controls.Add(Me.LblDNDW1)
        Me.Panel4.Controls.Add(Me.TxtDN1)
        Me.Panel4.Controls.Add(Me.LblDN1)
        Me.Panel4.Controls.Add(Me.CmbDNType)
        Me.Panel4.Controls.Add(Me.LblDNDW0)
        Me.Panel4.Controls.Add(Me.TxtDN0)
        Me.Panel4.Controls.Add(Me.LblDN0)
        Me.Panel4.Controls.Add(Me.BtnSetDN)
        Me.Panel4.Controls.Add(Me.BtnReadDN)
        Me.Panel4.Controls.Add(Me.LblSetDN)
        Me.Panel4.Location = New System.Drawing.Point(130, 40)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(532, 264)
        Me.Panel4.TabIndex = 0
        '
        'GclearDN
        '
        Me.GclearDN.Controls.Add(Me.LblClearDN4)
        Me.GclearDN.Controls.Add(Me.LblClearDN3)
        Me.GclearDN.Controls.Add(Me.LblClearDN2)
        Me.GclearDN.Controls.Add(Me.LblClearDN1)
        Me.GclearDN.Controls.Add(Me.LblClearDN0)
        Me.GclearDN.Location = New System.Drawing.Point(380, 62)
        Me.GclearDN.Name = "GclearDN"
        Me.GclearDN.Size = New System.Drawing.Size(139, 148)
        Me.GclearDN.TabIndex = 26
        Me.GclearDN.TabStop = False
        Me.GclearDN.Text = "清除电能"
        '
        'LblClearDN4
        '
        Me.LblClearDN4.AutoSize = True
        Me.LblClearDN4.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN4.Location = New System.Drawing.Point(6, 126)
        Me.LblClearDN4.Name = "LblClearDN4"
        Me.LblClearDN4.Size = New System.Drawing.Size(91, 14)
        Me.LblClearDN4.TabIndex = 4
        Me.LblClearDN4.TabStop = True
        Me.LblClearDN4.Text = "清除全部电能"
        '
        'LblClearDN3
        '
        Me.LblClearDN3.AutoSize = True
        Me.LblClearDN3.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN3.Location = New System.Drawing.Point(6, 101)
        Me.LblClearDN3.Name = "LblClearDN3"
        Me.LblClearDN3.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN3.TabIndex = 3
        Me.LblClearDN3.TabStop = True
        Me.LblClearDN3.Text = "清除反向无功电能"
        '
        'LblClearDN2
        '
        Me.LblClearDN2.AutoSize = True
        Me.LblClearDN2.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN2.Location = New System.Drawing.Point(6, 76)
        Me.LblClearDN2.Name = "LblClearDN2"
        Me.LblClearDN2.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN2.TabIndex = 2
        Me.LblClearDN2.TabStop = True
        Me.LblClearDN2.Text = "清除正向无功电能"
        '
        'LblClearDN1
        '
        Me.LblClearDN1.AutoSize = True
        Me.LblClearDN1.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN1.Location = New System.Drawing.Point(6, 51)
        Me.LblClearDN1.Name = "LblClearDN1"
        Me.LblClearDN1.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN1.TabIndex = 1
        Me.LblClearDN1.TabStop = True
        Me.LblClearDN1.Text = "清除反向有功电能"
        '
        'LblClearDN0
        '
        Me.LblClearDN0.AutoSize = True
        Me.LblClearDN0.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN0.Location = New System.Drawing.Point(6, 26)
        Me.LblClearDN0.Name = "LblClearDN0"
        Me.LblClearDN0.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN0.TabIndex = 0
        Me.LblClearDN0.TabStop = True
        Me.LblClearDN0.Text = "清除正向有功电能"
        '
        'LblDNDW5
        '
        Me.LblDNDW5.AutoSize = True
        Me.LblDNDW5.Location = New System.Drawing.Point(327, 201)
        Me.LblDNDW5.Name = "LblDNDW5"
        Me.LblDNDW5.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW5.TabIndex = 25
        Me.LblDNDW5.Text = "kWh"
        '
        'TxtDN5
        '
        Me.TxtDN5.Location = New System.Drawing.Point(169, 197)
        Me.TxtDN5.Name = "TxtDN5"
        Me.TxtDN5.Size = New System.Drawing.Size(152, 21)
        Me.TxtDN5.TabIndex = 24
        Me.TxtDN5.Text = "0"
        '
        'LblDN5
        '
        Me.LblDN5.Location = New System.Drawing.Point(16, 201)
        Me.LblDN5.Name = "LblDN5"
        Me.LblDN5.Size = New System.Drawing.Size(140, 12)
        Me.LblDN5.TabIndex = 23
        Me.LblDN5.Text = "组合有功费率1电能:"
        Me.LblDN5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblDNDW4
        '
        Me.LblDNDW4.AutoSize = True
        Me.LblDNDW4.Location = New System.Drawing.Point(327, 174)
        Me.LblDNDW4.Name = "LblDNDW4"
        Me.LblDNDW4.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW4.TabIndex = 22
        Me.LblDNDW4.Text = "kWh"
        '
        'TxtDN4
        '
        Me.TxtDN4.Location = New System.Drawing.Point(169, 170)
        Me.TxtDN4.Name = "TxtDN4"
        Me.TxtDN4.Size = New System.Drawing.Size(152, 21)
        Me.TxtDN4.TabIndex = 21
        Me.TxtDN4.Text = "0"
        '
        'LblDN4
        '
        Me.LblDN4.Location = New System.Drawing.Point(16, 174)
        Me.LblDN4.Name = "LblDN4"
        Me.LblDN4.Size = New System.Drawing.Size(140, 12)
        Me.LblDN4.TabIndex = 20
        Me.LblDN4.Text = "组合有功费率4电能:"
        Me.LblDN4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblDNDW3
        '
        Me.LblDNDW3.AutoSize = True
        Me.LblDNDW3.Location = New System.Drawing.Point(327, 147)
        Me.LblDNDW3.Name = "LblDNDW3"
        Me.LblDNDW3.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW3.TabIndex = 19
        Me.LblDNDW3.Text = "kWh"
        '
        'TxtDN3
        '
        Me.TxtDN3.Location = New System.Drawing.Point(169, 143)
        Me.TxtDN3.Name = "TxtDN3"
        Me.TxtDN3.Size = New System.Drawing.Size(152, 21)
        Me.TxtDN3.TabIndex = 18
        Me.TxtDN3.Text = "0"
        '
        'LblDN3
        '
        Me.LblDN3.Location = New System.Drawing.Point(16, 147)
        Me.LblDN3.Name = "LblDN3"
        Me.LblDN3.Size = New System.Drawing.Size(140, 12)
        Me.LblDN3.TabIndex = 17
        Me.LblDN3.Text = "组合有功费率3电能:"
        Me.LblDN3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblDNDW2
        '
        Me.LblDNDW2.AutoSize = True
        Me.LblDNDW2.Location = New System.Drawing.Point(327, 120)
        Me.LblDNDW2.Name = "LblDNDW2"
        Me.LblDNDW2.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW2.TabIndex = 16
        Me.LblDNDW2.Text = "kWh"
        '
        'TxtDN2
        '
        Me.TxtDN2.Location = New System.Drawing.Point(169, 116)
        Me.TxtDN2.Name = "TxtDN2"
        Me.TxtDN2.Size = New System.Drawing.Size(152, 21)
        Me.TxtDN2.TabIndex = 15
        Me.TxtDN2.Text = "0"
        '
        'LblDN2
        '
        Me.LblDN2.Location = New System.Drawing.Point(16, 120)
        Me.LblDN2.Name = "LblDN2"
        Me.LblDN2.Size = New System.Drawing.Size(140, 12)
        Me.LblDN2.TabIndex = 14
        Me.LblDN2.Text = "组合有功费率2电能:"
        Me.LblDN2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblDNDW1
        '
        Me.LblDNDW1.AutoSize = True
        Me.LblDNDW1.Location = New System.Drawing.Point(327, 93)
        Me.LblDNDW1.Name = "LblDNDW1"
        Me.LblDNDW1.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW1.TabIndex = 13
        Me.LblDNDW1.Text = "kWh"
        '
        'TxtDN1
        '
        Me.TxtDN1.Location = New System.Drawing.Point(169, 89)
        Me.TxtDN1.Name = "TxtDN1"
        Me.TxtDN1.Size = New System.Drawing.Size(152, 21)
        Me.TxtDN1.TabIndex = 12
        Me.TxtDN1.Text = "0"
        '
        'LblDN1
        '
        Me.LblDN1.Location = New System.Drawing.Point(16, 93)
        Me.LblDN1.Name = "LblDN1"
        Me.LblDN1.Size = New System.Drawing.Size(140, 12)
        Me.LblDN1.TabIndex = 11
        Me.LblDN1.Text = "组合有功费率1电能:"
        Me.LblDN1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CmbDNType
        '
        Me.CmbDNType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDNType.FormattingEnabled = True
        Me.CmbDNType.Location = New System.Drawing.Point(137, 15)
        Me.CmbDNType.Name = "CmbDNType"
        Me.CmbDNType.Size = New System.Drawing.Size(168, 20)
        Me.CmbDNType.TabIndex = 4
        '
        'LblDNDW0
        '
        Me.LblDNDW0.AutoSize = True
        Me.LblDNDW0.Location = New System.Drawing.Point(327, 66)
        Me.LblDNDW0.Name = "LblDNDW0"
        Me.LblDNDW0.Size = New System.Drawing.Size(23, 12)
        Me.LblDNDW0.TabIndex = 10
        Me.LblDNDW0.Text = "kWh"
        '
        'TxtDN0
        '
        Me.TxtDN0.Location = New System.Drawing.Point(169, 62)
        Me.TxtDN0.Name = "TxtDN0"
        Me.TxtDN0.Size = New System.Drawing.Size(152, 21)
        Me.TxtDN0.TabIndex = 9
        Me.TxtDN0.Text = "0"
        '
        'LblDN0
        '
        Me.LblDN0.Location = New System.Drawing.Point(16, 66)
        Me.LblDN0.Name = "LblDN0"
        Me.LblDN0.Size = New System.Drawing.Size(140, 12)
        Me.LblDN0.TabIndex = 8
        Me.LblDN0.Text = "组合有功总电能:"
        Me.LblDN0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtnSetDN
        '
        Me.BtnSetDN.Location = New System.Drawing.Point(392, 14)
        Me.BtnSetDN.Name = "BtnSetDN"
        Me.BtnSetDN.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetDN.TabIndex = 7
        Me.BtnSetDN.Text = "设置"
        Me.BtnSetDN.UseVisualStyleBackColor = True
        '
        'BtnReadDN
        '
        Me.BtnReadDN.Location = New System.Drawing.Point(311, 14)
        Me.BtnReadDN.Name = "BtnReadDN"
        Me.BtnReadDN.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadDN.TabIndex = 6
        Me.BtnReadDN.Text = "读取"
        Me.BtnReadDN.UseVisualStyleBackColor = True
        '
        'LblSetDN
        '
        Me.LblSetDN.AutoSize = True
        Me.LblSetDN.Location = New System.Drawing.Point(41, 19)
        Me.LblSetDN.Name = "LblSetDN"
        Me.LblSetDN.Size = New System.Drawing.Size(101, 12)
        Me.LblSetDN.TabIndex = 5
        Me.LblSetDN.Text = "请选择电能类型："
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.GXZ)
        Me.TabPage8.Controls.Add(Me.GPB)
        Me.TabPage8.Controls.Add(Me.Button2)
        Me.TabPage8.Controls.Add(Me.Button1)
        Me.TabPage8.Controls.Add(Me.GMCOut)
        Me.TabPage8.Controls.Add(Me.GMC)
        Me.TabPage8.Controls.Add(Me.Gtime208)
        Me.TabPage8.Controls.Add(Me.GUI208)
        Me.TabPage8.Controls.Add(Me.Gbtl208)
        Me.TabPage8.Controls.Add(Me.GAddr208)
        Me.TabPage8.Location = New System.Drawing.Point(4, 21)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(824, 462)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "参数设置"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'GXZ
        '
        Me.GXZ.Controls.Add(Me.BtnSetXZ)
        Me.GXZ.Controls.Add(Me.BtnReadXZ)
        Me.GXZ.Controls.Add(Me.TxtXZ3)
        Me.GXZ.Controls.Add(Me.Label22)
        Me.GXZ.Controls.Add(Me.TxtXZ2)
        Me.GXZ.Controls.Add(Me.Label21)
        Me.GXZ.Controls.Add(Me.TxtXZ1)
        Me.GXZ.Controls.Add(Me.Label20)
        Me.GXZ.Controls.Add(Me.TxtXZ0)
        Me.GXZ.Controls.Add(Me.Label12)
        Me.GXZ.Location = New System.Drawing.Point(561, 226)
        Me.GXZ.Name = "GXZ"
        Me.GXZ.Size = New System.Drawing.Size(241, 177)
        Me.GXZ.TabIndex = 32
        Me.GXZ.TabStop = False
        Me.GXZ.Text = "电流修正值"
        '
        'BtnSetXZ
        '
        Me.BtnSetXZ.Location = New System.Drawing.Point(134, 142)
        Me.BtnSetXZ.Name = "BtnSetXZ"
        Me.BtnSetXZ.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetXZ.TabIndex = 13
        Me.BtnSetXZ.Text = "设置"
        Me.BtnSetXZ.UseVisualStyleBackColor = True
        '
        'BtnReadXZ
        '
        Me.BtnReadXZ.Location = New System.Drawing.Point(57, 142)
        Me.BtnReadXZ.Name = "BtnReadXZ"
        Me.BtnReadXZ.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadXZ.TabIndex = 12
        Me.BtnReadXZ.Text = "读取"
        Me.BtnReadXZ.UseVisualStyleBackColor = True
        '
        'TxtXZ3
        '
        Me.TxtXZ3.Location = New System.Drawing.Point(134, 115)
        Me.TxtXZ3.Name = "TxtXZ3"
        Me.TxtXZ3.Size = New System.Drawing.Size(73, 21)
        Me.TxtXZ3.TabIndex = 11
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 119)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(131, 12)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "第4路电流修正值(‰)："
        '
        'TxtXZ2
        '
        Me.TxtXZ2.Location = New System.Drawing.Point(134, 85)
        Me.TxtXZ2.Name = "TxtXZ2"
        Me.TxtXZ2.Size = New System.Drawing.Size(73, 21)
        Me.TxtXZ2.TabIndex = 9
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 89)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(131, 12)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "第3路电流修正值(‰)："
        '
        'TxtXZ1
        '
        Me.TxtXZ1.Location = New System.Drawing.Point(134, 55)
        Me.TxtXZ1.Name = "TxtXZ1"
        Me.TxtXZ1.Size = New System.Drawing.Size(73, 21)
        Me.TxtXZ1.TabIndex = 7
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 59)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(131, 12)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "第2路电流修正值(‰)："
        '
        'TxtXZ0
        '
        Me.TxtXZ0.Location = New System.Drawing.Point(134, 25)
        Me.TxtXZ0.Name = "TxtXZ0"
        Me.TxtXZ0.Size = New System.Drawing.Size(73, 21)
        Me.TxtXZ0.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(131, 12)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "第1路电流修正值(‰)："
        '
        'GPB
        '
        Me.GPB.Controls.Add(Me.BtnSetpb)
        Me.GPB.Controls.Add(Me.BtnReadPB)
        Me.GPB.Controls.Add(Me.TxtPB)
        Me.GPB.Controls.Add(Me.Label9)
        Me.GPB.Location = New System.Drawing.Point(561, 1)
        Me.GPB.Name = "GPB"
        Me.GPB.Size = New System.Drawing.Size(255, 68)
        Me.GPB.TabIndex = 31
        Me.GPB.TabStop = False
        '
        'BtnSetpb
        '
        Me.BtnSetpb.Location = New System.Drawing.Point(119, 36)
        Me.BtnSetpb.Name = "BtnSetpb"
        Me.BtnSetpb.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetpb.TabIndex = 5
        Me.BtnSetpb.Text = "设置"
        Me.BtnSetpb.UseVisualStyleBackColor = True
        '
        'BtnReadPB
        '
        Me.BtnReadPB.Location = New System.Drawing.Point(42, 36)
        Me.BtnReadPB.Name = "BtnReadPB"
        Me.BtnReadPB.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadPB.TabIndex = 4
        Me.BtnReadPB.Text = "读取"
        Me.BtnReadPB.UseVisualStyleBackColor = True
        '
        'TxtPB
        '
        Me.TxtPB.Location = New System.Drawing.Point(154, 11)
        Me.TxtPB.Name = "TxtPB"
        Me.TxtPB.Size = New System.Drawing.Size(73, 21)
        Me.TxtPB.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(143, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "零点屏蔽值(1～1000‰)："
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(120, 11)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(78, 23)
        Me.Button2.TabIndex = 30
        Me.Button2.Text = "电能清零"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 23)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "编程开关打开"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GMCOut
        '
        Me.GMCOut.Controls.Add(Me.TxtPWDZL)
        Me.GMCOut.Controls.Add(Me.LblPWD)
        Me.GMCOut.Controls.Add(Me.BtnSetZLZX)
        Me.GMCOut.Controls.Add(Me.BtnSetMC20810)
        Me.GMCOut.Controls.Add(Me.BtnSetMC2086)
        Me.GMCOut.Controls.Add(Me.BtnReadMC208)
        Me.GMCOut.Controls.Add(Me.CmbMC208)
        Me.GMCOut.Controls.Add(Me.Label33)
        Me.GMCOut.Location = New System.Drawing.Point(561, 74)
        Me.GMCOut.Name = "GMCOut"
        Me.GMCOut.Size = New System.Drawing.Size(241, 141)
        Me.GMCOut.TabIndex = 5
        Me.GMCOut.TabStop = False
        '
        'TxtPWDZL
        '
        Me.TxtPWDZL.Location = New System.Drawing.Point(111, 47)
        Me.TxtPWDZL.Name = "TxtPWDZL"
        Me.TxtPWDZL.Size = New System.Drawing.Size(99, 21)
        Me.TxtPWDZL.TabIndex = 35
        '
        'LblPWD
        '
        Me.LblPWD.AutoSize = True
        Me.LblPWD.Location = New System.Drawing.Point(44, 50)
        Me.LblPWD.Name = "LblPWD"
        Me.LblPWD.Size = New System.Drawing.Size(71, 12)
        Me.LblPWD.TabIndex = 34
        Me.LblPWD.Text = "密码(6位)："
        '
        'BtnSetZLZX
        '
        Me.BtnSetZLZX.Location = New System.Drawing.Point(93, 74)
        Me.BtnSetZLZX.Name = "BtnSetZLZX"
        Me.BtnSetZLZX.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetZLZX.TabIndex = 33
        Me.BtnSetZLZX.Text = "设置"
        Me.BtnSetZLZX.UseVisualStyleBackColor = True
        '
        'BtnSetMC20810
        '
        Me.BtnSetMC20810.Location = New System.Drawing.Point(118, 105)
        Me.BtnSetMC20810.Name = "BtnSetMC20810"
        Me.BtnSetMC20810.Size = New System.Drawing.Size(107, 23)
        Me.BtnSetMC20810.TabIndex = 32
        Me.BtnSetMC20810.Text = "设置(10功能码)"
        Me.BtnSetMC20810.UseVisualStyleBackColor = True
        '
        'BtnSetMC2086
        '
        Me.BtnSetMC2086.Location = New System.Drawing.Point(5, 105)
        Me.BtnSetMC2086.Name = "BtnSetMC2086"
        Me.BtnSetMC2086.Size = New System.Drawing.Size(100, 23)
        Me.BtnSetMC2086.TabIndex = 31
        Me.BtnSetMC2086.Text = "设置(06功能码)"
        Me.BtnSetMC2086.UseVisualStyleBackColor = True
        '
        'BtnReadMC208
        '
        Me.BtnReadMC208.Location = New System.Drawing.Point(20, 74)
        Me.BtnReadMC208.Name = "BtnReadMC208"
        Me.BtnReadMC208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadMC208.TabIndex = 30
        Me.BtnReadMC208.Text = "读取"
        Me.BtnReadMC208.UseVisualStyleBackColor = True
        '
        'CmbMC208
        '
        Me.CmbMC208.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMC208.FormattingEnabled = True
        Me.CmbMC208.Location = New System.Drawing.Point(111, 20)
        Me.CmbMC208.Name = "CmbMC208"
        Me.CmbMC208.Size = New System.Drawing.Size(99, 20)
        Me.CmbMC208.TabIndex = 3
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(4, 26)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(101, 12)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "脉冲输出口设置："
        '
        'GMC
        '
        Me.GMC.Controls.Add(Me.BtnSet208)
        Me.GMC.Controls.Add(Me.BtnRead208)
        Me.GMC.Controls.Add(Me.TxtPWD208)
        Me.GMC.Controls.Add(Me.Label32)
        Me.GMC.Controls.Add(Me.TxtMC208)
        Me.GMC.Controls.Add(Me.Label31)
        Me.GMC.Controls.Add(Me.ChkZX2081)
        Me.GMC.Controls.Add(Me.ChkZX2080)
        Me.GMC.Controls.Add(Me.ChkZX2085)
        Me.GMC.Controls.Add(Me.ChkZX2084)
        Me.GMC.Controls.Add(Me.ChkZX2083)
        Me.GMC.Controls.Add(Me.ChkZX2082)
        Me.GMC.Location = New System.Drawing.Point(219, 202)
        Me.GMC.Name = "GMC"
        Me.GMC.Size = New System.Drawing.Size(252, 248)
        Me.GMC.TabIndex = 4
        Me.GMC.TabStop = False
        '
        'BtnSet208
        '
        Me.BtnSet208.Location = New System.Drawing.Point(140, 213)
        Me.BtnSet208.Name = "BtnSet208"
        Me.BtnSet208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSet208.TabIndex = 31
        Me.BtnSet208.Text = "设置"
        Me.BtnSet208.UseVisualStyleBackColor = True
        '
        'BtnRead208
        '
        Me.BtnRead208.Location = New System.Drawing.Point(63, 213)
        Me.BtnRead208.Name = "BtnRead208"
        Me.BtnRead208.Size = New System.Drawing.Size(60, 23)
        Me.BtnRead208.TabIndex = 30
        Me.BtnRead208.Text = "读取"
        Me.BtnRead208.UseVisualStyleBackColor = True
        '
        'TxtPWD208
        '
        Me.TxtPWD208.Location = New System.Drawing.Point(74, 186)
        Me.TxtPWD208.Name = "TxtPWD208"
        Me.TxtPWD208.Size = New System.Drawing.Size(157, 21)
        Me.TxtPWD208.TabIndex = 27
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(7, 189)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(71, 12)
        Me.Label32.TabIndex = 26
        Me.Label32.Text = "密码(6位)："
        '
        'TxtMC208
        '
        Me.TxtMC208.Location = New System.Drawing.Point(74, 159)
        Me.TxtMC208.Name = "TxtMC208"
        Me.TxtMC208.Size = New System.Drawing.Size(73, 21)
        Me.TxtMC208.TabIndex = 25
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(13, 162)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(65, 12)
        Me.Label31.TabIndex = 24
        Me.Label31.Text = "脉冲常数："
        '
        'ChkZX2081
        '
        Me.ChkZX2081.AutoSize = True
        Me.ChkZX2081.Location = New System.Drawing.Point(15, 42)
        Me.ChkZX2081.Name = "ChkZX2081"
        Me.ChkZX2081.Size = New System.Drawing.Size(204, 16)
        Me.ChkZX2081.TabIndex = 23
        Me.ChkZX2081.Text = "ModBus实际值输出电能乘电流变比"
        Me.ChkZX2081.UseVisualStyleBackColor = True
        '
        'ChkZX2080
        '
        Me.ChkZX2080.AutoSize = True
        Me.ChkZX2080.Location = New System.Drawing.Point(15, 20)
        Me.ChkZX2080.Name = "ChkZX2080"
        Me.ChkZX2080.Size = New System.Drawing.Size(216, 16)
        Me.ChkZX2080.TabIndex = 22
        Me.ChkZX2080.Text = "ModBus实际值输出电参数乘电流变比"
        Me.ChkZX2080.UseVisualStyleBackColor = True
        '
        'ChkZX2085
        '
        Me.ChkZX2085.AutoSize = True
        Me.ChkZX2085.Location = New System.Drawing.Point(15, 130)
        Me.ChkZX2085.Name = "ChkZX2085"
        Me.ChkZX2085.Size = New System.Drawing.Size(150, 16)
        Me.ChkZX2085.TabIndex = 21
        Me.ChkZX2085.Text = "645通讯电能乘电流变比"
        Me.ChkZX2085.UseVisualStyleBackColor = True
        '
        'ChkZX2084
        '
        Me.ChkZX2084.AutoSize = True
        Me.ChkZX2084.Location = New System.Drawing.Point(15, 108)
        Me.ChkZX2084.Name = "ChkZX2084"
        Me.ChkZX2084.Size = New System.Drawing.Size(162, 16)
        Me.ChkZX2084.TabIndex = 20
        Me.ChkZX2084.Text = "645通讯电参数乘电流变比"
        Me.ChkZX2084.UseVisualStyleBackColor = True
        '
        'ChkZX2083
        '
        Me.ChkZX2083.AutoSize = True
        Me.ChkZX2083.Location = New System.Drawing.Point(15, 86)
        Me.ChkZX2083.Name = "ChkZX2083"
        Me.ChkZX2083.Size = New System.Drawing.Size(132, 16)
        Me.ChkZX2083.TabIndex = 19
        Me.ChkZX2083.Text = "显示电能乘电流变比"
        Me.ChkZX2083.UseVisualStyleBackColor = True
        '
        'ChkZX2082
        '
        Me.ChkZX2082.AutoSize = True
        Me.ChkZX2082.Location = New System.Drawing.Point(15, 64)
        Me.ChkZX2082.Name = "ChkZX2082"
        Me.ChkZX2082.Size = New System.Drawing.Size(144, 16)
        Me.ChkZX2082.TabIndex = 18
        Me.ChkZX2082.Text = "显示电参数乘电流变比"
        Me.ChkZX2082.UseVisualStyleBackColor = True
        '
        'Gtime208
        '
        Me.Gtime208.Controls.Add(Me.Label34)
        Me.Gtime208.Controls.Add(Me.BtnSetTime208)
        Me.Gtime208.Controls.Add(Me.BtnReadTime208)
        Me.Gtime208.Controls.Add(Me.RadioButton4)
        Me.Gtime208.Controls.Add(Me.RadioButton3)
        Me.Gtime208.Controls.Add(Me.TxtSecond)
        Me.Gtime208.Controls.Add(Me.Label30)
        Me.Gtime208.Controls.Add(Me.TxtMinute)
        Me.Gtime208.Controls.Add(Me.Label29)
        Me.Gtime208.Controls.Add(Me.TxtHour)
        Me.Gtime208.Controls.Add(Me.Label28)
        Me.Gtime208.Controls.Add(Me.TxtWeek)
        Me.Gtime208.Controls.Add(Me.Label27)
        Me.Gtime208.Controls.Add(Me.TxtDay)
        Me.Gtime208.Controls.Add(Me.Label26)
        Me.Gtime208.Controls.Add(Me.TxtMonth)
        Me.Gtime208.Controls.Add(Me.Label25)
        Me.Gtime208.Controls.Add(Me.TxtYear)
        Me.Gtime208.Controls.Add(Me.Label24)
        Me.Gtime208.Location = New System.Drawing.Point(217, 87)
        Me.Gtime208.Name = "Gtime208"
        Me.Gtime208.Size = New System.Drawing.Size(338, 115)
        Me.Gtime208.TabIndex = 3
        Me.Gtime208.TabStop = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(13, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 12)
        Me.Label34.TabIndex = 30
        Me.Label34.Text = "20"
        '
        'BtnSetTime208
        '
        Me.BtnSetTime208.Location = New System.Drawing.Point(265, 74)
        Me.BtnSetTime208.Name = "BtnSetTime208"
        Me.BtnSetTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetTime208.TabIndex = 29
        Me.BtnSetTime208.Text = "设置"
        Me.BtnSetTime208.UseVisualStyleBackColor = True
        '
        'BtnReadTime208
        '
        Me.BtnReadTime208.Location = New System.Drawing.Point(199, 74)
        Me.BtnReadTime208.Name = "BtnReadTime208"
        Me.BtnReadTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadTime208.TabIndex = 28
        Me.BtnReadTime208.Text = "读取"
        Me.BtnReadTime208.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(114, 77)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(83, 16)
        Me.RadioButton4.TabIndex = 27
        Me.RadioButton4.Text = "自定义时间"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(20, 77)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton3.TabIndex = 26
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "系统时间"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'TxtSecond
        '
        Me.TxtSecond.Location = New System.Drawing.Point(161, 47)
        Me.TxtSecond.Name = "TxtSecond"
        Me.TxtSecond.Size = New System.Drawing.Size(47, 21)
        Me.TxtSecond.TabIndex = 24
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(205, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(17, 12)
        Me.Label30.TabIndex = 25
        Me.Label30.Text = "秒"
        '
        'TxtMinute
        '
        Me.TxtMinute.Location = New System.Drawing.Point(88, 47)
        Me.TxtMinute.Name = "TxtMinute"
        Me.TxtMinute.Size = New System.Drawing.Size(47, 21)
        Me.TxtMinute.TabIndex = 22
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(138, 50)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 12)
        Me.Label29.TabIndex = 23
        Me.Label29.Text = "分"
        '
        'TxtHour
        '
        Me.TxtHour.Location = New System.Drawing.Point(18, 47)
        Me.TxtHour.Name = "TxtHour"
        Me.TxtHour.Size = New System.Drawing.Size(47, 21)
        Me.TxtHour.TabIndex = 20
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(65, 51)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(17, 12)
        Me.Label28.TabIndex = 21
        Me.Label28.Text = "时"
        '
        'TxtWeek
        '
        Me.TxtWeek.Location = New System.Drawing.Point(265, 16)
        Me.TxtWeek.Name = "TxtWeek"
        Me.TxtWeek.Size = New System.Drawing.Size(47, 21)
        Me.TxtWeek.TabIndex = 18
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(242, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 12)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "周"
        '
        'TxtDay
        '
        Me.TxtDay.Location = New System.Drawing.Point(161, 16)
        Me.TxtDay.Name = "TxtDay"
        Me.TxtDay.Size = New System.Drawing.Size(47, 21)
        Me.TxtDay.TabIndex = 16
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(211, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 12)
        Me.Label26.TabIndex = 17
        Me.Label26.Text = "日"
        '
        'TxtMonth
        '
        Me.TxtMonth.Location = New System.Drawing.Point(88, 16)
        Me.TxtMonth.Name = "TxtMonth"
        Me.TxtMonth.Size = New System.Drawing.Size(47, 21)
        Me.TxtMonth.TabIndex = 14
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(138, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(17, 12)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "月"
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(34, 16)
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(28, 21)
        Me.TxtYear.TabIndex = 12
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(59, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(17, 12)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "年"
        '
        'GUI208
        '
        Me.GUI208.Controls.Add(Me.BtnSetUI208)
        Me.GUI208.Controls.Add(Me.BtnReadUI208)
        Me.GUI208.Controls.Add(Me.TxtIBB208)
        Me.GUI208.Controls.Add(Me.L4)
        Me.GUI208.Controls.Add(Me.TxtUBB208)
        Me.GUI208.Controls.Add(Me.L3)
        Me.GUI208.Controls.Add(Me.TxtI0208)
        Me.GUI208.Controls.Add(Me.L2)
        Me.GUI208.Controls.Add(Me.TxtU0208)
        Me.GUI208.Controls.Add(Me.L1)
        Me.GUI208.Location = New System.Drawing.Point(3, 199)
        Me.GUI208.Name = "GUI208"
        Me.GUI208.Size = New System.Drawing.Size(205, 163)
        Me.GUI208.TabIndex = 2
        Me.GUI208.TabStop = False
        '
        'BtnSetUI208
        '
        Me.BtnSetUI208.Location = New System.Drawing.Point(125, 128)
        Me.BtnSetUI208.Name = "BtnSetUI208"
        Me.BtnSetUI208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetUI208.TabIndex = 19
        Me.BtnSetUI208.Text = "设置"
        Me.BtnSetUI208.UseVisualStyleBackColor = True
        '
        'BtnReadUI208
        '
        Me.BtnReadUI208.Location = New System.Drawing.Point(48, 128)
        Me.BtnReadUI208.Name = "BtnReadUI208"
        Me.BtnReadUI208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadUI208.TabIndex = 18
        Me.BtnReadUI208.Text = "读取"
        Me.BtnReadUI208.UseVisualStyleBackColor = True
        '
        'TxtIBB208
        '
        Me.TxtIBB208.Location = New System.Drawing.Point(125, 101)
        Me.TxtIBB208.Name = "TxtIBB208"
        Me.TxtIBB208.Size = New System.Drawing.Size(73, 21)
        Me.TxtIBB208.TabIndex = 17
        '
        'L4
        '
        Me.L4.AutoSize = True
        Me.L4.Location = New System.Drawing.Point(30, 104)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(65, 12)
        Me.L4.TabIndex = 16
        Me.L4.Text = "电流变比："
        '
        'TxtUBB208
        '
        Me.TxtUBB208.Location = New System.Drawing.Point(125, 74)
        Me.TxtUBB208.Name = "TxtUBB208"
        Me.TxtUBB208.Size = New System.Drawing.Size(73, 21)
        Me.TxtUBB208.TabIndex = 15
        '
        'L3
        '
        Me.L3.AutoSize = True
        Me.L3.Location = New System.Drawing.Point(30, 77)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(65, 12)
        Me.L3.TabIndex = 14
        Me.L3.Text = "电压变比："
        '
        'TxtI0208
        '
        Me.TxtI0208.Location = New System.Drawing.Point(125, 47)
        Me.TxtI0208.Name = "TxtI0208"
        Me.TxtI0208.Size = New System.Drawing.Size(73, 21)
        Me.TxtI0208.TabIndex = 13
        '
        'L2
        '
        Me.L2.AutoSize = True
        Me.L2.Location = New System.Drawing.Point(6, 50)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(125, 12)
        Me.L2.TabIndex = 12
        Me.L2.Text = "电流量程(5～1000A)："
    End Sub

End Class
