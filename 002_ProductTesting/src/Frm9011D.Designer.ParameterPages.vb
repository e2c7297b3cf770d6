Partial Class Frm9011D
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'BtnStopGather
        '
        Me.BtnStopGather.Text = "停止自动采集"
        Me.BtnStopGather.UseVisualStyleBackColor = True
        '
        'BtnStartGather
        '
        Me.BtnStartGather.Location = New System.Drawing.Point(526, 302)
        Me.BtnStartGather.Name = "BtnStartGather"
        Me.BtnStartGather.Size = New System.Drawing.Size(85, 29)
        Me.BtnStartGather.TabIndex = 109
        Me.BtnStartGather.Text = "开始自动采集"
        Me.BtnStartGather.UseVisualStyleBackColor = True
        '
        'LblDCS
        '
        Me.LblDCS.AutoSize = True
        Me.LblDCS.Location = New System.Drawing.Point(6, 3)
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
        Me.LVDCS.Location = New System.Drawing.Point(6, 18)
        Me.LVDCS.Name = "LVDCS"
        Me.LVDCS.Size = New System.Drawing.Size(405, 401)
        Me.LVDCS.TabIndex = 12
        Me.LVDCS.UseCompatibleStateImageBehavior = False
        Me.LVDCS.View = System.Windows.Forms.View.Details
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.GbXwj)
        Me.TabPage9.Controls.Add(Me.BtnReadXwj)
        Me.TabPage9.Controls.Add(Me.LvDlzz)
        Me.TabPage9.Controls.Add(Me.LblDlzz)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(814, 427)
        Me.TabPage9.TabIndex = 1
        Me.TabPage9.Text = "电流最值"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'GbXwj
        '
        Me.GbXwj.Controls.Add(Me.LvXwj)
        Me.GbXwj.Location = New System.Drawing.Point(413, 3)
        Me.GbXwj.Name = "GbXwj"
        Me.GbXwj.Size = New System.Drawing.Size(398, 261)
        Me.GbXwj.TabIndex = 129
        Me.GbXwj.TabStop = False
        Me.GbXwj.Text = "相位角"
        Me.GbXwj.Visible = False
        '
        'LvXwj
        '
        Me.LvXwj.BackColor = System.Drawing.Color.White
        Me.LvXwj.FullRowSelect = True
        Me.LvXwj.GridLines = True
        Me.LvXwj.Location = New System.Drawing.Point(6, 15)
        Me.LvXwj.Name = "LvXwj"
        Me.LvXwj.Size = New System.Drawing.Size(391, 240)
        Me.LvXwj.TabIndex = 126
        Me.LvXwj.UseCompatibleStateImageBehavior = False
        Me.LvXwj.View = System.Windows.Forms.View.Details
        '
        'BtnReadXwj
        '
        Me.BtnReadXwj.Location = New System.Drawing.Point(577, 289)
        Me.BtnReadXwj.Name = "BtnReadXwj"
        Me.BtnReadXwj.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadXwj.TabIndex = 128
        Me.BtnReadXwj.Text = "读取数据"
        Me.BtnReadXwj.UseVisualStyleBackColor = True
        '
        'LvDlzz
        '
        Me.LvDlzz.BackColor = System.Drawing.Color.White
        Me.LvDlzz.FullRowSelect = True
        Me.LvDlzz.GridLines = True
        Me.LvDlzz.Location = New System.Drawing.Point(5, 17)
        Me.LvDlzz.Name = "LvDlzz"
        Me.LvDlzz.Size = New System.Drawing.Size(402, 408)
        Me.LvDlzz.TabIndex = 125
        Me.LvDlzz.UseCompatibleStateImageBehavior = False
        Me.LvDlzz.View = System.Windows.Forms.View.Details
        '
        'LblDlzz
        '
        Me.LblDlzz.AutoSize = True
        Me.LblDlzz.Location = New System.Drawing.Point(3, 2)
        Me.LblDlzz.Name = "LblDlzz"
        Me.LblDlzz.Size = New System.Drawing.Size(65, 12)
        Me.LblDlzz.TabIndex = 123
        Me.LblDlzz.Text = "电流最值："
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
        Me.TabControl3.Controls.Add(Me.TabPage10)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Location = New System.Drawing.Point(6, 3)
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
        Me.Gpara.Controls.Add(Me.GbDnmckz1)
        Me.Gpara.Controls.Add(Me.GbYxkz)
        Me.Gpara.Controls.Add(Me.GbSysConType)
        Me.Gpara.Controls.Add(Me.GbDnmckz0)
        Me.Gpara.Controls.Add(Me.LblDemandMeterTime)
        Me.Gpara.Controls.Add(Me.LblIAveCalTime)
        Me.Gpara.Controls.Add(Me.GbC)
        Me.Gpara.Controls.Add(Me.GbB)
        Me.Gpara.Controls.Add(Me.GbA)
        Me.Gpara.Controls.Add(Me.Cbbjsxxsjclfs)
        Me.Gpara.Controls.Add(Me.Cbjzkglbwzdsc)
        Me.Gpara.Controls.Add(Me.Cbjzyxbjzdsc)
        Me.Gpara.Controls.Add(Me.TxtIAveCalTime)
        Me.Gpara.Controls.Add(Me.Label26)
        Me.Gpara.Controls.Add(Me.TxtAuto)
        Me.Gpara.Controls.Add(Me.BtnSetPara)
        Me.Gpara.Controls.Add(Me.BtnReadPara)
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
        Me.Gpara.Controls.Add(Me.Label27)
        Me.Gpara.Controls.Add(Me.TxtDemandMeterTime)
        Me.Gpara.Location = New System.Drawing.Point(3, 3)
        Me.Gpara.Name = "Gpara"
        Me.Gpara.Size = New System.Drawing.Size(818, 417)
        Me.Gpara.TabIndex = 0
        Me.Gpara.TabStop = False
        Me.Gpara.Text = "基本参数配置"
        '
        'GbDnmckz1
        '
        Me.GbDnmckz1.Controls.Add(Me.Rdo1Fxwg)
        Me.GbDnmckz1.Controls.Add(Me.Rdo1Zxyg)
        Me.GbDnmckz1.Controls.Add(Me.Rdo1Zxwg)
        Me.GbDnmckz1.Controls.Add(Me.Rdo1Fxyg)
        Me.GbDnmckz1.Location = New System.Drawing.Point(624, 204)
        Me.GbDnmckz1.Name = "GbDnmckz1"
        Me.GbDnmckz1.Size = New System.Drawing.Size(165, 149)
        Me.GbDnmckz1.TabIndex = 35
        Me.GbDnmckz1.TabStop = False
        Me.GbDnmckz1.Text = "电能脉冲输出第1路控制位"
        Me.GbDnmckz1.Visible = False
        '
        'Rdo1Fxwg
        '
        Me.Rdo1Fxwg.AutoSize = True
        Me.Rdo1Fxwg.Location = New System.Drawing.Point(34, 109)
        Me.Rdo1Fxwg.Name = "Rdo1Fxwg"
        Me.Rdo1Fxwg.Size = New System.Drawing.Size(71, 16)
        Me.Rdo1Fxwg.TabIndex = 5
        Me.Rdo1Fxwg.TabStop = True
        Me.Rdo1Fxwg.Text = "反向无功"
        Me.Rdo1Fxwg.UseVisualStyleBackColor = True
        '
        'Rdo1Zxyg
        '
        Me.Rdo1Zxyg.AutoSize = True
        Me.Rdo1Zxyg.Checked = True
        Me.Rdo1Zxyg.Location = New System.Drawing.Point(34, 22)
        Me.Rdo1Zxyg.Name = "Rdo1Zxyg"
        Me.Rdo1Zxyg.Size = New System.Drawing.Size(71, 16)
        Me.Rdo1Zxyg.TabIndex = 35
        Me.Rdo1Zxyg.TabStop = True
        Me.Rdo1Zxyg.Text = "正向有功"
        Me.Rdo1Zxyg.UseVisualStyleBackColor = True
        '
        'Rdo1Zxwg
        '
        Me.Rdo1Zxwg.AutoSize = True
        Me.Rdo1Zxwg.Location = New System.Drawing.Point(34, 81)
        Me.Rdo1Zxwg.Name = "Rdo1Zxwg"
        Me.Rdo1Zxwg.Size = New System.Drawing.Size(71, 16)
        Me.Rdo1Zxwg.TabIndex = 5
        Me.Rdo1Zxwg.TabStop = True
        Me.Rdo1Zxwg.Text = "正向无功"
        Me.Rdo1Zxwg.UseVisualStyleBackColor = True
        '
        'Rdo1Fxyg
        '
        Me.Rdo1Fxyg.AutoSize = True
        Me.Rdo1Fxyg.Location = New System.Drawing.Point(34, 53)
        Me.Rdo1Fxyg.Name = "Rdo1Fxyg"
        Me.Rdo1Fxyg.Size = New System.Drawing.Size(71, 16)
        Me.Rdo1Fxyg.TabIndex = 35
        Me.Rdo1Fxyg.TabStop = True
        Me.Rdo1Fxyg.Text = "反向有功"
        Me.Rdo1Fxyg.UseVisualStyleBackColor = True
        '
        'GbYxkz
        '
        Me.GbYxkz.Controls.Add(Me.RdoAverage)
        Me.GbYxkz.Controls.Add(Me.RdoInstant)
        Me.GbYxkz.Location = New System.Drawing.Point(623, 26)
        Me.GbYxkz.Name = "GbYxkz"
        Me.GbYxkz.Size = New System.Drawing.Size(166, 73)
        Me.GbYxkz.TabIndex = 34
        Me.GbYxkz.TabStop = False
        Me.GbYxkz.Text = "越限控制"
        Me.GbYxkz.Visible = False
        '
        'RdoAverage
        '
        Me.RdoAverage.AutoSize = True
        Me.RdoAverage.Location = New System.Drawing.Point(30, 48)
        Me.RdoAverage.Name = "RdoAverage"
        Me.RdoAverage.Size = New System.Drawing.Size(59, 16)
        Me.RdoAverage.TabIndex = 2
        Me.RdoAverage.Text = "平均值"
        Me.RdoAverage.UseVisualStyleBackColor = True
        '
        'RdoInstant
        '
        Me.RdoInstant.AutoSize = True
        Me.RdoInstant.Checked = True
        Me.RdoInstant.Location = New System.Drawing.Point(30, 20)
        Me.RdoInstant.Name = "RdoInstant"
        Me.RdoInstant.Size = New System.Drawing.Size(59, 16)
        Me.RdoInstant.TabIndex = 1
        Me.RdoInstant.TabStop = True
        Me.RdoInstant.Text = "瞬时值"
        Me.RdoInstant.UseVisualStyleBackColor = True
        '
        'GbSysConType
        '
        Me.GbSysConType.Controls.Add(Me.Rdo3X3X)
        Me.GbSysConType.Controls.Add(Me.Rdo3X4X)
        Me.GbSysConType.Location = New System.Drawing.Point(430, 20)
        Me.GbSysConType.Name = "GbSysConType"
        Me.GbSysConType.Size = New System.Drawing.Size(165, 79)
        Me.GbSysConType.TabIndex = 33
        Me.GbSysConType.TabStop = False
        Me.GbSysConType.Text = "系统连接方式"
        Me.GbSysConType.Visible = False
        '
        'Rdo3X3X
        '
        Me.Rdo3X3X.AutoSize = True
        Me.Rdo3X3X.Location = New System.Drawing.Point(38, 47)
        Me.Rdo3X3X.Name = "Rdo3X3X"
        Me.Rdo3X3X.Size = New System.Drawing.Size(83, 16)
        Me.Rdo3X3X.TabIndex = 1
        Me.Rdo3X3X.Text = "三相三线制"
        Me.Rdo3X3X.UseVisualStyleBackColor = True
        '
        'Rdo3X4X
        '
        Me.Rdo3X4X.AutoSize = True
        Me.Rdo3X4X.Checked = True
        Me.Rdo3X4X.Location = New System.Drawing.Point(38, 20)
        Me.Rdo3X4X.Name = "Rdo3X4X"
        Me.Rdo3X4X.Size = New System.Drawing.Size(83, 16)
        Me.Rdo3X4X.TabIndex = 0
        Me.Rdo3X4X.TabStop = True
        Me.Rdo3X4X.Text = "三相四线制"
        Me.Rdo3X4X.UseVisualStyleBackColor = True
        '
        'GbDnmckz0
        '
        Me.GbDnmckz0.Controls.Add(Me.Rdo0Fxwg)
        Me.GbDnmckz0.Controls.Add(Me.Rdo0Zxwg)
        Me.GbDnmckz0.Controls.Add(Me.Rdo0Fxyg)
        Me.GbDnmckz0.Controls.Add(Me.Rdo0Zxyg)
        Me.GbDnmckz0.Location = New System.Drawing.Point(430, 204)
        Me.GbDnmckz0.Name = "GbDnmckz0"
        Me.GbDnmckz0.Size = New System.Drawing.Size(165, 149)
        Me.GbDnmckz0.TabIndex = 34
        Me.GbDnmckz0.TabStop = False
        Me.GbDnmckz0.Text = "电能脉冲输出第0路控制位"
        Me.GbDnmckz0.Visible = False
        '
        'Rdo0Fxwg
        '
        Me.Rdo0Fxwg.AutoSize = True
        Me.Rdo0Fxwg.Location = New System.Drawing.Point(38, 114)
        Me.Rdo0Fxwg.Name = "Rdo0Fxwg"
        Me.Rdo0Fxwg.Size = New System.Drawing.Size(71, 16)
        Me.Rdo0Fxwg.TabIndex = 4
        Me.Rdo0Fxwg.Text = "反向无功"
        Me.Rdo0Fxwg.UseVisualStyleBackColor = True
        '
        'Rdo0Zxwg
        '
        Me.Rdo0Zxwg.AutoSize = True
        Me.Rdo0Zxwg.Location = New System.Drawing.Point(38, 86)
        Me.Rdo0Zxwg.Name = "Rdo0Zxwg"
        Me.Rdo0Zxwg.Size = New System.Drawing.Size(71, 16)
        Me.Rdo0Zxwg.TabIndex = 3
        Me.Rdo0Zxwg.Text = "正向无功"
        Me.Rdo0Zxwg.UseVisualStyleBackColor = True
        '
        'Rdo0Fxyg
        '
        Me.Rdo0Fxyg.AutoSize = True
        Me.Rdo0Fxyg.Location = New System.Drawing.Point(38, 55)
        Me.Rdo0Fxyg.Name = "Rdo0Fxyg"
        Me.Rdo0Fxyg.Size = New System.Drawing.Size(71, 16)
        Me.Rdo0Fxyg.TabIndex = 2
        Me.Rdo0Fxyg.Text = "反向有功"
        Me.Rdo0Fxyg.UseVisualStyleBackColor = True
        '
        'Rdo0Zxyg
        '
        Me.Rdo0Zxyg.AutoSize = True
        Me.Rdo0Zxyg.Checked = True
        Me.Rdo0Zxyg.Location = New System.Drawing.Point(38, 22)
        Me.Rdo0Zxyg.Name = "Rdo0Zxyg"
        Me.Rdo0Zxyg.Size = New System.Drawing.Size(71, 16)
        Me.Rdo0Zxyg.TabIndex = 1
        Me.Rdo0Zxyg.TabStop = True
        Me.Rdo0Zxyg.Text = "正向有功"
        Me.Rdo0Zxyg.UseVisualStyleBackColor = True
        '
        'LblDemandMeterTime
        '
        Me.LblDemandMeterTime.AutoSize = True
        Me.LblDemandMeterTime.Location = New System.Drawing.Point(57, 183)
        Me.LblDemandMeterTime.Name = "LblDemandMeterTime"
        Me.LblDemandMeterTime.Size = New System.Drawing.Size(155, 12)
        Me.LblDemandMeterTime.TabIndex = 31
        Me.LblDemandMeterTime.Text = "需量测量周期（1～900S）："
        Me.LblDemandMeterTime.Visible = False
        '
        'LblIAveCalTime
        '
        Me.LblIAveCalTime.AutoSize = True
        Me.LblIAveCalTime.Location = New System.Drawing.Point(94, 240)
        Me.LblIAveCalTime.Name = "LblIAveCalTime"
        Me.LblIAveCalTime.Size = New System.Drawing.Size(125, 12)
        Me.LblIAveCalTime.TabIndex = 30
        Me.LblIAveCalTime.Text = "电流平均值计算次数："
        Me.LblIAveCalTime.Visible = False
        '
        'GbC
        '
        Me.GbC.Controls.Add(Me.RdoCReverse)
        Me.GbC.Controls.Add(Me.RdoCPositive)
        Me.GbC.Location = New System.Drawing.Point(401, 219)
        Me.GbC.Name = "GbC"
        Me.GbC.Size = New System.Drawing.Size(200, 74)
        Me.GbC.TabIndex = 29
        Me.GbC.TabStop = False
        Me.GbC.Text = "C相电流穿心方向"
        Me.GbC.Visible = False
        '
        'RdoCReverse
        '
        Me.RdoCReverse.AutoSize = True
        Me.RdoCReverse.Location = New System.Drawing.Point(37, 45)
        Me.RdoCReverse.Name = "RdoCReverse"
        Me.RdoCReverse.Size = New System.Drawing.Size(95, 16)
        Me.RdoCReverse.TabIndex = 1
        Me.RdoCReverse.TabStop = True
        Me.RdoCReverse.Text = "电流反向接入"
        Me.RdoCReverse.UseVisualStyleBackColor = True
        '
        'RdoCPositive
        '
        Me.RdoCPositive.AutoSize = True
        Me.RdoCPositive.Checked = True
        Me.RdoCPositive.Location = New System.Drawing.Point(37, 21)
        Me.RdoCPositive.Name = "RdoCPositive"
        Me.RdoCPositive.Size = New System.Drawing.Size(95, 16)
        Me.RdoCPositive.TabIndex = 0
        Me.RdoCPositive.TabStop = True
        Me.RdoCPositive.Text = "电流正向接入"
        Me.RdoCPositive.UseVisualStyleBackColor = True
        '
        'GbB
        '
        Me.GbB.Controls.Add(Me.RdoBReverse)
        Me.GbB.Controls.Add(Me.RdoBPositive)
        Me.GbB.Location = New System.Drawing.Point(401, 121)
        Me.GbB.Name = "GbB"
        Me.GbB.Size = New System.Drawing.Size(200, 74)
        Me.GbB.TabIndex = 28
        Me.GbB.TabStop = False
        Me.GbB.Text = "B相电流穿心方向"
        Me.GbB.Visible = False
        '
        'RdoBReverse
        '
        Me.RdoBReverse.AutoSize = True
        Me.RdoBReverse.Location = New System.Drawing.Point(36, 43)
        Me.RdoBReverse.Name = "RdoBReverse"
        Me.RdoBReverse.Size = New System.Drawing.Size(95, 16)
        Me.RdoBReverse.TabIndex = 1
        Me.RdoBReverse.TabStop = True
        Me.RdoBReverse.Text = "电流反向接入"
        Me.RdoBReverse.UseVisualStyleBackColor = True
        '
        'RdoBPositive
        '
        Me.RdoBPositive.AutoSize = True
        Me.RdoBPositive.Checked = True
        Me.RdoBPositive.Location = New System.Drawing.Point(37, 21)
        Me.RdoBPositive.Name = "RdoBPositive"
        Me.RdoBPositive.Size = New System.Drawing.Size(95, 16)
        Me.RdoBPositive.TabIndex = 0
        Me.RdoBPositive.TabStop = True
        Me.RdoBPositive.Text = "电流正向接入"
        Me.RdoBPositive.UseVisualStyleBackColor = True
        '
        'GbA
        '
        Me.GbA.Controls.Add(Me.RdoAReverse)
        Me.GbA.Controls.Add(Me.RdoAPositive)
        Me.GbA.Location = New System.Drawing.Point(401, 21)
        Me.GbA.Name = "GbA"
        Me.GbA.Size = New System.Drawing.Size(200, 72)
        Me.GbA.TabIndex = 27
        Me.GbA.TabStop = False
        Me.GbA.Text = "A相电流穿心方向"
        Me.GbA.Visible = False
        '
        'RdoAReverse
        '
        Me.RdoAReverse.AutoSize = True
        Me.RdoAReverse.Location = New System.Drawing.Point(37, 44)
        Me.RdoAReverse.Name = "RdoAReverse"
        Me.RdoAReverse.Size = New System.Drawing.Size(95, 16)
        Me.RdoAReverse.TabIndex = 1
        Me.RdoAReverse.TabStop = True
        Me.RdoAReverse.Text = "电流反向接入"
        Me.RdoAReverse.UseVisualStyleBackColor = True
        '
        'RdoAPositive
        '
        Me.RdoAPositive.AutoSize = True
        Me.RdoAPositive.Checked = True
        Me.RdoAPositive.Location = New System.Drawing.Point(37, 21)
        Me.RdoAPositive.Name = "RdoAPositive"
        Me.RdoAPositive.Size = New System.Drawing.Size(95, 16)
        Me.RdoAPositive.TabIndex = 0
        Me.RdoAPositive.TabStop = True
        Me.RdoAPositive.Text = "电流正向接入"
        Me.RdoAPositive.UseVisualStyleBackColor = True
        '
        'Cbbjsxxsjclfs
        '
        Me.Cbbjsxxsjclfs.AutoSize = True
        Me.Cbbjsxxsjclfs.Location = New System.Drawing.Point(35, 319)
        Me.Cbbjsxxsjclfs.Name = "Cbbjsxxsjclfs"
        Me.Cbbjsxxsjclfs.Size = New System.Drawing.Size(306, 16)
        Me.Cbbjsxxsjclfs.TabIndex = 26
        Me.Cbbjsxxsjclfs.Text = "报警上下限数据处理方式,选中有符号,不选中无符号 "
        Me.Cbbjsxxsjclfs.UseVisualStyleBackColor = True
        Me.Cbbjsxxsjclfs.Visible = False
        '
        'Cbjzkglbwzdsc
        '
        Me.Cbjzkglbwzdsc.AutoSize = True
        Me.Cbjzkglbwzdsc.Location = New System.Drawing.Point(35, 291)
        Me.Cbjzkglbwzdsc.Name = "Cbjzkglbwzdsc"
        Me.Cbjzkglbwzdsc.Size = New System.Drawing.Size(264, 16)
        Me.Cbjzkglbwzdsc.TabIndex = 25
        Me.Cbjzkglbwzdsc.Text = "开关量变位自动上传,选中允许,不选中禁止  "
        Me.Cbjzkglbwzdsc.UseVisualStyleBackColor = True
        Me.Cbjzkglbwzdsc.Visible = False
        '
        'Cbjzyxbjzdsc
        '
        Me.Cbjzyxbjzdsc.AutoSize = True
        Me.Cbjzyxbjzdsc.Location = New System.Drawing.Point(35, 265)
        Me.Cbjzyxbjzdsc.Name = "Cbjzyxbjzdsc"
        Me.Cbjzyxbjzdsc.Size = New System.Drawing.Size(252, 16)
        Me.Cbjzyxbjzdsc.TabIndex = 24
        Me.Cbjzyxbjzdsc.Text = "越限报警自动上传,选中允许,不选中禁止  "
        Me.Cbjzyxbjzdsc.UseVisualStyleBackColor = True
        Me.Cbjzyxbjzdsc.Visible = False
        '
        'TxtIAveCalTime
        '
        Me.TxtIAveCalTime.Location = New System.Drawing.Point(224, 237)
        Me.TxtIAveCalTime.Name = "TxtIAveCalTime"
        Me.TxtIAveCalTime.Size = New System.Drawing.Size(100, 21)
        Me.TxtIAveCalTime.TabIndex = 22
        Me.TxtIAveCalTime.Visible = False
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(77, 204)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(282, 31)
        Me.Label26.TabIndex = 20
        Me.Label26.Text = "自动上传控制值说明：0～9秒为关闭自动上传；10～65535秒为上传时间。"
        '
        'TxtAuto
        '
        Me.TxtAuto.Location = New System.Drawing.Point(224, 180)
        Me.TxtAuto.Name = "TxtAuto"
        Me.TxtAuto.Size = New System.Drawing.Size(73, 21)
        Me.TxtAuto.TabIndex = 19
        Me.TxtAuto.Text = "1000"
        '
        'BtnSetPara
        '
        Me.BtnSetPara.Location = New System.Drawing.Point(213, 356)
        Me.BtnSetPara.Name = "BtnSetPara"
        Me.BtnSetPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetPara.TabIndex = 17
        Me.BtnSetPara.Text = "设置"
        Me.BtnSetPara.UseVisualStyleBackColor = True
        '
        'BtnReadPara
        '
        Me.BtnReadPara.Location = New System.Drawing.Point(79, 356)
        Me.BtnReadPara.Name = "BtnReadPara"
        Me.BtnReadPara.Size = New System.Drawing.Size(75, 23)
        Me.BtnReadPara.TabIndex = 16
        Me.BtnReadPara.Text = "读取"
        Me.BtnReadPara.UseVisualStyleBackColor = True
        '
        'TxtUpdateTime
        '
        Me.TxtUpdateTime.Location = New System.Drawing.Point(224, 153)
        Me.TxtUpdateTime.Name = "TxtUpdateTime"
        Me.TxtUpdateTime.Size = New System.Drawing.Size(73, 21)
        Me.TxtUpdateTime.TabIndex = 11
        Me.TxtUpdateTime.Text = "1000"
        '
        'LblSetMC
        '
        Me.LblSetMC.AutoSize = True
        Me.LblSetMC.Location = New System.Drawing.Point(33, 156)
        Me.LblSetMC.Name = "LblSetMC"
        Me.LblSetMC.Size = New System.Drawing.Size(185, 12)
        Me.LblSetMC.TabIndex = 10
        Me.LblSetMC.Text = "实时数据更新周期(40～1000ms)："
        '
        'TxtSetIbb
        '
        Me.TxtSetIbb.Location = New System.Drawing.Point(224, 126)
        Me.TxtSetIbb.Name = "TxtSetIbb"
        Me.TxtSetIbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetIbb.TabIndex = 9
        Me.TxtSetIbb.Text = "1"
        '
        'LblSetIB
        '
        Me.LblSetIB.AutoSize = True
        Me.LblSetIB.Location = New System.Drawing.Point(99, 129)
        Me.LblSetIB.Name = "LblSetIB"
        Me.LblSetIB.Size = New System.Drawing.Size(119, 12)
        Me.LblSetIB.TabIndex = 8
        Me.LblSetIB.Text = "电流变比(1～2000)："
        '
        'TxtSetUbb
        '
        Me.TxtSetUbb.Location = New System.Drawing.Point(224, 99)
        Me.TxtSetUbb.Name = "TxtSetUbb"
        Me.TxtSetUbb.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetUbb.TabIndex = 7
        Me.TxtSetUbb.Text = "1"
        '
        'LblSetUbb
        '
        Me.LblSetUbb.AutoSize = True
        Me.LblSetUbb.Location = New System.Drawing.Point(99, 102)
        Me.LblSetUbb.Name = "LblSetUbb"
        Me.LblSetUbb.Size = New System.Drawing.Size(119, 12)
        Me.LblSetUbb.TabIndex = 6
        Me.LblSetUbb.Text = "电压变比(1～1000)："
        '
        'CmbSetVerfy
        '
        Me.CmbSetVerfy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetVerfy.FormattingEnabled = True
        Me.CmbSetVerfy.Location = New System.Drawing.Point(224, 73)
        Me.CmbSetVerfy.Name = "CmbSetVerfy"
        Me.CmbSetVerfy.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetVerfy.TabIndex = 5
        '
        'LblSetVerfy
        '
        Me.LblSetVerfy.AutoSize = True
        Me.LblSetVerfy.Location = New System.Drawing.Point(126, 76)
        Me.LblSetVerfy.Name = "LblSetVerfy"
        Me.LblSetVerfy.Size = New System.Drawing.Size(65, 12)
        Me.LblSetVerfy.TabIndex = 4
        Me.LblSetVerfy.Text = "通讯校验："
        '
        'CmbSetBTL
        '
        Me.CmbSetBTL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetBTL.FormattingEnabled = True
        Me.CmbSetBTL.Location = New System.Drawing.Point(224, 47)
        Me.CmbSetBTL.Name = "CmbSetBTL"
        Me.CmbSetBTL.Size = New System.Drawing.Size(150, 20)
        Me.CmbSetBTL.TabIndex = 3
        '
        'LblSetBTL
        '
        Me.LblSetBTL.AutoSize = True
        Me.LblSetBTL.Location = New System.Drawing.Point(141, 54)
        Me.LblSetBTL.Name = "LblSetBTL"
        Me.LblSetBTL.Size = New System.Drawing.Size(77, 12)
        Me.LblSetBTL.TabIndex = 2
        Me.LblSetBTL.Text = "通讯波特率："
        '
        'TxtSetAddr
        '
        Me.TxtSetAddr.Location = New System.Drawing.Point(224, 20)
        Me.TxtSetAddr.Name = "TxtSetAddr"
        Me.TxtSetAddr.Size = New System.Drawing.Size(73, 21)
        Me.TxtSetAddr.TabIndex = 1
        '
        'LblSetAddr
        '
        Me.LblSetAddr.AutoSize = True
        Me.LblSetAddr.Location = New System.Drawing.Point(105, 26)
        Me.LblSetAddr.Name = "LblSetAddr"
        Me.LblSetAddr.Size = New System.Drawing.Size(113, 12)
        Me.LblSetAddr.TabIndex = 0
        Me.LblSetAddr.Text = "设备地址(1～247)："
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(57, 183)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(161, 12)
        Me.Label27.TabIndex = 21
        Me.Label27.Text = "自动上传控制(0～65535秒)："
        '
        'TxtDemandMeterTime
        '
        Me.TxtDemandMeterTime.Location = New System.Drawing.Point(224, 180)
        Me.TxtDemandMeterTime.Name = "TxtDemandMeterTime"
        Me.TxtDemandMeterTime.Size = New System.Drawing.Size(100, 21)
        Me.TxtDemandMeterTime.TabIndex = 32
        Me.TxtDemandMeterTime.Visible = False
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.GroupBox1)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(824, 419)
        Me.TabPage10.TabIndex = 5
        Me.TabPage10.Text = "电能量清零设置"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.BtnSetPWD)
        Me.GroupBox1.Controls.Add(Me.TxtPWD)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(223, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(379, 255)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "电能读取和设置"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnSetDN)
        Me.Panel1.Controls.Add(Me.GclearDN)
        Me.Panel1.Controls.Add(Me.BtnReadDND)
        Me.Panel1.Controls.Add(Me.TxtSetDND0)
        Me.Panel1.Controls.Add(Me.TxtSetDND3)
        Me.Panel1.Controls.Add(Me.Label76)
        Me.Panel1.Controls.Add(Me.TxtSetDND2)
        Me.Panel1.Controls.Add(Me.LblDN0)
        Me.Panel1.Controls.Add(Me.TxtSetDND1)
        Me.Panel1.Controls.Add(Me.Label56)
        Me.Panel1.Controls.Add(Me.LblDN1)
        Me.Panel1.Controls.Add(Me.LblDN3)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.LblDN2)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(6, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(367, 186)
        Me.Panel1.TabIndex = 8
        '
        'BtnSetDN
        '
        Me.BtnSetDN.Location = New System.Drawing.Point(133, 128)
        Me.BtnSetDN.Name = "BtnSetDN"
        Me.BtnSetDN.Size = New System.Drawing.Size(75, 34)
        Me.BtnSetDN.TabIndex = 76
        Me.BtnSetDN.Text = "设定"
        Me.BtnSetDN.UseVisualStyleBackColor = True
        Me.BtnSetDN.Visible = False
        '
        'GclearDN
        '
        Me.GclearDN.Controls.Add(Me.LblClearDN4)
        Me.GclearDN.Controls.Add(Me.LblClearDN3)
        Me.GclearDN.Controls.Add(Me.LblClearDN2)
        Me.GclearDN.Controls.Add(Me.LblClearDN1)
        Me.GclearDN.Controls.Add(Me.LblClearDN0)
        Me.GclearDN.Location = New System.Drawing.Point(225, 4)
        Me.GclearDN.Name = "GclearDN"
        Me.GclearDN.Size = New System.Drawing.Size(130, 148)
        Me.GclearDN.TabIndex = 67
        Me.GclearDN.TabStop = False
        Me.GclearDN.Text = "清除电能"
        '
        'LblClearDN4
        '
        Me.LblClearDN4.AutoSize = True
        Me.LblClearDN4.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblClearDN4.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.LblClearDN4.Location = New System.Drawing.Point(6, 113)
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
        Me.LblClearDN3.Location = New System.Drawing.Point(6, 89)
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
        Me.LblClearDN2.Location = New System.Drawing.Point(6, 65)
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
        Me.LblClearDN1.Location = New System.Drawing.Point(6, 41)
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
        Me.LblClearDN0.Location = New System.Drawing.Point(6, 17)
        Me.LblClearDN0.Name = "LblClearDN0"
        Me.LblClearDN0.Size = New System.Drawing.Size(119, 14)
        Me.LblClearDN0.TabIndex = 0
        Me.LblClearDN0.TabStop = True
        Me.LblClearDN0.Text = "清除正向有功电能"
        '
        'BtnReadDND
        '
        Me.BtnReadDND.Location = New System.Drawing.Point(23, 128)
        Me.BtnReadDND.Name = "BtnReadDND"
        Me.BtnReadDND.Size = New System.Drawing.Size(75, 34)
        Me.BtnReadDND.TabIndex = 59
        Me.BtnReadDND.Text = "读取"
        Me.BtnReadDND.UseVisualStyleBackColor = True
        '
        'TxtSetDND0
        '
        Me.TxtSetDND0.Location = New System.Drawing.Point(96, 8)
        Me.TxtSetDND0.Name = "TxtSetDND0"
        Me.TxtSetDND0.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND0.TabIndex = 47
        '
        'TxtSetDND3
        '
        Me.TxtSetDND3.Location = New System.Drawing.Point(96, 89)
        Me.TxtSetDND3.Name = "TxtSetDND3"
        Me.TxtSetDND3.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND3.TabIndex = 74
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(185, 12)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(23, 12)
        Me.Label76.TabIndex = 48
        Me.Label76.Text = "kWh"
        '
        'TxtSetDND2
        '
        Me.TxtSetDND2.Location = New System.Drawing.Point(96, 62)
        Me.TxtSetDND2.Name = "TxtSetDND2"
        Me.TxtSetDND2.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND2.TabIndex = 71
        '
        'LblDN0
        '
        Me.LblDN0.AutoSize = True
        Me.LblDN0.Location = New System.Drawing.Point(9, 12)
        Me.LblDN0.Name = "LblDN0"
        Me.LblDN0.Size = New System.Drawing.Size(89, 12)
        Me.LblDN0.TabIndex = 46
        Me.LblDN0.Text = "正向有功电能："
        '
        'TxtSetDND1
        '
        Me.TxtSetDND1.Location = New System.Drawing.Point(96, 35)
        Me.TxtSetDND1.Name = "TxtSetDND1"
        Me.TxtSetDND1.Size = New System.Drawing.Size(86, 21)
        Me.TxtSetDND1.TabIndex = 68
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(185, 93)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(35, 12)
        Me.Label56.TabIndex = 75
        Me.Label56.Text = "kvarh"
        '
        'LblDN1
        '
        Me.LblDN1.AutoSize = True
        Me.LblDN1.Location = New System.Drawing.Point(9, 39)
        Me.LblDN1.Name = "LblDN1"
        Me.LblDN1.Size = New System.Drawing.Size(89, 12)
        Me.LblDN1.TabIndex = 67
        Me.LblDN1.Text = "反向有功电能："
        '
        'LblDN3
        '
        Me.LblDN3.AutoSize = True
        Me.LblDN3.Location = New System.Drawing.Point(9, 93)
        Me.LblDN3.Name = "LblDN3"
        Me.LblDN3.Size = New System.Drawing.Size(89, 12)
        Me.LblDN3.TabIndex = 73
        Me.LblDN3.Text = "反向无功电能："
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(185, 39)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(23, 12)
        Me.Label60.TabIndex = 69
        Me.Label60.Text = "kWh"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(185, 66)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(35, 12)
        Me.Label58.TabIndex = 72
        Me.Label58.Text = "kvarh"
        '
        'LblDN2
        '
        Me.LblDN2.AutoSize = True
        Me.LblDN2.Location = New System.Drawing.Point(9, 66)
        Me.LblDN2.Name = "LblDN2"
        Me.LblDN2.Size = New System.Drawing.Size(89, 12)
        Me.LblDN2.TabIndex = 70
        Me.LblDN2.Text = "正向无功电能："
        '
        'BtnSetPWD
        '
        Me.BtnSetPWD.Location = New System.Drawing.Point(293, 20)
        Me.BtnSetPWD.Name = "BtnSetPWD"
        Me.BtnSetPWD.Size = New System.Drawing.Size(48, 23)
        Me.BtnSetPWD.TabIndex = 6
        Me.BtnSetPWD.Text = "设置"
        Me.BtnSetPWD.UseVisualStyleBackColor = True
        '
        'TxtPWD
        '
        Me.TxtPWD.Location = New System.Drawing.Point(177, 21)
        Me.TxtPWD.Name = "TxtPWD"
        Me.TxtPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPWD.Size = New System.Drawing.Size(110, 21)
        Me.TxtPWD.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "请输入设置电能时所需密码："
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Button4)
        Me.TabPage8.Controls.Add(Me.Button2)
        Me.TabPage8.Controls.Add(Me.Button1)
        Me.TabPage8.Controls.Add(Me.BtnReadWarn)
        Me.TabPage8.Controls.Add(Me.Label7)
        Me.TabPage8.Controls.Add(Me.LVWarn)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(824, 419)
        Me.TabPage8.TabIndex = 3
        Me.TabPage8.Text = "越限显示"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(366, 63)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(143, 23)
        Me.Button4.TabIndex = 66
        Me.Button4.Text = "读取继电器报警状态"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(366, 237)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 23)
        Me.Button2.TabIndex = 65
        Me.Button2.Text = "清空"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(366, 170)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 23)
        Me.Button1.TabIndex = 64
        Me.Button1.Text = "清除报警信息"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'BtnReadWarn
        '
        Me.BtnReadWarn.Location = New System.Drawing.Point(366, 30)
        Me.BtnReadWarn.Name = "BtnReadWarn"
        Me.BtnReadWarn.Size = New System.Drawing.Size(143, 23)
        Me.BtnReadWarn.TabIndex = 63
        Me.BtnReadWarn.Text = "读取上下限报警状态"
        Me.BtnReadWarn.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 62
        Me.Label7.Text = "越限信息："
        '
        'LVWarn
        '
        Me.LVWarn.BackColor = System.Drawing.Color.White
        Me.LVWarn.FullRowSelect = True
        Me.LVWarn.GridLines = True
        Me.LVWarn.Location = New System.Drawing.Point(3, 18)
        Me.LVWarn.Name = "LVWarn"
        Me.LVWarn.Size = New System.Drawing.Size(350, 399)
        Me.LVWarn.TabIndex = 13
        Me.LVWarn.UseCompatibleStateImageBehavior = False
        Me.LVWarn.View = System.Windows.Forms.View.Details
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GJDQ)
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Controls.Add(Me.GroupBox5)
        Me.TabPage6.Controls.Add(Me.GroupBox7)
        Me.TabPage6.Controls.Add(Me.GroupBox8)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(824, 419)
        Me.TabPage6.TabIndex = 4
        Me.TabPage6.Text = "越限控制"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GJDQ
        '
        Me.GJDQ.Controls.Add(Me.ChkFX)
        Me.GJDQ.Controls.Add(Me.ChkFW)
        Me.GJDQ.Controls.Add(Me.BtnSetJDQ)
        Me.GJDQ.Controls.Add(Me.BtnReadJDQ)
        Me.GJDQ.Controls.Add(Me.TxtMC)
        Me.GJDQ.Controls.Add(Me.LblMC)
        Me.GJDQ.Controls.Add(Me.ChkYX)
        Me.GJDQ.Controls.Add(Me.ChkDP)
        Me.GJDQ.Controls.Add(Me.GroupBox2)
        Me.GJDQ.Controls.Add(Me.TxtFWYS)
        Me.GJDQ.Controls.Add(Me.TxtCFYS)
        Me.GJDQ.Controls.Add(Me.Label37)
        Me.GJDQ.Controls.Add(Me.CmbJDQ)
        Me.GJDQ.Controls.Add(Me.Label36)
        Me.GJDQ.Location = New System.Drawing.Point(3, 3)
        Me.GJDQ.Name = "GJDQ"
        Me.GJDQ.Size = New System.Drawing.Size(818, 178)
        Me.GJDQ.TabIndex = 2
        Me.GJDQ.TabStop = False
        Me.GJDQ.Text = "继电器输出控制及延时值"
        '
        'ChkFX
        '
        Me.ChkFX.AutoSize = True
        Me.ChkFX.Location = New System.Drawing.Point(411, 15)
        Me.ChkFX.Name = "ChkFX"
        Me.ChkFX.Size = New System.Drawing.Size(228, 16)
        Me.ChkFX.TabIndex = 64
        Me.ChkFX.Text = "开关量输出正常模式，选中为反相模式"
        Me.ChkFX.UseVisualStyleBackColor = True
        '
        'ChkFW
        '
        Me.ChkFW.AutoSize = True
        Me.ChkFW.Location = New System.Drawing.Point(11, 72)
        Me.ChkFW.Name = "ChkFW"
        Me.ChkFW.Size = New System.Drawing.Size(270, 16)
        Me.ChkFW.TabIndex = 63
        Me.ChkFW.Text = "开关量复位,0为不复位 复位延时(0～255)秒："
        Me.ChkFW.UseVisualStyleBackColor = True
        '
        'BtnSetJDQ
        '
        Me.BtnSetJDQ.Location = New System.Drawing.Point(324, 13)
        Me.BtnSetJDQ.Name = "BtnSetJDQ"
        Me.BtnSetJDQ.Size = New System.Drawing.Size(62, 23)
        Me.BtnSetJDQ.TabIndex = 62
        Me.BtnSetJDQ.Text = "设置"
        Me.BtnSetJDQ.UseVisualStyleBackColor = True
        '
        'BtnReadJDQ
        '
        Me.BtnReadJDQ.Location = New System.Drawing.Point(246, 13)
        Me.BtnReadJDQ.Name = "BtnReadJDQ"
        Me.BtnReadJDQ.Size = New System.Drawing.Size(62, 23)
        Me.BtnReadJDQ.TabIndex = 61
        Me.BtnReadJDQ.Text = "读取"
        Me.BtnReadJDQ.UseVisualStyleBackColor = True
        '
        'TxtMC
        '
        Me.TxtMC.Enabled = False
        Me.TxtMC.Location = New System.Drawing.Point(705, 66)
        Me.TxtMC.Name = "TxtMC"
        Me.TxtMC.Size = New System.Drawing.Size(43, 21)
        Me.TxtMC.TabIndex = 10
        '
        'LblMC
        '
        Me.LblMC.AutoSize = True
        Me.LblMC.Enabled = False
        Me.LblMC.Location = New System.Drawing.Point(568, 72)
        Me.LblMC.Name = "LblMC"
        Me.LblMC.Size = New System.Drawing.Size(131, 12)
        Me.LblMC.TabIndex = 9
        Me.LblMC.Text = "脉冲宽度(0.2～25)秒："
        '
        'ChkYX
        '
        Me.ChkYX.AutoSize = True
        Me.ChkYX.Location = New System.Drawing.Point(293, 44)
        Me.ChkYX.Name = "ChkYX"
        Me.ChkYX.Size = New System.Drawing.Size(360, 16)
        Me.ChkYX.TabIndex = 8
        Me.ChkYX.Text = "越限控制禁止，选中为越限控制禁止，不选中为越限控制使能  "
        Me.ChkYX.UseVisualStyleBackColor = True
        '
        'ChkDP
        '
        Me.ChkDP.AutoSize = True
        Me.ChkDP.Location = New System.Drawing.Point(11, 44)
        Me.ChkDP.Name = "ChkDP"
        Me.ChkDP.Size = New System.Drawing.Size(276, 16)
        Me.ChkDP.TabIndex = 7
        Me.ChkDP.Text = "脉冲方式，选中为脉冲方式，不选中为电平方式"
        Me.ChkDP.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBWarn)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 93)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(804, 76)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "是否允许相关电量触发开关量动作(选中为允许，不选中为禁止)"
        '
        'CBWarn
        '
        Me.CBWarn.CheckOnClick = True
        Me.CBWarn.FormattingEnabled = True
        Me.CBWarn.Location = New System.Drawing.Point(8, 20)
        Me.CBWarn.MultiColumn = True
        Me.CBWarn.Name = "CBWarn"
        Me.CBWarn.Size = New System.Drawing.Size(790, 52)
        Me.CBWarn.TabIndex = 140
        '
        'TxtFWYS
        '
        Me.TxtFWYS.Location = New System.Drawing.Point(280, 70)
        Me.TxtFWYS.Name = "TxtFWYS"
        Me.TxtFWYS.Size = New System.Drawing.Size(63, 21)
        Me.TxtFWYS.TabIndex = 5
        '
        'TxtCFYS
        '
        Me.TxtCFYS.Location = New System.Drawing.Point(487, 66)
        Me.TxtCFYS.Name = "TxtCFYS"
        Me.TxtCFYS.Size = New System.Drawing.Size(63, 21)
        Me.TxtCFYS.TabIndex = 3
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(361, 72)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(125, 12)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "触发延时(0～255)秒："
        '
        'CmbJDQ
        '
        Me.CmbJDQ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJDQ.FormattingEnabled = True
        Me.CmbJDQ.Location = New System.Drawing.Point(79, 18)
        Me.CmbJDQ.Name = "CmbJDQ"
        Me.CmbJDQ.Size = New System.Drawing.Size(121, 20)
        Me.CmbJDQ.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 21)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(77, 12)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "继电器选择："
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TxtWarnX16)
        Me.GroupBox6.Controls.Add(Me.TxtWarnX15)
        Me.GroupBox6.Controls.Add(Me.TxtWarnX14)
        Me.GroupBox6.Controls.Add(Me.TxtWarnS16)
        Me.GroupBox6.Controls.Add(Me.TxtWarnS15)
        Me.GroupBox6.Controls.Add(Me.TxtWarnS14)
        Me.GroupBox6.Controls.Add(Me.Label65)
        Me.GroupBox6.Controls.Add(Me.Label64)
        Me.GroupBox6.Controls.Add(Me.Label63)
        Me.GroupBox6.Controls.Add(Me.TxtWarnX13)
        Me.GroupBox6.Controls.Add(Me.TxtWarnS13)
        Me.GroupBox6.Controls.Add(Me.Label62)
        Me.GroupBox6.Controls.Add(Me.Label61)
        Me.GroupBox6.Controls.Add(Me.Label59)
        Me.GroupBox6.Controls.Add(Me.TxtWarnX110)
        Me.GroupBox6.Controls.Add(Me.TxtWarnS110)
        Me.GroupBox6.Controls.Add(Me.Label29)
        Me.GroupBox6.Controls.Add(Me.Label30)
        Me.GroupBox6.Controls.Add(Me.Label31)
        Me.GroupBox6.Controls.Add(Me.TxtWarnX19)
        Me.GroupBox6.Controls.Add(Me.TxtWarnX18)
        Me.GroupBox6.Controls.Add(Me.TxtWarnX17)
        Me.GroupBox6.Controls.Add(Me.TxtWarnS19)
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.TxtWarnS18)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Controls.Add(Me.TxtWarnS17)
        Me.GroupBox6.Controls.Add(Me.Label35)
        Me.GroupBox6.Controls.Add(Me.BtnSetSX1)
        Me.GroupBox6.Controls.Add(Me.BtnReadSX1)
        Me.GroupBox6.Controls.Add(Me.Label38)
        Me.GroupBox6.Controls.Add(Me.Label53)
        Me.GroupBox6.Controls.Add(Me.TxtWarnX12)
        Me.GroupBox6.Controls.Add(Me.TxtWarnX11)
        Me.GroupBox6.Controls.Add(Me.TxtWarnX10)
        Me.GroupBox6.Controls.Add(Me.TxtWarnS12)
        Me.GroupBox6.Controls.Add(Me.Label54)
        Me.GroupBox6.Controls.Add(Me.TxtWarnS11)
        Me.GroupBox6.Controls.Add(Me.Label55)
        Me.GroupBox6.Controls.Add(Me.TxtWarnS10)
        Me.GroupBox6.Controls.Add(Me.Label57)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 204)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(662, 144)
        Me.GroupBox6.TabIndex = 75
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "继电器报警上下限"
        Me.GroupBox6.Visible = False
        '
        'TxtWarnX16
        '
        Me.TxtWarnX16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtWarnX16.Location = New System.Drawing.Point(353, 113)
        Me.TxtWarnX16.Name = "TxtWarnX16"
        Me.TxtWarnX16.Size = New System.Drawing.Size(59, 21)
        Me.TxtWarnX16.TabIndex = 88
        '
        'TxtWarnX15
        '
        Me.TxtWarnX15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    End Sub
End Class
