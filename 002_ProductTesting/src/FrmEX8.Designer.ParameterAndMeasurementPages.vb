Partial Class FrmEX8
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'Lblxb6
        '
        Me.Lblxb6.Size = New System.Drawing.Size(41, 12)
        Me.Lblxb6.TabIndex = 5
        Me.Lblxb6.Text = "******"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(214, 17)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(23, 12)
        Me.Label70.TabIndex = 4
        Me.Label70.Text = "V3:"
        '
        'Lblxb5
        '
        Me.Lblxb5.AutoSize = True
        Me.Lblxb5.Location = New System.Drawing.Point(133, 17)
        Me.Lblxb5.Name = "Lblxb5"
        Me.Lblxb5.Size = New System.Drawing.Size(41, 12)
        Me.Lblxb5.TabIndex = 3
        Me.Lblxb5.Text = "******"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(111, 17)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(23, 12)
        Me.Label77.TabIndex = 2
        Me.Label77.Text = "V2:"
        '
        'Lblxb4
        '
        Me.Lblxb4.AutoSize = True
        Me.Lblxb4.Location = New System.Drawing.Point(28, 17)
        Me.Lblxb4.Name = "Lblxb4"
        Me.Lblxb4.Size = New System.Drawing.Size(41, 12)
        Me.Lblxb4.TabIndex = 1
        Me.Lblxb4.Text = "******"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(6, 17)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(23, 12)
        Me.Label80.TabIndex = 0
        Me.Label80.Text = "V1:"
        '
        'LVXBI
        '
        Me.LVXBI.BackColor = System.Drawing.Color.White
        Me.LVXBI.FullRowSelect = True
        Me.LVXBI.GridLines = True
        Me.LVXBI.Location = New System.Drawing.Point(6, 60)
        Me.LVXBI.Name = "LVXBI"
        Me.LVXBI.Size = New System.Drawing.Size(784, 127)
        Me.LVXBI.TabIndex = 13
        Me.LVXBI.UseCompatibleStateImageBehavior = False
        Me.LVXBI.View = System.Windows.Forms.View.Details
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Controls.Add(Me.LVXBU)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(796, 194)
        Me.GroupBox7.TabIndex = 14
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "电压谐波含有量"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Lblxb3)
        Me.GroupBox8.Controls.Add(Me.Label83)
        Me.GroupBox8.Controls.Add(Me.Lblxb2)
        Me.GroupBox8.Controls.Add(Me.Label68)
        Me.GroupBox8.Controls.Add(Me.Lblxb1)
        Me.GroupBox8.Controls.Add(Me.Label59)
        Me.GroupBox8.Controls.Add(Me.Lblxb0)
        Me.GroupBox8.Controls.Add(Me.Label55)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(392, 38)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "总谐波含有率"
        '
        'Lblxb3
        '
        Me.Lblxb3.AutoSize = True
        Me.Lblxb3.Location = New System.Drawing.Point(329, 16)
        Me.Lblxb3.Name = "Lblxb3"
        Me.Lblxb3.Size = New System.Drawing.Size(41, 12)
        Me.Lblxb3.TabIndex = 7
        Me.Lblxb3.Text = "******"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(296, 16)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(35, 12)
        Me.Label83.TabIndex = 6
        Me.Label83.Text = "平均:"
        '
        'Lblxb2
        '
        Me.Lblxb2.AutoSize = True
        Me.Lblxb2.Location = New System.Drawing.Point(223, 17)
        Me.Lblxb2.Name = "Lblxb2"
        Me.Lblxb2.Size = New System.Drawing.Size(41, 12)
        Me.Lblxb2.TabIndex = 5
        Me.Lblxb2.Text = "******"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(201, 17)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(23, 12)
        Me.Label68.TabIndex = 4
        Me.Label68.Text = "V3:"
        '
        'Lblxb1
        '
        Me.Lblxb1.AutoSize = True
        Me.Lblxb1.Location = New System.Drawing.Point(127, 17)
        Me.Lblxb1.Name = "Lblxb1"
        Me.Lblxb1.Size = New System.Drawing.Size(41, 12)
        Me.Lblxb1.TabIndex = 3
        Me.Lblxb1.Text = "******"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(105, 17)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(23, 12)
        Me.Label59.TabIndex = 2
        Me.Label59.Text = "V2:"
        '
        'Lblxb0
        '
        Me.Lblxb0.AutoSize = True
        Me.Lblxb0.Location = New System.Drawing.Point(28, 17)
        Me.Lblxb0.Name = "Lblxb0"
        Me.Lblxb0.Size = New System.Drawing.Size(41, 12)
        Me.Lblxb0.TabIndex = 1
        Me.Lblxb0.Text = "******"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(6, 17)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(23, 12)
        Me.Label55.TabIndex = 0
        Me.Label55.Text = "V1:"
        '
        'LVXBU
        '
        Me.LVXBU.BackColor = System.Drawing.Color.White
        Me.LVXBU.FullRowSelect = True
        Me.LVXBU.GridLines = True
        Me.LVXBU.Location = New System.Drawing.Point(6, 60)
        Me.LVXBU.Name = "LVXBU"
        Me.LVXBU.Size = New System.Drawing.Size(784, 127)
        Me.LVXBU.TabIndex = 13
        Me.LVXBU.UseCompatibleStateImageBehavior = False
        Me.LVXBU.View = System.Windows.Forms.View.Details
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.BtnReadXWJ)
        Me.TabPage10.Controls.Add(Me.Panel8)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(814, 427)
        Me.TabPage10.TabIndex = 2
        Me.TabPage10.Text = "相位角"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'BtnReadXWJ
        '
        Me.BtnReadXWJ.Location = New System.Drawing.Point(312, 189)
        Me.BtnReadXWJ.Name = "BtnReadXWJ"
        Me.BtnReadXWJ.Size = New System.Drawing.Size(121, 27)
        Me.BtnReadXWJ.TabIndex = 1
        Me.BtnReadXWJ.Text = "读取相位角"
        Me.BtnReadXWJ.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.TxtXWJ7)
        Me.Panel8.Controls.Add(Me.LblXWJ7)
        Me.Panel8.Controls.Add(Me.TxtXWJ5)
        Me.Panel8.Controls.Add(Me.LblXWJ5)
        Me.Panel8.Controls.Add(Me.TxtXWJ3)
        Me.Panel8.Controls.Add(Me.LblXWJ3)
        Me.Panel8.Controls.Add(Me.TxtXWJ1)
        Me.Panel8.Controls.Add(Me.LblXWJ1)
        Me.Panel8.Controls.Add(Me.TxtXWJ6)
        Me.Panel8.Controls.Add(Me.LblXWJ6)
        Me.Panel8.Controls.Add(Me.TxtXWJ4)
        Me.Panel8.Controls.Add(Me.LblXWJ4)
        Me.Panel8.Controls.Add(Me.TxtXWJ2)
        Me.Panel8.Controls.Add(Me.LblXWJ2)
        Me.Panel8.Controls.Add(Me.TxtXWJ0)
        Me.Panel8.Controls.Add(Me.LblXWJ0)
        Me.Panel8.Location = New System.Drawing.Point(22, 35)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(697, 138)
        Me.Panel8.TabIndex = 0
        '
        'TxtXWJ7
        '
        Me.TxtXWJ7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtXWJ7.Location = New System.Drawing.Point(551, 100)
        Me.TxtXWJ7.Name = "TxtXWJ7"
        Me.TxtXWJ7.Size = New System.Drawing.Size(128, 21)
        Me.TxtXWJ7.TabIndex = 15
        '
        'LblXWJ7
        '
        Me.LblXWJ7.AutoSize = True
        Me.LblXWJ7.Location = New System.Drawing.Point(383, 105)
        Me.LblXWJ7.Name = "LblXWJ7"
        Me.LblXWJ7.Size = New System.Drawing.Size(161, 12)
        Me.LblXWJ7.TabIndex = 14
        Me.LblXWJ7.Text = "I3相对于V12的相角差V12/I3:"
        '
        'TxtXWJ5
        '
        Me.TxtXWJ5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtXWJ5.Location = New System.Drawing.Point(551, 73)
        Me.TxtXWJ5.Name = "TxtXWJ5"
        Me.TxtXWJ5.Size = New System.Drawing.Size(128, 21)
        Me.TxtXWJ5.TabIndex = 13
        '
        'LblXWJ5
        '
        Me.LblXWJ5.AutoSize = True
        Me.LblXWJ5.Location = New System.Drawing.Point(371, 78)
        Me.LblXWJ5.Name = "LblXWJ5"
        Me.LblXWJ5.Size = New System.Drawing.Size(173, 12)
        Me.LblXWJ5.TabIndex = 12
        Me.LblXWJ5.Text = "V23相对于V12的相角差V12/V23:"
        '
        'TxtXWJ3
        '
        Me.TxtXWJ3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtXWJ3.Location = New System.Drawing.Point(551, 46)
        Me.TxtXWJ3.Name = "TxtXWJ3"
        Me.TxtXWJ3.Size = New System.Drawing.Size(128, 21)
        Me.TxtXWJ3.TabIndex = 11
        '
        'LblXWJ3
        '
        Me.LblXWJ3.AutoSize = True
        Me.LblXWJ3.Location = New System.Drawing.Point(395, 51)
        Me.LblXWJ3.Name = "LblXWJ3"
        Me.LblXWJ3.Size = New System.Drawing.Size(149, 12)
        Me.LblXWJ3.TabIndex = 10
        Me.LblXWJ3.Text = "I2相对于V1的相角差V1/I2:"
        '
        'TxtXWJ1
        '
        Me.TxtXWJ1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtXWJ1.Location = New System.Drawing.Point(551, 19)
        Me.TxtXWJ1.Name = "TxtXWJ1"
        Me.TxtXWJ1.Size = New System.Drawing.Size(128, 21)
        Me.TxtXWJ1.TabIndex = 9
        '
        'LblXWJ1
        '
        Me.LblXWJ1.AutoSize = True
        Me.LblXWJ1.Location = New System.Drawing.Point(395, 24)
        Me.LblXWJ1.Name = "LblXWJ1"
        Me.LblXWJ1.Size = New System.Drawing.Size(149, 12)
        Me.LblXWJ1.TabIndex = 8
        Me.LblXWJ1.Text = "V3相对于V1的相角差V1/V3:"
        '
        'TxtXWJ6
        '
        Me.TxtXWJ6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtXWJ6.Location = New System.Drawing.Point(181, 100)
        Me.TxtXWJ6.Name = "TxtXWJ6"
        Me.TxtXWJ6.Size = New System.Drawing.Size(128, 21)
        Me.TxtXWJ6.TabIndex = 7
        '
        'LblXWJ6
        '
        Me.LblXWJ6.AutoSize = True
        Me.LblXWJ6.Location = New System.Drawing.Point(13, 105)
        Me.LblXWJ6.Name = "LblXWJ6"
        Me.LblXWJ6.Size = New System.Drawing.Size(161, 12)
        Me.LblXWJ6.TabIndex = 6
        Me.LblXWJ6.Text = "I1相对于V12的相角差V12/I1:"
        '
        'TxtXWJ4
        '
        Me.TxtXWJ4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtXWJ4.Location = New System.Drawing.Point(181, 73)
        Me.TxtXWJ4.Name = "TxtXWJ4"
        Me.TxtXWJ4.Size = New System.Drawing.Size(128, 21)
        Me.TxtXWJ4.TabIndex = 5
        '
        'LblXWJ4
        '
        Me.LblXWJ4.AutoSize = True
        Me.LblXWJ4.Location = New System.Drawing.Point(25, 78)
        Me.LblXWJ4.Name = "LblXWJ4"
        Me.LblXWJ4.Size = New System.Drawing.Size(149, 12)
        Me.LblXWJ4.TabIndex = 4
        Me.LblXWJ4.Text = "I3相对于V1的相角差V1/I3:"
        '
        'TxtXWJ2
        '
        Me.TxtXWJ2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtXWJ2.Location = New System.Drawing.Point(181, 46)
        Me.TxtXWJ2.Name = "TxtXWJ2"
        Me.TxtXWJ2.Size = New System.Drawing.Size(128, 21)
        Me.TxtXWJ2.TabIndex = 3
        '
        'LblXWJ2
        '
        Me.LblXWJ2.AutoSize = True
        Me.LblXWJ2.Location = New System.Drawing.Point(25, 51)
        Me.LblXWJ2.Name = "LblXWJ2"
        Me.LblXWJ2.Size = New System.Drawing.Size(149, 12)
        Me.LblXWJ2.TabIndex = 2
        Me.LblXWJ2.Text = "I1相对于V1的相角差V1/I1:"
        '
        'TxtXWJ0
        '
        Me.TxtXWJ0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtXWJ0.Location = New System.Drawing.Point(181, 19)
        Me.TxtXWJ0.Name = "TxtXWJ0"
        Me.TxtXWJ0.Size = New System.Drawing.Size(128, 21)
        Me.TxtXWJ0.TabIndex = 1
        '
        'LblXWJ0
        '
        Me.LblXWJ0.AutoSize = True
        Me.LblXWJ0.Location = New System.Drawing.Point(25, 24)
        Me.LblXWJ0.Name = "LblXWJ0"
        Me.LblXWJ0.Size = New System.Drawing.Size(149, 12)
        Me.LblXWJ0.TabIndex = 0
        Me.LblXWJ0.Text = "V2相对于V1的相角差V1/V2:"
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.Button6)
        Me.TabPage11.Controls.Add(Me.Button5)
        Me.TabPage11.Controls.Add(Me.Label64)
        Me.TabPage11.Controls.Add(Me.Label57)
        Me.TabPage11.Controls.Add(Me.LVMin)
        Me.TabPage11.Controls.Add(Me.LVMax)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(814, 427)
        Me.TabPage11.TabIndex = 3
        Me.TabPage11.Text = "统计数据区"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(357, 389)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(152, 27)
        Me.Button6.TabIndex = 20
        Me.Button6.Text = "清除最大最小值"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(198, 389)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(142, 27)
        Me.Button5.TabIndex = 19
        Me.Button5.Text = "读取最大值最小值"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(415, 11)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(47, 12)
        Me.Label64.TabIndex = 18
        Me.Label64.Text = "最小值:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(4, 9)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(47, 12)
        Me.Label57.TabIndex = 17
        Me.Label57.Text = "最大值:"
        '
        'LVMin
        '
        Me.LVMin.BackColor = System.Drawing.Color.White
        Me.LVMin.FullRowSelect = True
        Me.LVMin.GridLines = True
        Me.LVMin.Location = New System.Drawing.Point(409, 26)
        Me.LVMin.Name = "LVMin"
        Me.LVMin.Size = New System.Drawing.Size(400, 357)
        Me.LVMin.TabIndex = 16
        Me.LVMin.UseCompatibleStateImageBehavior = False
        Me.LVMin.View = System.Windows.Forms.View.Details
        '
        'LVMax
        '
        Me.LVMax.BackColor = System.Drawing.Color.White
        Me.LVMax.FullRowSelect = True
        Me.LVMax.GridLines = True
        Me.LVMax.Location = New System.Drawing.Point(3, 27)
        Me.LVMax.Name = "LVMax"
        Me.LVMax.Size = New System.Drawing.Size(400, 356)
        Me.LVMax.TabIndex = 15
        Me.LVMax.UseCompatibleStateImageBehavior = False
        Me.LVMax.View = System.Windows.Forms.View.Details
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Button7)
        Me.TabPage12.Controls.Add(Me.LVCS)
        Me.TabPage12.Controls.Add(Me.LVBJ)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(814, 427)
        Me.TabPage12.TabIndex = 4
        Me.TabPage12.Text = "报警记录区"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(344, 397)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(121, 28)
        Me.Button7.TabIndex = 20
        Me.Button7.Text = "读取报警记录"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'LVCS
        '
        Me.LVCS.BackColor = System.Drawing.Color.White
        Me.LVCS.FullRowSelect = True
        Me.LVCS.GridLines = True
        Me.LVCS.Location = New System.Drawing.Point(3, 208)
        Me.LVCS.Name = "LVCS"
        Me.LVCS.Size = New System.Drawing.Size(808, 184)
        Me.LVCS.TabIndex = 17
        Me.LVCS.UseCompatibleStateImageBehavior = False
        Me.LVCS.View = System.Windows.Forms.View.Details
        '
        'LVBJ
        '
        Me.LVBJ.BackColor = System.Drawing.Color.White
        Me.LVBJ.FullRowSelect = True
        Me.LVBJ.GridLines = True
        Me.LVBJ.Location = New System.Drawing.Point(3, 10)
        Me.LVBJ.Name = "LVBJ"
        Me.LVBJ.Size = New System.Drawing.Size(808, 184)
        Me.LVBJ.TabIndex = 16
        Me.LVBJ.UseCompatibleStateImageBehavior = False
        Me.LVBJ.View = System.Windows.Forms.View.Details
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TabControl3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(844, 458)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "参数配置"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Controls.Add(Me.TabPage13)
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Location = New System.Drawing.Point(6, 8)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(832, 445)
        Me.TabControl3.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Gpara)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(824, 419)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "参数设置"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Gpara
        '
        Me.Gpara.Controls.Add(Me.Label5)
        Me.Gpara.Controls.Add(Me.Chk232)
        Me.Gpara.Controls.Add(Me.Chk485)
        Me.Gpara.Controls.Add(Me.TxtCRCTime)
        Me.Gpara.Controls.Add(Me.Label75)
        Me.Gpara.Controls.Add(Me.GMC)
        Me.Gpara.Controls.Add(Me.CmbMCOut2)
        Me.Gpara.Controls.Add(Me.Label86)
        Me.Gpara.Controls.Add(Me.CmbMCOut1)
        Me.Gpara.Controls.Add(Me.Label84)
        Me.Gpara.Controls.Add(Me.CmbIJX)
        Me.Gpara.Controls.Add(Me.Label82)
        Me.Gpara.Controls.Add(Me.CmbUJX)
        Me.Gpara.Controls.Add(Me.Label78)
        Me.Gpara.Controls.Add(Me.Gtime208)
        Me.Gpara.Controls.Add(Me.TxtXLCL)
        Me.Gpara.Controls.Add(Me.LblXL)
        Me.Gpara.Controls.Add(Me.TxtProtectPWD)
        Me.Gpara.Controls.Add(Me.Label69)
        Me.Gpara.Controls.Add(Me.GI)
        Me.Gpara.Controls.Add(Me.BtnSetPara)
        Me.Gpara.Controls.Add(Me.BtnReadPara)
        Me.Gpara.Controls.Add(Me.TxtBGLight)
        Me.Gpara.Controls.Add(Me.LblBG)
        Me.Gpara.Controls.Add(Me.TxtUpdateTime)
        Me.Gpara.Controls.Add(Me.LblSetMC)
        Me.Gpara.Controls.Add(Me.TxtSetIbb)
        Me.Gpara.Controls.Add(Me.LblSetIB)
        Me.Gpara.Controls.Add(Me.TxtSetUbb)
        Me.Gpara.Controls.Add(Me.LblSetUbb)
        Me.Gpara.Controls.Add(Me.CmbSetVerfy)
        Me.Gpara.Controls.Add(Me.LblSetVerfy)
        Me.Gpara.Controls.Add(Me.CmbSetBTL)
        Me.Gpara.Controls.Add(Me.LblSetBTL)
        Me.Gpara.Controls.Add(Me.TxtSetAddr)
        Me.Gpara.Controls.Add(Me.LblSetAddr)
        Me.Gpara.Location = New System.Drawing.Point(3, 3)
        Me.Gpara.Name = "Gpara"
        Me.Gpara.Size = New System.Drawing.Size(815, 411)
        Me.Gpara.TabIndex = 0
        Me.Gpara.TabStop = False
        Me.Gpara.Text = "基本参数配置"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(548, 339)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(251, 28)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "说明：请选择当前接线方式是485口还是232口"
        '
        'Chk232
        '
        Me.Chk232.AutoSize = True
        Me.Chk232.Location = New System.Drawing.Point(12, 78)
        Me.Chk232.Name = "Chk232"
        Me.Chk232.Size = New System.Drawing.Size(72, 16)
        Me.Chk232.TabIndex = 35
        Me.Chk232.Text = "当前接线"
        Me.Chk232.UseVisualStyleBackColor = True
        '
        'Chk485
        '
        Me.Chk485.AutoSize = True
        Me.Chk485.Checked = True
        Me.Chk485.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk485.Location = New System.Drawing.Point(13, 49)
        Me.Chk485.Name = "Chk485"
        Me.Chk485.Size = New System.Drawing.Size(72, 16)
        Me.Chk485.TabIndex = 34
        Me.Chk485.Text = "当前接线"
        Me.Chk485.UseVisualStyleBackColor = True
        '
        'TxtCRCTime
        '
        Me.TxtCRCTime.Location = New System.Drawing.Point(186, 177)
        Me.TxtCRCTime.Name = "TxtCRCTime"
        Me.TxtCRCTime.Size = New System.Drawing.Size(73, 21)
        Me.TxtCRCTime.TabIndex = 33
        Me.TxtCRCTime.Text = "1"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(42, 180)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(149, 12)
        Me.Label75.TabIndex = 32
        Me.Label75.Text = "循环显示时间(0～120秒)："
        '
        'GMC
        '
        Me.GMC.Controls.Add(Me.Button1)
        Me.GMC.Controls.Add(Me.TxtMCData3)
        Me.GMC.Controls.Add(Me.Label93)
        Me.GMC.Controls.Add(Me.ChkMC3)
        Me.GMC.Controls.Add(Me.Label94)
        Me.GMC.Controls.Add(Me.TxtMCData2)
        Me.GMC.Controls.Add(Me.Label91)
        Me.GMC.Controls.Add(Me.ChkMC2)
        Me.GMC.Controls.Add(Me.Label92)
        Me.GMC.Controls.Add(Me.TxtMCData1)
        Me.GMC.Controls.Add(Me.Label89)
        Me.GMC.Controls.Add(Me.ChkMC1)
        Me.GMC.Controls.Add(Me.Label90)
        Me.GMC.Controls.Add(Me.TxtMCData0)
        Me.GMC.Controls.Add(Me.Label88)
        Me.GMC.Controls.Add(Me.ChkMC0)
        Me.GMC.Controls.Add(Me.Label87)
        Me.GMC.Location = New System.Drawing.Point(7, 288)
        Me.GMC.Name = "GMC"
        Me.GMC.Size = New System.Drawing.Size(510, 117)
        Me.GMC.TabIndex = 31
        Me.GMC.TabStop = False
        Me.GMC.Text = "继电器参数"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(489, 56)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(159, 28)
        Me.Button1.TabIndex = 28
        Me.Button1.Text = "设置二三路开关量"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'TxtMCData3
        '
        Me.TxtMCData3.Enabled = False
        Me.TxtMCData3.Location = New System.Drawing.Point(430, 88)
        Me.TxtMCData3.Name = "TxtMCData3"
        Me.TxtMCData3.Size = New System.Drawing.Size(45, 21)
        Me.TxtMCData3.TabIndex = 27
        Me.TxtMCData3.Text = "1000"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(283, 92)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(149, 12)
        Me.Label93.TabIndex = 26
        Me.Label93.Text = "脉冲宽度(50～3000毫秒)："
        '
        'ChkMC3
        '
        Me.ChkMC3.AutoSize = True
        Me.ChkMC3.Location = New System.Drawing.Point(105, 90)
        Me.ChkMC3.Name = "ChkMC3"
        Me.ChkMC3.Size = New System.Drawing.Size(162, 16)
        Me.ChkMC3.TabIndex = 25
        Me.ChkMC3.Text = "脉冲方式,选中为脉冲方式"
        Me.ChkMC3.UseVisualStyleBackColor = True
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(9, 92)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(89, 12)
        Me.Label94.TabIndex = 24
        Me.Label94.Text = "第三路开关量："
        '
        'TxtMCData2
        '
        Me.TxtMCData2.Enabled = False
        Me.TxtMCData2.Location = New System.Drawing.Point(430, 63)
        Me.TxtMCData2.Name = "TxtMCData2"
        Me.TxtMCData2.Size = New System.Drawing.Size(45, 21)
        Me.TxtMCData2.TabIndex = 23
        Me.TxtMCData2.Text = "1000"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(282, 67)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(149, 12)
        Me.Label91.TabIndex = 22
        Me.Label91.Text = "脉冲宽度(50～3000毫秒)："
        '
        'ChkMC2
        '
        Me.ChkMC2.AutoSize = True
        Me.ChkMC2.Location = New System.Drawing.Point(104, 65)
        Me.ChkMC2.Name = "ChkMC2"
        Me.ChkMC2.Size = New System.Drawing.Size(162, 16)
        Me.ChkMC2.TabIndex = 21
        Me.ChkMC2.Text = "脉冲方式,选中为脉冲方式"
        Me.ChkMC2.UseVisualStyleBackColor = True
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(8, 67)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(89, 12)
        Me.Label92.TabIndex = 20
        Me.Label92.Text = "第二路开关量："
        '
        'TxtMCData1
        '
        Me.TxtMCData1.Enabled = False
        Me.TxtMCData1.Location = New System.Drawing.Point(430, 38)
        Me.TxtMCData1.Name = "TxtMCData1"
        Me.TxtMCData1.Size = New System.Drawing.Size(45, 21)
        Me.TxtMCData1.TabIndex = 19
        Me.TxtMCData1.Text = "1000"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(281, 42)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(149, 12)
        Me.Label89.TabIndex = 18
        Me.Label89.Text = "脉冲宽度(50～3000毫秒)："
        '
        'ChkMC1
        '
        Me.ChkMC1.AutoSize = True
        Me.ChkMC1.Location = New System.Drawing.Point(103, 40)
        Me.ChkMC1.Name = "ChkMC1"
        Me.ChkMC1.Size = New System.Drawing.Size(162, 16)
        Me.ChkMC1.TabIndex = 17
        Me.ChkMC1.Text = "脉冲方式,选中为脉冲方式"
        Me.ChkMC1.UseVisualStyleBackColor = True
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(7, 42)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(89, 12)
        Me.Label90.TabIndex = 16
        Me.Label90.Text = "第二路继电器："
        '
        'TxtMCData0
        '
        Me.TxtMCData0.Enabled = False
        Me.TxtMCData0.Location = New System.Drawing.Point(430, 13)
        Me.TxtMCData0.Name = "TxtMCData0"
        Me.TxtMCData0.Size = New System.Drawing.Size(45, 21)
        Me.TxtMCData0.TabIndex = 15
        Me.TxtMCData0.Text = "1000"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(280, 17)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(149, 12)
        Me.Label88.TabIndex = 14
        Me.Label88.Text = "脉冲宽度(50～3000毫秒)："
        '
        'ChkMC0
        '
        Me.ChkMC0.AutoSize = True
        Me.ChkMC0.Location = New System.Drawing.Point(102, 15)
        Me.ChkMC0.Name = "ChkMC0"
        Me.ChkMC0.Size = New System.Drawing.Size(162, 16)
        Me.ChkMC0.TabIndex = 1
        Me.ChkMC0.Text = "脉冲方式,选中为脉冲方式"
        Me.ChkMC0.UseVisualStyleBackColor = True
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(6, 17)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(89, 12)
        Me.Label87.TabIndex = 0
        Me.Label87.Text = "第一路继电器："
        '
        'CmbMCOut2
        '
        Me.CmbMCOut2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMCOut2.FormattingEnabled = True
        Me.CmbMCOut2.Location = New System.Drawing.Point(501, 231)
        Me.CmbMCOut2.Name = "CmbMCOut2"
        Me.CmbMCOut2.Size = New System.Drawing.Size(262, 20)
        Me.CmbMCOut2.TabIndex = 30
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(350, 236)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(155, 12)
        Me.Label86.TabIndex = 29
        Me.Label86.Text = "电能脉冲第2路输出控制位："
        '
        'CmbMCOut1
        '
        Me.CmbMCOut1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMCOut1.FormattingEnabled = True
        Me.CmbMCOut1.Location = New System.Drawing.Point(501, 206)
        Me.CmbMCOut1.Name = "CmbMCOut1"
        Me.CmbMCOut1.Size = New System.Drawing.Size(262, 20)
        Me.CmbMCOut1.TabIndex = 28
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(350, 211)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(155, 12)
        Me.Label84.TabIndex = 27
        Me.Label84.Text = "电能脉冲第1路输出控制位："
        '
        'CmbIJX
        '
        Me.CmbIJX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbIJX.FormattingEnabled = True
        Me.CmbIJX.Location = New System.Drawing.Point(665, 178)
        Me.CmbIJX.Name = "CmbIJX"
        Me.CmbIJX.Size = New System.Drawing.Size(120, 20)
        Me.CmbIJX.TabIndex = 26
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(576, 183)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(89, 12)
        Me.Label82.TabIndex = 25
        Me.Label82.Text = "电流接线方式："
        '
        'CmbUJX
        '
        Me.CmbUJX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbUJX.FormattingEnabled = True
        Me.CmbUJX.Location = New System.Drawing.Point(439, 180)
        Me.CmbUJX.Name = "CmbUJX"
        Me.CmbUJX.Size = New System.Drawing.Size(120, 20)
        Me.CmbUJX.TabIndex = 24
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(350, 185)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(89, 12)
        Me.Label78.TabIndex = 23
        Me.Label78.Text = "电压接线方式："
        '
        'Gtime208
        '
        Me.Gtime208.Controls.Add(Me.Label7)
        Me.Gtime208.Controls.Add(Me.BtnSetTime208)
        Me.Gtime208.Controls.Add(Me.BtnReadTime208)
        Me.Gtime208.Controls.Add(Me.RadioButton4)
        Me.Gtime208.Controls.Add(Me.RadioButton3)
        Me.Gtime208.Controls.Add(Me.TxtSecond)
        Me.Gtime208.Controls.Add(Me.Label38)
        Me.Gtime208.Controls.Add(Me.TxtMinute)
        Me.Gtime208.Controls.Add(Me.Label65)
        Me.Gtime208.Controls.Add(Me.TxtHour)
        Me.Gtime208.Controls.Add(Me.Label71)
        Me.Gtime208.Controls.Add(Me.TxtDay)
        Me.Gtime208.Controls.Add(Me.Label72)
        Me.Gtime208.Controls.Add(Me.TxtMonth)
        Me.Gtime208.Controls.Add(Me.Label73)
        Me.Gtime208.Controls.Add(Me.TxtYear)
        Me.Gtime208.Controls.Add(Me.Label74)
        Me.Gtime208.Location = New System.Drawing.Point(351, 10)
        Me.Gtime208.Name = "Gtime208"
        Me.Gtime208.Size = New System.Drawing.Size(458, 75)
        Me.Gtime208.TabIndex = 22
        Me.Gtime208.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "20"
        '
        'BtnSetTime208
        '
        Me.BtnSetTime208.Location = New System.Drawing.Point(321, 43)
        Me.BtnSetTime208.Name = "BtnSetTime208"
        Me.BtnSetTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnSetTime208.TabIndex = 29
        Me.BtnSetTime208.Text = "设置"
        Me.BtnSetTime208.UseVisualStyleBackColor = True
        '
        'BtnReadTime208
        '
        Me.BtnReadTime208.Location = New System.Drawing.Point(244, 43)
        Me.BtnReadTime208.Name = "BtnReadTime208"
        Me.BtnReadTime208.Size = New System.Drawing.Size(60, 23)
        Me.BtnReadTime208.TabIndex = 28
        Me.BtnReadTime208.Text = "读取"
        Me.BtnReadTime208.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(128, 50)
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
        Me.RadioButton3.Location = New System.Drawing.Point(34, 50)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton3.TabIndex = 26
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "系统时间"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'TxtSecond
        '
        Me.TxtSecond.Location = New System.Drawing.Point(387, 16)
        Me.TxtSecond.Name = "TxtSecond"
        Me.TxtSecond.Size = New System.Drawing.Size(47, 21)
        Me.TxtSecond.TabIndex = 24
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(431, 20)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 12)
        Me.Label38.TabIndex = 25
        Me.Label38.Text = "秒"
        '
        'TxtMinute
        '
        Me.TxtMinute.Location = New System.Drawing.Point(314, 16)
        Me.TxtMinute.Name = "TxtMinute"
        Me.TxtMinute.Size = New System.Drawing.Size(47, 21)
        Me.TxtMinute.TabIndex = 22
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(364, 19)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(17, 12)
        Me.Label65.TabIndex = 23
        Me.Label65.Text = "分"
        '
        'TxtHour
        '
        Me.TxtHour.Location = New System.Drawing.Point(244, 16)
        Me.TxtHour.Name = "TxtHour"
        Me.TxtHour.Size = New System.Drawing.Size(47, 21)
        Me.TxtHour.TabIndex = 20
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(291, 20)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(17, 12)
        Me.Label71.TabIndex = 21
        Me.Label71.Text = "时"
        '
        'TxtDay
        '
        Me.TxtDay.Location = New System.Drawing.Point(161, 16)
        Me.TxtDay.Name = "TxtDay"
        Me.TxtDay.Size = New System.Drawing.Size(47, 21)
        Me.TxtDay.TabIndex = 16
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(211, 20)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(17, 12)
        Me.Label72.TabIndex = 17
        Me.Label72.Text = "日"
        '
        'TxtMonth
        '
        Me.TxtMonth.Location = New System.Drawing.Point(88, 16)
        Me.TxtMonth.Name = "TxtMonth"
        Me.TxtMonth.Size = New System.Drawing.Size(47, 21)
        Me.TxtMonth.TabIndex = 14
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(138, 20)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(17, 12)
        Me.Label73.TabIndex = 15
        Me.Label73.Text = "月"
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(34, 16)
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(28, 21)
        Me.TxtYear.TabIndex = 12
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(59, 20)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(17, 12)
        Me.Label74.TabIndex = 13
        Me.Label74.Text = "年"
        '
        'TxtXLCL
        '
        Me.TxtXLCL.Location = New System.Drawing.Point(186, 258)
        Me.TxtXLCL.Name = "TxtXLCL"
        Me.TxtXLCL.Size = New System.Drawing.Size(73, 21)
        Me.TxtXLCL.TabIndex = 21
        Me.TxtXLCL.Text = "10"
        '
        'LblXL
        '
        Me.LblXL.AutoSize = True
        Me.LblXL.Location = New System.Drawing.Point(30, 261)
        Me.LblXL.Name = "LblXL"
        Me.LblXL.Size = New System.Drawing.Size(161, 12)
        Me.LblXL.TabIndex = 20
        Me.LblXL.Text = "需量测量周期(1～900分钟)："
        '
        'TxtProtectPWD
        '
        Me.TxtProtectPWD.Location = New System.Drawing.Point(186, 231)
        Me.TxtProtectPWD.Name = "TxtProtectPWD"
        Me.TxtProtectPWD.Size = New System.Drawing.Size(73, 21)
        Me.TxtProtectPWD.TabIndex = 19
        Me.TxtProtectPWD.Text = "0"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(72, 234)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(119, 12)
        Me.Label69.TabIndex = 18
        Me.Label69.Text = "保护密码(0～9999)："
        '
        'GI
        '
        Me.GI.Controls.Add(Me.Panel3)
        Me.GI.Controls.Add(Me.Panel2)
        Me.GI.Controls.Add(Me.Panel4)
        Me.GI.Location = New System.Drawing.Point(351, 91)
        Me.GI.Name = "GI"
        Me.GI.Size = New System.Drawing.Size(458, 83)
        Me.GI.TabIndex = 6
        Me.GI.TabStop = False
        Me.GI.Text = "电流穿心方向设置"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.RC1)
        Me.Panel3.Controls.Add(Me.RC0)
        Me.Panel3.Location = New System.Drawing.Point(310, 20)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(124, 51)
        Me.Panel3.TabIndex = 2
        '
        'RC1
        '
        Me.RC1.AutoSize = True
        Me.RC1.Location = New System.Drawing.Point(4, 28)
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
        Me.RC0.Location = New System.Drawing.Point(4, 2)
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
        Me.Panel2.Location = New System.Drawing.Point(162, 20)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(124, 51)
        Me.Panel2.TabIndex = 1
        '
        'RB1
        '
        Me.RB1.AutoSize = True
        Me.RB1.Location = New System.Drawing.Point(4, 29)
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
        Me.RB0.Location = New System.Drawing.Point(3, 7)
        Me.RB0.Name = "RB0"
        Me.RB0.Size = New System.Drawing.Size(113, 16)
        Me.RB0.TabIndex = 0
        Me.RB0.TabStop = True
        Me.RB0.Text = "B相电流正向接入"
        Me.RB0.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.RA1)
        Me.Panel4.Controls.Add(Me.RA0)
        Me.Panel4.Location = New System.Drawing.Point(14, 20)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(124, 51)
        Me.Panel4.TabIndex = 0
        '
        'RA1
        '
        Me.RA1.AutoSize = True
        Me.RA1.Location = New System.Drawing.Point(3, 24)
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
        Me.RA0.Location = New System.Drawing.Point(3, 3)
        Me.RA0.Name = "RA0"
        Me.RA0.Size = New System.Drawing.Size(113, 16)
        Me.RA0.TabIndex = 0
        Me.RA0.TabStop = True
        Me.RA0.Text = "A相电流正向接入"
        Me.RA0.UseVisualStyleBackColor = True
        '
        'BtnSetPara
        '
        Me.BtnSetPara.Location = New System.Drawing.Point(644, 261)
        Me.BtnSetPara.Name = "BtnSetPara"
        Me.BtnSetPara.Size = New System.Drawing.Size(112, 28)
        Me.BtnSetPara.TabIndex = 17
        Me.BtnSetPara.Text = "设置"
        Me.BtnSetPara.UseVisualStyleBackColor = True
        '
        'BtnReadPara
        '
        Me.BtnReadPara.Location = New System.Drawing.Point(519, 261)
        Me.BtnReadPara.Name = "BtnReadPara"
        Me.BtnReadPara.Size = New System.Drawing.Size(112, 28)
        Me.BtnReadPara.TabIndex = 16
        Me.BtnReadPara.Text = "读取"
        Me.BtnReadPara.UseVisualStyleBackColor = True
        '
        'TxtBGLight
        '
        Me.TxtBGLight.Location = New System.Drawing.Point(186, 204)
        Me.TxtBGLight.Name = "TxtBGLight"
        Me.TxtBGLight.Size = New System.Drawing.Size(73, 21)
        Me.TxtBGLight.TabIndex = 13
        Me.TxtBGLight.Text = "30"
        '
        'LblBG
        '
        Me.LblBG.AutoSize = True
        Me.LblBG.Location = New System.Drawing.Point(31, 207)
        Me.LblBG.Name = "LblBG"
        Me.LblBG.Size = New System.Drawing.Size(161, 12)
        Me.LblBG.TabIndex = 12
        Me.LblBG.Text = "背光点亮时间(0～120分钟)："
        '
        'TxtUpdateTime
        '
        Me.TxtUpdateTime.Location = New System.Drawing.Point(186, 153)
        Me.TxtUpdateTime.Name = "TxtUpdateTime"
        Me.TxtUpdateTime.Size = New System.Drawing.Size(73, 21)
        Me.TxtUpdateTime.TabIndex = 11
        Me.TxtUpdateTime.Text = "1"
        '
        'LblSetMC
        '
        Me.LblSetMC.AutoSize = True
        Me.LblSetMC.Location = New System.Drawing.Point(18, 156)
        Me.LblSetMC.Name = "LblSetMC"
        Me.LblSetMC.Size = New System.Drawing.Size(173, 12)
        Me.LblSetMC.TabIndex = 10
        Me.LblSetMC.Text = "实时数据更新周期(0.1～1秒)："
        '
        'TxtSetIbb
        '
        Me.TxtSetIbb.Location = New System.Drawing.Point(186, 126)
        Me.TxtSetIbb.Name = "TxtSetIbb"
        Me.TxtSetIbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb.TabIndex = 9
        Me.TxtSetIbb.Text = "1"
        '
        'LblSetIB
        '
        Me.LblSetIB.AutoSize = True
        Me.LblSetIB.Location = New System.Drawing.Point(72, 129)
        Me.LblSetIB.Name = "LblSetIB"
        Me.LblSetIB.Size = New System.Drawing.Size(119, 12)
        Me.LblSetIB.TabIndex = 8
        Me.LblSetIB.Text = "电流变比(1～2000)："
        '
        'TxtSetUbb
        '
        Me.TxtSetUbb.Location = New System.Drawing.Point(186, 99)
        Me.TxtSetUbb.Name = "TxtSetUbb"
        Me.TxtSetUbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetUbb.TabIndex = 7
        Me.TxtSetUbb.Text = "1"
        '
        'LblSetUbb
        '
        Me.LblSetUbb.AutoSize = True
        Me.LblSetUbb.Location = New System.Drawing.Point(72, 102)
        Me.LblSetUbb.Name = "LblSetUbb"
        Me.LblSetUbb.Size = New System.Drawing.Size(119, 12)
        Me.LblSetUbb.TabIndex = 6
        Me.LblSetUbb.Text = "电压变比(1～1000)："
        '
        'CmbSetVerfy
        '
        Me.CmbSetVerfy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy.FormattingEnabled = True
        Me.CmbSetVerfy.Location = New System.Drawing.Point(186, 73)
        Me.CmbSetVerfy.Name = "CmbSetVerfy"
        Me.CmbSetVerfy.Size = New System.Drawing.Size(116, 20)
        Me.CmbSetVerfy.TabIndex = 5
        '
        'LblSetVerfy
        '
        Me.LblSetVerfy.AutoSize = True
        Me.LblSetVerfy.Location = New System.Drawing.Point(84, 80)
        Me.LblSetVerfy.Name = "LblSetVerfy"
        Me.LblSetVerfy.Size = New System.Drawing.Size(107, 12)
        Me.LblSetVerfy.TabIndex = 4
        Me.LblSetVerfy.Text = "RS232通讯波特率："
        '
        'CmbSetBTL
        '
        Me.CmbSetBTL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL.FormattingEnabled = True
        Me.CmbSetBTL.Location = New System.Drawing.Point(186, 47)
        Me.CmbSetBTL.Name = "CmbSetBTL"
        Me.CmbSetBTL.Size = New System.Drawing.Size(116, 20)
        Me.CmbSetBTL.TabIndex = 3
        '
        'LblSetBTL
        '
        Me.LblSetBTL.AutoSize = True
        Me.LblSetBTL.Location = New System.Drawing.Point(84, 52)
        Me.LblSetBTL.Name = "LblSetBTL"
        Me.LblSetBTL.Size = New System.Drawing.Size(107, 12)
        Me.LblSetBTL.TabIndex = 2
        Me.LblSetBTL.Text = "RS485通讯波特率："
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(186, 20)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 1
        '
        'LblSetAddr
        '
        Me.LblSetAddr.AutoSize = True
    End Sub

End Class
