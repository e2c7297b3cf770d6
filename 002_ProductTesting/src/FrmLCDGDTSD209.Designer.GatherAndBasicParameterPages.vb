Partial Public Class FrmLCDGDTSD209
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'LvHis_SJ
        '
        Me.LvHis_SJ.UseCompatibleStateImageBehavior = False
        Me.LvHis_SJ.View = System.Windows.Forms.View.Details
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(527, 102)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(125, 12)
        Me.Label36.TabIndex = 127
        Me.Label36.Text = "请选择事件记录条数："
        '
        'CmdReadHisSJ
        '
        Me.CmdReadHisSJ.Location = New System.Drawing.Point(549, 158)
        Me.CmdReadHisSJ.Name = "CmdReadHisSJ"
        Me.CmdReadHisSJ.Size = New System.Drawing.Size(84, 22)
        Me.CmdReadHisSJ.TabIndex = 125
        Me.CmdReadHisSJ.Text = "读事件记录"
        Me.CmdReadHisSJ.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.CmdReadXB2)
        Me.TabPage10.Controls.Add(Me.CmdReadXB)
        Me.TabPage10.Controls.Add(Me.LVXB2)
        Me.TabPage10.Controls.Add(Me.LVXB1)
        Me.TabPage10.Location = New System.Drawing.Point(4, 21)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(814, 462)
        Me.TabPage10.TabIndex = 4
        Me.TabPage10.Text = "电能质量"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'CmdReadXB2
        '
        Me.CmdReadXB2.Location = New System.Drawing.Point(494, 430)
        Me.CmdReadXB2.Name = "CmdReadXB2"
        Me.CmdReadXB2.Size = New System.Drawing.Size(74, 22)
        Me.CmdReadXB2.TabIndex = 123
        Me.CmdReadXB2.Text = "读取"
        Me.CmdReadXB2.UseVisualStyleBackColor = True
        '
        'CmdReadXB
        '
        Me.CmdReadXB.Location = New System.Drawing.Point(148, 430)
        Me.CmdReadXB.Name = "CmdReadXB"
        Me.CmdReadXB.Size = New System.Drawing.Size(74, 22)
        Me.CmdReadXB.TabIndex = 122
        Me.CmdReadXB.Text = "读取"
        Me.CmdReadXB.UseVisualStyleBackColor = True
        '
        'LVXB2
        '
        Me.LVXB2.BackColor = System.Drawing.Color.White
        Me.LVXB2.FullRowSelect = True
        Me.LVXB2.GridLines = True
        Me.LVXB2.Location = New System.Drawing.Point(349, 6)
        Me.LVXB2.Name = "LVXB2"
        Me.LVXB2.Size = New System.Drawing.Size(349, 415)
        Me.LVXB2.TabIndex = 14
        Me.LVXB2.UseCompatibleStateImageBehavior = False
        Me.LVXB2.View = System.Windows.Forms.View.Details
        '
        'LVXB1
        '
        Me.LVXB1.BackColor = System.Drawing.Color.White
        Me.LVXB1.FullRowSelect = True
        Me.LVXB1.GridLines = True
        Me.LVXB1.Location = New System.Drawing.Point(6, 6)
        Me.LVXB1.Name = "LVXB1"
        Me.LVXB1.Size = New System.Drawing.Size(337, 415)
        Me.LVXB1.TabIndex = 13
        Me.LVXB1.UseCompatibleStateImageBehavior = False
        Me.LVXB1.View = System.Windows.Forms.View.Details
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.TxtElecLost)
        Me.TabPage12.Controls.Add(Me.ReadLostNum)
        Me.TabPage12.Controls.Add(Me.CmdReadHis)
        Me.TabPage12.Controls.Add(Me.CmbHisNum)
        Me.TabPage12.Controls.Add(Me.CmbHisType)
        Me.TabPage12.Controls.Add(Me.Label11)
        Me.TabPage12.Controls.Add(Me.LVHis)
        Me.TabPage12.Controls.Add(Me.Label23)
        Me.TabPage12.Location = New System.Drawing.Point(4, 21)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(814, 462)
        Me.TabPage12.TabIndex = 5
        Me.TabPage12.Text = "历史数据"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'TxtElecLost
        '
        Me.TxtElecLost.Location = New System.Drawing.Point(692, 188)
        Me.TxtElecLost.Name = "TxtElecLost"
        Me.TxtElecLost.Size = New System.Drawing.Size(94, 21)
        Me.TxtElecLost.TabIndex = 125
        Me.TxtElecLost.Visible = False
        '
        'ReadLostNum
        '
        Me.ReadLostNum.Location = New System.Drawing.Point(602, 188)
        Me.ReadLostNum.Name = "ReadLostNum"
        Me.ReadLostNum.Size = New System.Drawing.Size(84, 22)
        Me.ReadLostNum.TabIndex = 124
        Me.ReadLostNum.Text = "读掉电次数"
        Me.ReadLostNum.UseVisualStyleBackColor = True
        Me.ReadLostNum.Visible = False
        '
        'CmdReadHis
        '
        Me.CmdReadHis.Location = New System.Drawing.Point(602, 108)
        Me.CmdReadHis.Name = "CmdReadHis"
        Me.CmdReadHis.Size = New System.Drawing.Size(74, 22)
        Me.CmdReadHis.TabIndex = 123
        Me.CmdReadHis.Text = "读 取"
        Me.CmdReadHis.UseVisualStyleBackColor = True
        '
        'CmbHisNum
        '
        Me.CmbHisNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHisNum.FormattingEnabled = True
        Me.CmbHisNum.Location = New System.Drawing.Point(602, 70)
        Me.CmbHisNum.Name = "CmbHisNum"
        Me.CmbHisNum.Size = New System.Drawing.Size(85, 20)
        Me.CmbHisNum.TabIndex = 17
        '
        'CmbHisType
        '
        Me.CmbHisType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHisType.FormattingEnabled = True
        Me.CmbHisType.Location = New System.Drawing.Point(602, 35)
        Me.CmbHisType.Name = "CmbHisType"
        Me.CmbHisType.Size = New System.Drawing.Size(168, 20)
        Me.CmbHisType.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(506, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 12)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "请选择数据类型："
        '
        'LVHis
        '
        Me.LVHis.BackColor = System.Drawing.Color.White
        Me.LVHis.FullRowSelect = True
        Me.LVHis.GridLines = True
        Me.LVHis.Location = New System.Drawing.Point(6, 6)
        Me.LVHis.Name = "LVHis"
        Me.LVHis.Size = New System.Drawing.Size(494, 446)
        Me.LVHis.TabIndex = 14
        Me.LVHis.UseCompatibleStateImageBehavior = False
        Me.LVHis.View = System.Windows.Forms.View.Details
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(529, 73)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 12)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "请选择条数："
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.grpStaus)
        Me.TabPage14.Controls.Add(Me.btnReadTemp)
        Me.TabPage14.Controls.Add(Me.btnReadAnalog)
        Me.TabPage14.Controls.Add(Me.Label53)
        Me.TabPage14.Controls.Add(Me.lstTemp)
        Me.TabPage14.Controls.Add(Me.Label54)
        Me.TabPage14.Controls.Add(Me.lstAnalog)
        Me.TabPage14.Location = New System.Drawing.Point(4, 21)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(814, 462)
        Me.TabPage14.TabIndex = 6
        Me.TabPage14.Text = "从机数据采集"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'grpStaus
        '
        Me.grpStaus.Controls.Add(Me.BtnReadStaus)
        Me.grpStaus.Controls.Add(Me.txtStaus3)
        Me.grpStaus.Controls.Add(Me.Label58)
        Me.grpStaus.Controls.Add(Me.txtStaus2)
        Me.grpStaus.Controls.Add(Me.Label57)
        Me.grpStaus.Controls.Add(Me.txtStaus1)
        Me.grpStaus.Controls.Add(Me.Label56)
        Me.grpStaus.Controls.Add(Me.txtStaus0)
        Me.grpStaus.Controls.Add(Me.Label55)
        Me.grpStaus.Location = New System.Drawing.Point(11, 10)
        Me.grpStaus.Name = "grpStaus"
        Me.grpStaus.Size = New System.Drawing.Size(788, 48)
        Me.grpStaus.TabIndex = 129
        Me.grpStaus.TabStop = False
        Me.grpStaus.Text = "从机通讯状态"
        '
        'BtnReadStaus
        '
        Me.BtnReadStaus.Location = New System.Drawing.Point(679, 17)
        Me.BtnReadStaus.Name = "BtnReadStaus"
        Me.BtnReadStaus.Size = New System.Drawing.Size(62, 22)
        Me.BtnReadStaus.TabIndex = 133
        Me.BtnReadStaus.Text = "读取"
        Me.BtnReadStaus.UseVisualStyleBackColor = True
        '
        'txtStaus3
        '
        Me.txtStaus3.Enabled = False
        Me.txtStaus3.Location = New System.Drawing.Point(560, 18)
        Me.txtStaus3.Name = "txtStaus3"
        Me.txtStaus3.Size = New System.Drawing.Size(52, 21)
        Me.txtStaus3.TabIndex = 132
        Me.txtStaus3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(503, 22)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(59, 12)
        Me.Label58.TabIndex = 131
        Me.Label58.Text = "4号从机："
        '
        'txtStaus2
        '
        Me.txtStaus2.Enabled = False
        Me.txtStaus2.Location = New System.Drawing.Point(405, 17)
        Me.txtStaus2.Name = "txtStaus2"
        Me.txtStaus2.Size = New System.Drawing.Size(52, 21)
        Me.txtStaus2.TabIndex = 130
        Me.txtStaus2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(348, 21)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(59, 12)
        Me.Label57.TabIndex = 129
        Me.Label57.Text = "3号从机："
        '
        'txtStaus1
        '
        Me.txtStaus1.Enabled = False
        Me.txtStaus1.Location = New System.Drawing.Point(240, 18)
        Me.txtStaus1.Name = "txtStaus1"
        Me.txtStaus1.Size = New System.Drawing.Size(52, 21)
        Me.txtStaus1.TabIndex = 128
        Me.txtStaus1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(183, 22)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(59, 12)
        Me.Label56.TabIndex = 127
        Me.Label56.Text = "2号从机："
        '
        'txtStaus0
        '
        Me.txtStaus0.Enabled = False
        Me.txtStaus0.Location = New System.Drawing.Point(64, 18)
        Me.txtStaus0.Name = "txtStaus0"
        Me.txtStaus0.Size = New System.Drawing.Size(52, 21)
        Me.txtStaus0.TabIndex = 126
        Me.txtStaus0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(7, 22)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(59, 12)
        Me.Label55.TabIndex = 125
        Me.Label55.Text = "1号从机："
        '
        'btnReadTemp
        '
        Me.btnReadTemp.Location = New System.Drawing.Point(499, 66)
        Me.btnReadTemp.Name = "btnReadTemp"
        Me.btnReadTemp.Size = New System.Drawing.Size(62, 22)
        Me.btnReadTemp.TabIndex = 128
        Me.btnReadTemp.Text = "读取"
        Me.btnReadTemp.UseVisualStyleBackColor = True
        '
        'btnReadAnalog
        '
        Me.btnReadAnalog.Location = New System.Drawing.Point(118, 66)
        Me.btnReadAnalog.Name = "btnReadAnalog"
        Me.btnReadAnalog.Size = New System.Drawing.Size(74, 22)
        Me.btnReadAnalog.TabIndex = 127
        Me.btnReadAnalog.Text = "读取"
        Me.btnReadAnalog.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(408, 71)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(89, 12)
        Me.Label53.TabIndex = 126
        Me.Label53.Text = "从机温度数据："
        '
        'lstTemp
        '
        Me.lstTemp.BackColor = System.Drawing.Color.White
        Me.lstTemp.FullRowSelect = True
        Me.lstTemp.GridLines = True
        Me.lstTemp.Location = New System.Drawing.Point(410, 93)
        Me.lstTemp.Name = "lstTemp"
        Me.lstTemp.Size = New System.Drawing.Size(391, 361)
        Me.lstTemp.TabIndex = 125
        Me.lstTemp.UseCompatibleStateImageBehavior = False
        Me.lstTemp.View = System.Windows.Forms.View.Details
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(13, 71)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(101, 12)
        Me.Label54.TabIndex = 124
        Me.Label54.Text = "从机模拟量数据："
        '
        'lstAnalog
        '
        Me.lstAnalog.BackColor = System.Drawing.Color.White
        Me.lstAnalog.FullRowSelect = True
        Me.lstAnalog.GridLines = True
        Me.lstAnalog.Location = New System.Drawing.Point(13, 93)
        Me.lstAnalog.Name = "lstAnalog"
        Me.lstAnalog.Size = New System.Drawing.Size(391, 362)
        Me.lstAnalog.TabIndex = 123
        Me.lstAnalog.UseCompatibleStateImageBehavior = False
        Me.lstAnalog.View = System.Windows.Forms.View.Details
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TabControl3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(844, 498)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "参数配置"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage11)
        Me.TabControl3.Controls.Add(Me.TabPage13)
        Me.TabControl3.Location = New System.Drawing.Point(6, 8)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(832, 487)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TextBox1)
        Me.TabPage5.Controls.Add(Me.Button4)
        Me.TabPage5.Controls.Add(Me.GPForPower2)
        Me.TabPage5.Controls.Add(Me.GPForPower1)
        Me.TabPage5.Controls.Add(Me.GPActPower)
        Me.TabPage5.Controls.Add(Me.GPBB)
        Me.TabPage5.Controls.Add(Me.BtnSetPara)
        Me.TabPage5.Controls.Add(Me.BtnReadPara)
        Me.TabPage5.Controls.Add(Me.GI)
        Me.TabPage5.Controls.Add(Me.Gpara)
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(824, 462)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "基本参数设置"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(534, 430)
        Me.TextBox1.MaxLength = 6
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(180, 21)
        Me.TextBox1.TabIndex = 26
        Me.TextBox1.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(444, 426)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 30)
        Me.Button4.TabIndex = 25
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'GPForPower2
        '
        Me.GPForPower2.Controls.Add(Me.GroupBox19)
        Me.GPForPower2.Controls.Add(Me.GroupBox20)
        Me.GPForPower2.Controls.Add(Me.GroupBox22)
        Me.GPForPower2.Controls.Add(Me.GroupBox23)
        Me.GPForPower2.Controls.Add(Me.GroupBox24)
        Me.GPForPower2.Controls.Add(Me.GroupBox25)
        Me.GPForPower2.Controls.Add(Me.GroupBox26)
        Me.GPForPower2.Controls.Add(Me.GroupBox27)
        Me.GPForPower2.Location = New System.Drawing.Point(527, 186)
        Me.GPForPower2.Name = "GPForPower2"
        Me.GPForPower2.Size = New System.Drawing.Size(252, 235)
        Me.GPForPower2.TabIndex = 24
        Me.GPForPower2.TabStop = False
        Me.GPForPower2.Text = "无功2组合方式特征字"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.radForPower2B)
        Me.GroupBox19.Controls.Add(Me.radForPower2A)
        Me.GroupBox19.Location = New System.Drawing.Point(129, 128)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox19.TabIndex = 7
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Ⅲ象限"
        '
        'radForPower2B
        '
        Me.radForPower2B.AutoSize = True
        Me.radForPower2B.Location = New System.Drawing.Point(59, 20)
        Me.radForPower2B.Name = "radForPower2B"
        Me.radForPower2B.Size = New System.Drawing.Size(35, 16)
        Me.radForPower2B.TabIndex = 2
        Me.radForPower2B.Text = "减"
        Me.radForPower2B.UseVisualStyleBackColor = True
        '
        'radForPower2A
        '
        Me.radForPower2A.AutoSize = True
        Me.radForPower2A.Checked = True
        Me.radForPower2A.Location = New System.Drawing.Point(7, 20)
        Me.radForPower2A.Name = "radForPower2A"
        Me.radForPower2A.Size = New System.Drawing.Size(47, 16)
        Me.radForPower2A.TabIndex = 1
        Me.radForPower2A.TabStop = True
        Me.radForPower2A.Text = "不减"
        Me.radForPower2A.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.radForPower29)
        Me.GroupBox20.Controls.Add(Me.radForPower28)
        Me.GroupBox20.Location = New System.Drawing.Point(13, 127)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox20.TabIndex = 6
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Ⅲ象限"
        '
        'radForPower29
        '
        Me.radForPower29.AutoSize = True
        Me.radForPower29.Location = New System.Drawing.Point(59, 20)
        Me.radForPower29.Name = "radForPower29"
        Me.radForPower29.Size = New System.Drawing.Size(35, 16)
        Me.radForPower29.TabIndex = 2
        Me.radForPower29.Text = "加"
        Me.radForPower29.UseVisualStyleBackColor = True
        '
        'radForPower28
        '
        Me.radForPower28.AutoSize = True
        Me.radForPower28.Checked = True
        Me.radForPower28.Location = New System.Drawing.Point(7, 20)
        Me.radForPower28.Name = "radForPower28"
        Me.radForPower28.Size = New System.Drawing.Size(47, 16)
        Me.radForPower28.TabIndex = 1
        Me.radForPower28.TabStop = True
        Me.radForPower28.Text = "不加"
        Me.radForPower28.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.radForPower2F)
        Me.GroupBox22.Controls.Add(Me.radForPower2E)
        Me.GroupBox22.Location = New System.Drawing.Point(128, 180)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox22.TabIndex = 5
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Ⅳ象限"
        '
        'radForPower2F
        '
        Me.radForPower2F.AutoSize = True
        Me.radForPower2F.Location = New System.Drawing.Point(59, 20)
        Me.radForPower2F.Name = "radForPower2F"
        Me.radForPower2F.Size = New System.Drawing.Size(35, 16)
        Me.radForPower2F.TabIndex = 2
        Me.radForPower2F.Text = "减"
        Me.radForPower2F.UseVisualStyleBackColor = True
        '
        'radForPower2E
        '
        Me.radForPower2E.AutoSize = True
        Me.radForPower2E.Checked = True
        Me.radForPower2E.Location = New System.Drawing.Point(7, 20)
        Me.radForPower2E.Name = "radForPower2E"
        Me.radForPower2E.Size = New System.Drawing.Size(47, 16)
        Me.radForPower2E.TabIndex = 1
        Me.radForPower2E.TabStop = True
        Me.radForPower2E.Text = "不减"
        Me.radForPower2E.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.radForPower2D)
        Me.GroupBox23.Controls.Add(Me.radForPower2C)
        Me.GroupBox23.Location = New System.Drawing.Point(12, 179)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox23.TabIndex = 4
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Ⅳ象限"
        '
        'radForPower2D
        '
        Me.radForPower2D.AutoSize = True
        Me.radForPower2D.Location = New System.Drawing.Point(59, 20)
        Me.radForPower2D.Name = "radForPower2D"
        Me.radForPower2D.Size = New System.Drawing.Size(35, 16)
        Me.radForPower2D.TabIndex = 2
        Me.radForPower2D.Text = "加"
        Me.radForPower2D.UseVisualStyleBackColor = True
        '
        'radForPower2C
        '
        Me.radForPower2C.AutoSize = True
        Me.radForPower2C.Checked = True
        Me.radForPower2C.Location = New System.Drawing.Point(7, 20)
        Me.radForPower2C.Name = "radForPower2C"
        Me.radForPower2C.Size = New System.Drawing.Size(47, 16)
        Me.radForPower2C.TabIndex = 1
        Me.radForPower2C.TabStop = True
        Me.radForPower2C.Text = "不加"
        Me.radForPower2C.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.radForPower23)
        Me.GroupBox24.Controls.Add(Me.radForPower22)
        Me.GroupBox24.Location = New System.Drawing.Point(128, 21)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox24.TabIndex = 3
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Ⅰ象限"
        '
        'radForPower23
        '
        Me.radForPower23.AutoSize = True
        Me.radForPower23.Location = New System.Drawing.Point(59, 20)
        Me.radForPower23.Name = "radForPower23"
        Me.radForPower23.Size = New System.Drawing.Size(35, 16)
        Me.radForPower23.TabIndex = 2
        Me.radForPower23.Text = "减"
        Me.radForPower23.UseVisualStyleBackColor = True
        '
        'radForPower22
        '
        Me.radForPower22.AutoSize = True
        Me.radForPower22.Checked = True
        Me.radForPower22.Location = New System.Drawing.Point(7, 20)
        Me.radForPower22.Name = "radForPower22"
        Me.radForPower22.Size = New System.Drawing.Size(47, 16)
        Me.radForPower22.TabIndex = 1
        Me.radForPower22.TabStop = True
        Me.radForPower22.Text = "不减"
        Me.radForPower22.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.radForPower21)
        Me.GroupBox25.Controls.Add(Me.radForPower20)
        Me.GroupBox25.Location = New System.Drawing.Point(12, 20)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox25.TabIndex = 2
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Ⅰ象限"
        '
        'radForPower21
        '
        Me.radForPower21.AutoSize = True
        Me.radForPower21.Location = New System.Drawing.Point(59, 20)
        Me.radForPower21.Name = "radForPower21"
        Me.radForPower21.Size = New System.Drawing.Size(35, 16)
        Me.radForPower21.TabIndex = 2
        Me.radForPower21.Text = "加"
        Me.radForPower21.UseVisualStyleBackColor = True
        '
        'radForPower20
        '
        Me.radForPower20.AutoSize = True
        Me.radForPower20.Checked = True
        Me.radForPower20.Location = New System.Drawing.Point(7, 20)
        Me.radForPower20.Name = "radForPower20"
        Me.radForPower20.Size = New System.Drawing.Size(47, 16)
        Me.radForPower20.TabIndex = 1
        Me.radForPower20.TabStop = True
        Me.radForPower20.Text = "不加"
        Me.radForPower20.UseVisualStyleBackColor = True
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.radForPower27)
        Me.GroupBox26.Controls.Add(Me.radForPower26)
        Me.GroupBox26.Location = New System.Drawing.Point(127, 73)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox26.TabIndex = 1
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Ⅱ象限"
        '
        'radForPower27
        '
        Me.radForPower27.AutoSize = True
        Me.radForPower27.Location = New System.Drawing.Point(59, 20)
        Me.radForPower27.Name = "radForPower27"
        Me.radForPower27.Size = New System.Drawing.Size(35, 16)
        Me.radForPower27.TabIndex = 2
        Me.radForPower27.Text = "减"
        Me.radForPower27.UseVisualStyleBackColor = True
        '
        'radForPower26
        '
        Me.radForPower26.AutoSize = True
        Me.radForPower26.Checked = True
        Me.radForPower26.Location = New System.Drawing.Point(7, 20)
        Me.radForPower26.Name = "radForPower26"
        Me.radForPower26.Size = New System.Drawing.Size(47, 16)
        Me.radForPower26.TabIndex = 1
        Me.radForPower26.TabStop = True
        Me.radForPower26.Text = "不减"
        Me.radForPower26.UseVisualStyleBackColor = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.radForPower25)
        Me.GroupBox27.Controls.Add(Me.radForPower24)
        Me.GroupBox27.Location = New System.Drawing.Point(11, 72)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox27.TabIndex = 0
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Ⅱ象限"
        '
        'radForPower25
        '
        Me.radForPower25.AutoSize = True
        Me.radForPower25.Location = New System.Drawing.Point(59, 20)
        Me.radForPower25.Name = "radForPower25"
        Me.radForPower25.Size = New System.Drawing.Size(35, 16)
        Me.radForPower25.TabIndex = 2
        Me.radForPower25.Text = "加"
        Me.radForPower25.UseVisualStyleBackColor = True
        '
        'radForPower24
        '
        Me.radForPower24.AutoSize = True
        Me.radForPower24.Checked = True
        Me.radForPower24.Location = New System.Drawing.Point(7, 20)
        Me.radForPower24.Name = "radForPower24"
        Me.radForPower24.Size = New System.Drawing.Size(47, 16)
        Me.radForPower24.TabIndex = 1
        Me.radForPower24.TabStop = True
        Me.radForPower24.Text = "不加"
        Me.radForPower24.UseVisualStyleBackColor = True
        '
        'GPForPower1
        '
        Me.GPForPower1.Controls.Add(Me.GroupBox14)
        Me.GPForPower1.Controls.Add(Me.GroupBox15)
        Me.GPForPower1.Controls.Add(Me.GroupBox16)
        Me.GPForPower1.Controls.Add(Me.GroupBox17)
        Me.GPForPower1.Controls.Add(Me.GroupBox10)
        Me.GPForPower1.Controls.Add(Me.GroupBox11)
        Me.GPForPower1.Controls.Add(Me.GroupBox12)
        Me.GPForPower1.Controls.Add(Me.GroupBox13)
        Me.GPForPower1.Location = New System.Drawing.Point(260, 186)
        Me.GPForPower1.Name = "GPForPower1"
        Me.GPForPower1.Size = New System.Drawing.Size(245, 235)
        Me.GPForPower1.TabIndex = 23
        Me.GPForPower1.TabStop = False
        Me.GPForPower1.Text = "无功1组合方式特征字"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.radForPower1B)
        Me.GroupBox14.Controls.Add(Me.radForPower1A)
        Me.GroupBox14.Location = New System.Drawing.Point(129, 128)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox14.TabIndex = 7
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Ⅲ象限"
        '
        'radForPower1B
        '
        Me.radForPower1B.AutoSize = True
        Me.radForPower1B.Location = New System.Drawing.Point(59, 20)
        Me.radForPower1B.Name = "radForPower1B"
        Me.radForPower1B.Size = New System.Drawing.Size(35, 16)
        Me.radForPower1B.TabIndex = 2
        Me.radForPower1B.Text = "减"
        Me.radForPower1B.UseVisualStyleBackColor = True
        '
        'radForPower1A
        '
        Me.radForPower1A.AutoSize = True
        Me.radForPower1A.Checked = True
        Me.radForPower1A.Location = New System.Drawing.Point(7, 20)
        Me.radForPower1A.Name = "radForPower1A"
        Me.radForPower1A.Size = New System.Drawing.Size(47, 16)
        Me.radForPower1A.TabIndex = 1
        Me.radForPower1A.TabStop = True
        Me.radForPower1A.Text = "不减"
        Me.radForPower1A.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.radForPower19)
        Me.GroupBox15.Controls.Add(Me.radForPower18)
        Me.GroupBox15.Location = New System.Drawing.Point(13, 127)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox15.TabIndex = 6
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Ⅲ象限"
        '
        'radForPower19
        '
        Me.radForPower19.AutoSize = True
        Me.radForPower19.Location = New System.Drawing.Point(59, 20)
        Me.radForPower19.Name = "radForPower19"
        Me.radForPower19.Size = New System.Drawing.Size(35, 16)
        Me.radForPower19.TabIndex = 2
        Me.radForPower19.Text = "加"
        Me.radForPower19.UseVisualStyleBackColor = True
        '
        'radForPower18
        '
        Me.radForPower18.AutoSize = True
        Me.radForPower18.Checked = True
        Me.radForPower18.Location = New System.Drawing.Point(7, 20)
        Me.radForPower18.Name = "radForPower18"
        Me.radForPower18.Size = New System.Drawing.Size(47, 16)
        Me.radForPower18.TabIndex = 1
        Me.radForPower18.TabStop = True
        Me.radForPower18.Text = "不加"
        Me.radForPower18.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.radForPower1F)
        Me.GroupBox16.Controls.Add(Me.radForPower1E)
        Me.GroupBox16.Location = New System.Drawing.Point(128, 180)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox16.TabIndex = 5
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Ⅳ象限"
        '
        'radForPower1F
        '
        Me.radForPower1F.AutoSize = True
        Me.radForPower1F.Location = New System.Drawing.Point(59, 20)
        Me.radForPower1F.Name = "radForPower1F"
        Me.radForPower1F.Size = New System.Drawing.Size(35, 16)
        Me.radForPower1F.TabIndex = 2
        Me.radForPower1F.Text = "减"
        Me.radForPower1F.UseVisualStyleBackColor = True
        '
        'radForPower1E
        '
        Me.radForPower1E.AutoSize = True
        Me.radForPower1E.Checked = True
        Me.radForPower1E.Location = New System.Drawing.Point(7, 20)
        Me.radForPower1E.Name = "radForPower1E"
        Me.radForPower1E.Size = New System.Drawing.Size(47, 16)
        Me.radForPower1E.TabIndex = 1
        Me.radForPower1E.TabStop = True
        Me.radForPower1E.Text = "不减"
        Me.radForPower1E.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.radForPower1D)
        Me.GroupBox17.Controls.Add(Me.radForPower1C)
        Me.GroupBox17.Location = New System.Drawing.Point(12, 179)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox17.TabIndex = 4
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Ⅳ象限"
        '
        'radForPower1D
        '
        Me.radForPower1D.AutoSize = True
        Me.radForPower1D.Location = New System.Drawing.Point(59, 20)
        Me.radForPower1D.Name = "radForPower1D"
        Me.radForPower1D.Size = New System.Drawing.Size(35, 16)
        Me.radForPower1D.TabIndex = 2
        Me.radForPower1D.Text = "加"
        Me.radForPower1D.UseVisualStyleBackColor = True
        '
        'radForPower1C
        '
        Me.radForPower1C.AutoSize = True
        Me.radForPower1C.Checked = True
        Me.radForPower1C.Location = New System.Drawing.Point(7, 20)
        Me.radForPower1C.Name = "radForPower1C"
        Me.radForPower1C.Size = New System.Drawing.Size(47, 16)
        Me.radForPower1C.TabIndex = 1
        Me.radForPower1C.TabStop = True
        Me.radForPower1C.Text = "不加"
        Me.radForPower1C.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.radForPower13)
        Me.GroupBox10.Controls.Add(Me.radForPower12)
        Me.GroupBox10.Location = New System.Drawing.Point(128, 21)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox10.TabIndex = 3
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Ⅰ象限"
        '
        'radForPower13
        '
        Me.radForPower13.AutoSize = True
        Me.radForPower13.Location = New System.Drawing.Point(59, 20)
        Me.radForPower13.Name = "radForPower13"
        Me.radForPower13.Size = New System.Drawing.Size(35, 16)
        Me.radForPower13.TabIndex = 2
        Me.radForPower13.Text = "减"
        Me.radForPower13.UseVisualStyleBackColor = True
        '
        'radForPower12
        '
        Me.radForPower12.AutoSize = True
        Me.radForPower12.Checked = True
        Me.radForPower12.Location = New System.Drawing.Point(7, 20)
        Me.radForPower12.Name = "radForPower12"
        Me.radForPower12.Size = New System.Drawing.Size(47, 16)
        Me.radForPower12.TabIndex = 1
        Me.radForPower12.TabStop = True
        Me.radForPower12.Text = "不减"
        Me.radForPower12.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.radForPower11)
        Me.GroupBox11.Controls.Add(Me.radForPower10)
        Me.GroupBox11.Location = New System.Drawing.Point(12, 20)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Ⅰ象限"
        '
        'radForPower11
        '
        Me.radForPower11.AutoSize = True
        Me.radForPower11.Location = New System.Drawing.Point(59, 20)
        Me.radForPower11.Name = "radForPower11"
        Me.radForPower11.Size = New System.Drawing.Size(35, 16)
        Me.radForPower11.TabIndex = 2
        Me.radForPower11.Text = "加"
        Me.radForPower11.UseVisualStyleBackColor = True
        '
        'radForPower10
        '
        Me.radForPower10.AutoSize = True
        Me.radForPower10.Checked = True
        Me.radForPower10.Location = New System.Drawing.Point(7, 20)
        Me.radForPower10.Name = "radForPower10"
        Me.radForPower10.Size = New System.Drawing.Size(47, 16)
        Me.radForPower10.TabIndex = 1
        Me.radForPower10.TabStop = True
        Me.radForPower10.Text = "不加"
        Me.radForPower10.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.radForPower17)
        Me.GroupBox12.Controls.Add(Me.radForPower16)
        Me.GroupBox12.Location = New System.Drawing.Point(127, 73)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Ⅱ象限"
        '
        'radForPower17
        '
        Me.radForPower17.AutoSize = True
        Me.radForPower17.Location = New System.Drawing.Point(59, 20)
        Me.radForPower17.Name = "radForPower17"
        Me.radForPower17.Size = New System.Drawing.Size(35, 16)
        Me.radForPower17.TabIndex = 2
        Me.radForPower17.Text = "减"
        Me.radForPower17.UseVisualStyleBackColor = True
        '
        'radForPower16
        '
        Me.radForPower16.AutoSize = True
        Me.radForPower16.Checked = True
        Me.radForPower16.Location = New System.Drawing.Point(7, 20)
        Me.radForPower16.Name = "radForPower16"
        Me.radForPower16.Size = New System.Drawing.Size(47, 16)
        Me.radForPower16.TabIndex = 1
        Me.radForPower16.TabStop = True
        Me.radForPower16.Text = "不减"
        Me.radForPower16.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.radForPower15)
        Me.GroupBox13.Controls.Add(Me.radForPower14)
        Me.GroupBox13.Location = New System.Drawing.Point(11, 72)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox13.TabIndex = 0
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Ⅱ象限"
        '
        'radForPower15
        '
        Me.radForPower15.AutoSize = True
        Me.radForPower15.Location = New System.Drawing.Point(59, 20)
        Me.radForPower15.Name = "radForPower15"
        Me.radForPower15.Size = New System.Drawing.Size(35, 16)
        Me.radForPower15.TabIndex = 2
        Me.radForPower15.Text = "加"
        Me.radForPower15.UseVisualStyleBackColor = True
        '
        'radForPower14
        '
        Me.radForPower14.AutoSize = True
        Me.radForPower14.Checked = True
        Me.radForPower14.Location = New System.Drawing.Point(7, 20)
        Me.radForPower14.Name = "radForPower14"
        Me.radForPower14.Size = New System.Drawing.Size(47, 16)
        Me.radForPower14.TabIndex = 1
        Me.radForPower14.TabStop = True
        Me.radForPower14.Text = "不加"
        Me.radForPower14.UseVisualStyleBackColor = True
        '
        'GPActPower
        '
        Me.GPActPower.Controls.Add(Me.GroupBox7)
        Me.GPActPower.Controls.Add(Me.GroupBox8)
        Me.GPActPower.Controls.Add(Me.GroupBox5)
        Me.GPActPower.Controls.Add(Me.GroupBox6)
        Me.GPActPower.Location = New System.Drawing.Point(257, 18)
        Me.GPActPower.Name = "GPActPower"
        Me.GPActPower.Size = New System.Drawing.Size(245, 162)
        Me.GPActPower.TabIndex = 22
        Me.GPActPower.TabStop = False
        Me.GPActPower.Text = "有功组合方式特征字"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.radActPower1)
        Me.GroupBox7.Controls.Add(Me.radActPower0)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 23)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "正向有功"
        '
        'radActPower1
        '
        Me.radActPower1.AutoSize = True
        Me.radActPower1.Location = New System.Drawing.Point(59, 20)
        Me.radActPower1.Name = "radActPower1"
        Me.radActPower1.Size = New System.Drawing.Size(35, 16)
        Me.radActPower1.TabIndex = 2
        Me.radActPower1.Text = "加"
        Me.radActPower1.UseVisualStyleBackColor = True
        '
        'radActPower0
        '
        Me.radActPower0.AutoSize = True
        Me.radActPower0.Checked = True
        Me.radActPower0.Location = New System.Drawing.Point(7, 20)
        Me.radActPower0.Name = "radActPower0"
        Me.radActPower0.Size = New System.Drawing.Size(47, 16)
        Me.radActPower0.TabIndex = 1
        Me.radActPower0.TabStop = True
        Me.radActPower0.Text = "不加"
        Me.radActPower0.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.radActPower3)
        Me.GroupBox8.Controls.Add(Me.radActPower2)
        Me.GroupBox8.Location = New System.Drawing.Point(124, 22)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "正向有功"
        '
        'radActPower3
        '
        Me.radActPower3.AutoSize = True
        Me.radActPower3.Location = New System.Drawing.Point(59, 20)
        Me.radActPower3.Name = "radActPower3"
        Me.radActPower3.Size = New System.Drawing.Size(35, 16)
        Me.radActPower3.TabIndex = 2
        Me.radActPower3.Text = "减"
        Me.radActPower3.UseVisualStyleBackColor = True
        '
        'radActPower2
        '
        Me.radActPower2.AutoSize = True
        Me.radActPower2.Checked = True
        Me.radActPower2.Location = New System.Drawing.Point(7, 20)
        Me.radActPower2.Name = "radActPower2"
        Me.radActPower2.Size = New System.Drawing.Size(47, 16)
        Me.radActPower2.TabIndex = 1
        Me.radActPower2.TabStop = True
        Me.radActPower2.Text = "不减"
        Me.radActPower2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.radActPower7)
        Me.GroupBox5.Controls.Add(Me.radActPower6)
        Me.GroupBox5.Location = New System.Drawing.Point(122, 78)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "反向有功"
        '
        'radActPower7
        '
        Me.radActPower7.AutoSize = True
        Me.radActPower7.Location = New System.Drawing.Point(59, 20)
        Me.radActPower7.Name = "radActPower7"
        Me.radActPower7.Size = New System.Drawing.Size(35, 16)
        Me.radActPower7.TabIndex = 2
        Me.radActPower7.Text = "减"
        Me.radActPower7.UseVisualStyleBackColor = True
        '
        'radActPower6
        '
        Me.radActPower6.AutoSize = True
        Me.radActPower6.Checked = True
        Me.radActPower6.Location = New System.Drawing.Point(7, 20)
        Me.radActPower6.Name = "radActPower6"
        Me.radActPower6.Size = New System.Drawing.Size(47, 16)
        Me.radActPower6.TabIndex = 1
        Me.radActPower6.TabStop = True
        Me.radActPower6.Text = "不减"
        Me.radActPower6.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.radActPower5)
        Me.GroupBox6.Controls.Add(Me.radActPower4)
        Me.GroupBox6.Location = New System.Drawing.Point(7, 80)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(104, 46)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "反向有功"
        '
        'radActPower5
        '
        Me.radActPower5.AutoSize = True
        Me.radActPower5.Location = New System.Drawing.Point(59, 20)
        Me.radActPower5.Name = "radActPower5"
        Me.radActPower5.Size = New System.Drawing.Size(35, 16)
        Me.radActPower5.TabIndex = 2
        Me.radActPower5.Text = "加"
        Me.radActPower5.UseVisualStyleBackColor = True
        '
        'radActPower4
        '
        Me.radActPower4.AutoSize = True
        Me.radActPower4.Checked = True
        Me.radActPower4.Location = New System.Drawing.Point(7, 20)
        Me.radActPower4.Name = "radActPower4"
        Me.radActPower4.Size = New System.Drawing.Size(47, 16)
        Me.radActPower4.TabIndex = 1
        Me.radActPower4.TabStop = True
        Me.radActPower4.Text = "不加"
        Me.radActPower4.UseVisualStyleBackColor = True
        '
        'GPBB
        '
        Me.GPBB.Controls.Add(Me.ChkZX1)
        Me.GPBB.Controls.Add(Me.ChkZX0)
        Me.GPBB.Controls.Add(Me.ChkZX5)
        Me.GPBB.Controls.Add(Me.ChkZX4)
        Me.GPBB.Controls.Add(Me.ChkZX3)
        Me.GPBB.Controls.Add(Me.ChkZX2)
        Me.GPBB.Location = New System.Drawing.Point(19, 269)
        Me.GPBB.Name = "GPBB"
        Me.GPBB.Size = New System.Drawing.Size(229, 153)
        Me.GPBB.TabIndex = 21
        Me.GPBB.TabStop = False
        Me.GPBB.Text = "显示通讯变比控制字"
        '
        'ChkZX1
        '
        Me.ChkZX1.AutoSize = True
        Me.ChkZX1.Location = New System.Drawing.Point(12, 42)
        Me.ChkZX1.Name = "ChkZX1"
        Me.ChkZX1.Size = New System.Drawing.Size(204, 16)
        Me.ChkZX1.TabIndex = 23
        Me.ChkZX1.Text = "ModBus实际值输出电能乘电流变比"
        Me.ChkZX1.UseVisualStyleBackColor = True
        '
        'ChkZX0
        '
        Me.ChkZX0.AutoSize = True
        Me.ChkZX0.Location = New System.Drawing.Point(12, 20)
        Me.ChkZX0.Name = "ChkZX0"
        Me.ChkZX0.Size = New System.Drawing.Size(216, 16)
        Me.ChkZX0.TabIndex = 22
        Me.ChkZX0.Text = "ModBus实际值输出电参数乘电流变比"
        Me.ChkZX0.UseVisualStyleBackColor = True
        '
        'ChkZX5
        '
        Me.ChkZX5.AutoSize = True
        Me.ChkZX5.Location = New System.Drawing.Point(12, 130)
        Me.ChkZX5.Name = "ChkZX5"
        Me.ChkZX5.Size = New System.Drawing.Size(150, 16)
        Me.ChkZX5.TabIndex = 21
        Me.ChkZX5.Text = "645通讯电能乘电流变比"
        Me.ChkZX5.UseVisualStyleBackColor = True
        '
        'ChkZX4
        '
        Me.ChkZX4.AutoSize = True
        Me.ChkZX4.Location = New System.Drawing.Point(12, 108)
        Me.ChkZX4.Name = "ChkZX4"
        Me.ChkZX4.Size = New System.Drawing.Size(162, 16)
        Me.ChkZX4.TabIndex = 20
        Me.ChkZX4.Text = "645通讯电参数乘电流变比"
        Me.ChkZX4.UseVisualStyleBackColor = True
        '
        'ChkZX3
        '
        Me.ChkZX3.AutoSize = True
        Me.ChkZX3.Location = New System.Drawing.Point(12, 86)
        Me.ChkZX3.Name = "ChkZX3"
        Me.ChkZX3.Size = New System.Drawing.Size(132, 16)
        Me.ChkZX3.TabIndex = 19
        Me.ChkZX3.Text = "显示电能乘电流变比"
        Me.ChkZX3.UseVisualStyleBackColor = True
        '
        'ChkZX2
        '
        Me.ChkZX2.AutoSize = True
        Me.ChkZX2.Location = New System.Drawing.Point(12, 64)
        Me.ChkZX2.Name = "ChkZX2"
        Me.ChkZX2.Size = New System.Drawing.Size(144, 16)
        Me.ChkZX2.TabIndex = 18
        Me.ChkZX2.Text = "显示电参数乘电流变比"
        Me.ChkZX2.UseVisualStyleBackColor = True
        '
        'BtnSetPara
        '
        Me.BtnSetPara.Location = New System.Drawing.Point(343, 428)
        Me.BtnSetPara.Name = "BtnSetPara"
        Me.BtnSetPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetPara.TabIndex = 3
        Me.BtnSetPara.Text = "设置"
        Me.BtnSetPara.UseVisualStyleBackColor = True
        '
        'BtnReadPara
        '
        Me.BtnReadPara.Location = New System.Drawing.Point(219, 428)
        Me.BtnReadPara.Name = "BtnReadPara"
        Me.BtnReadPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadPara.TabIndex = 2
        Me.BtnReadPara.Text = "读取"
        Me.BtnReadPara.UseVisualStyleBackColor = True
        '
        'GI
        '
        Me.GI.Controls.Add(Me.Panel5)
        Me.GI.Controls.Add(Me.Panel3)
        Me.GI.Controls.Add(Me.Panel2)
        Me.GI.Controls.Add(Me.Panel1)
        Me.GI.Location = New System.Drawing.Point(519, 19)
        Me.GI.Name = "GI"
        Me.GI.Size = New System.Drawing.Size(260, 160)
        Me.GI.TabIndex = 1
        Me.GI.TabStop = False
        Me.GI.Text = "电流穿心方向与脉冲输出方式"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.PulseOutput1)
        Me.Panel5.Controls.Add(Me.PulseOutput0)
        Me.Panel5.Location = New System.Drawing.Point(9, 126)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(245, 31)
        Me.Panel5.TabIndex = 3
        Me.Panel5.Visible = False
        '
        'PulseOutput1
        '
        Me.PulseOutput1.AutoSize = True
        Me.PulseOutput1.Location = New System.Drawing.Point(127, 5)
        Me.PulseOutput1.Name = "PulseOutput1"
        Me.PulseOutput1.Size = New System.Drawing.Size(95, 16)
        Me.PulseOutput1.TabIndex = 1
        Me.PulseOutput1.Text = "无功电能输出"
        Me.PulseOutput1.UseVisualStyleBackColor = True
        '
        'PulseOutput0
        '
        Me.PulseOutput0.AutoSize = True
        Me.PulseOutput0.Checked = True
        Me.PulseOutput0.Location = New System.Drawing.Point(9, 5)
        Me.PulseOutput0.Name = "PulseOutput0"
        Me.PulseOutput0.Size = New System.Drawing.Size(95, 16)
        Me.PulseOutput0.TabIndex = 0
        Me.PulseOutput0.TabStop = True
        Me.PulseOutput0.Text = "有功电能输出"
        Me.PulseOutput0.UseVisualStyleBackColor = True

    End Sub

End Class
