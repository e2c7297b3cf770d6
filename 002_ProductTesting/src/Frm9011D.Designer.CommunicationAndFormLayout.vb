Partial Class Frm9011D
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm9011D))
        '
        'Label34
        '
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(209, 12)
        Me.Label34.TabIndex = 67
        Me.Label34.Text = "注意：点击开关量图片可改变开关状态"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(113, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 12)
        Me.Label25.TabIndex = 60
        Me.Label25.Text = "DO1:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(15, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(29, 12)
        Me.Label24.TabIndex = 58
        Me.Label24.Text = "DO0:"
        '
        'POutOff0
        '
        Me.POutOff0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.POutOff0.Image = CType(resources.GetObject("POutOff0.Image"), System.Drawing.Image)
        Me.POutOff0.Location = New System.Drawing.Point(50, 17)
        Me.POutOff0.Name = "POutOff0"
        Me.POutOff0.Size = New System.Drawing.Size(55, 23)
        Me.POutOff0.TabIndex = 59
        Me.POutOff0.TabStop = False
        Me.POutOff0.Visible = False
        '
        'POutOff1
        '
        Me.POutOff1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.POutOff1.Image = CType(resources.GetObject("POutOff1.Image"), System.Drawing.Image)
        Me.POutOff1.Location = New System.Drawing.Point(148, 17)
        Me.POutOff1.Name = "POutOff1"
        Me.POutOff1.Size = New System.Drawing.Size(55, 23)
        Me.POutOff1.TabIndex = 61
        Me.POutOff1.TabStop = False
        Me.POutOff1.Visible = False
        '
        'POutOn0
        '
        Me.POutOn0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.POutOn0.Image = CType(resources.GetObject("POutOn0.Image"), System.Drawing.Image)
        Me.POutOn0.Location = New System.Drawing.Point(50, 17)
        Me.POutOn0.Name = "POutOn0"
        Me.POutOn0.Size = New System.Drawing.Size(55, 23)
        Me.POutOn0.TabIndex = 65
        Me.POutOn0.TabStop = False
        Me.POutOn0.Visible = False
        '
        'POutOn1
        '
        Me.POutOn1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.POutOn1.Image = CType(resources.GetObject("POutOn1.Image"), System.Drawing.Image)
        Me.POutOn1.Location = New System.Drawing.Point(148, 17)
        Me.POutOn1.Name = "POutOn1"
        Me.POutOn1.Size = New System.Drawing.Size(55, 23)
        Me.POutOn1.TabIndex = 66
        Me.POutOn1.TabStop = False
        Me.POutOn1.Visible = False
        '
        'GKGIN
        '
        Me.GKGIN.Controls.Add(Me.Label21)
        Me.GKGIN.Controls.Add(Me.Label102)
        Me.GKGIN.Controls.Add(Me.PINOff1)
        Me.GKGIN.Controls.Add(Me.PINOn0)
        Me.GKGIN.Controls.Add(Me.PINOn1)
        Me.GKGIN.Controls.Add(Me.PINOff0)
        Me.GKGIN.Location = New System.Drawing.Point(8, 20)
        Me.GKGIN.Name = "GKGIN"
        Me.GKGIN.Size = New System.Drawing.Size(226, 65)
        Me.GKGIN.TabIndex = 0
        Me.GKGIN.TabStop = False
        Me.GKGIN.Text = "开关量输入状态"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(111, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 12)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "DI1:"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(13, 20)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(29, 12)
        Me.Label102.TabIndex = 56
        Me.Label102.Text = "DI0:"
        '
        'PINOff1
        '
        Me.PINOff1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOff1.Image = CType(resources.GetObject("PINOff1.Image"), System.Drawing.Image)
        Me.PINOff1.Location = New System.Drawing.Point(146, 20)
        Me.PINOff1.Name = "PINOff1"
        Me.PINOff1.Size = New System.Drawing.Size(55, 23)
        Me.PINOff1.TabIndex = 59
        Me.PINOff1.TabStop = False
        Me.PINOff1.Visible = False
        '
        'PINOn0
        '
        Me.PINOn0.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOn0.Image = CType(resources.GetObject("PINOn0.Image"), System.Drawing.Image)
        Me.PINOn0.Location = New System.Drawing.Point(48, 20)
        Me.PINOn0.Name = "PINOn0"
        Me.PINOn0.Size = New System.Drawing.Size(55, 23)
        Me.PINOn0.TabIndex = 64
        Me.PINOn0.TabStop = False
        Me.PINOn0.Visible = False
        '
        'PINOn1
        '
        Me.PINOn1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOn1.Image = CType(resources.GetObject("PINOn1.Image"), System.Drawing.Image)
        Me.PINOn1.Location = New System.Drawing.Point(146, 20)
        Me.PINOn1.Name = "PINOn1"
        Me.PINOn1.Size = New System.Drawing.Size(55, 23)
        Me.PINOn1.TabIndex = 65
        Me.PINOn1.TabStop = False
        Me.PINOn1.Visible = False
        '
        'PINOff0
        '
        Me.PINOff0.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PINOff0.Image = CType(resources.GetObject("PINOff0.Image"), System.Drawing.Image)
        Me.PINOff0.Location = New System.Drawing.Point(48, 20)
        Me.PINOff0.Name = "PINOff0"
        Me.PINOff0.Size = New System.Drawing.Size(55, 23)
        Me.PINOff0.TabIndex = 57
        Me.PINOff0.TabStop = False
        Me.PINOff0.Visible = False
        '
        'CheckXunHuan
        '
        Me.CheckXunHuan.AutoSize = True
        Me.CheckXunHuan.Location = New System.Drawing.Point(233, 19)
        Me.CheckXunHuan.Name = "CheckXunHuan"
        Me.CheckXunHuan.Size = New System.Drawing.Size(72, 16)
        Me.CheckXunHuan.TabIndex = 18
        Me.CheckXunHuan.Text = "循环检测"
        Me.CheckXunHuan.UseVisualStyleBackColor = True
        '
        'CmbDtAddr
        '
        Me.CmbDtAddr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDtAddr.FormattingEnabled = True
        Me.CmbDtAddr.Location = New System.Drawing.Point(380, 16)
        Me.CmbDtAddr.Name = "CmbDtAddr"
        Me.CmbDtAddr.Size = New System.Drawing.Size(67, 20)
        Me.CmbDtAddr.TabIndex = 17
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(311, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 12)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "检测地址："
        '
        'TimSearchData
        '
        Me.TimSearchData.Interval = 2000
        '
        'TimReadData
        '
        Me.TimReadData.Interval = 6000
        '
        'CmbCommModel
        '
        Me.CmbCommModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCommModel.FormattingEnabled = True
        Me.CmbCommModel.Location = New System.Drawing.Point(18, 21)
        Me.CmbCommModel.Name = "CmbCommModel"
        Me.CmbCommModel.Size = New System.Drawing.Size(121, 20)
        Me.CmbCommModel.TabIndex = 114
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'TxtPort
        '
        Me.TxtPort.Enabled = False
        Me.TxtPort.Location = New System.Drawing.Point(18, 155)
        Me.TxtPort.Name = "TxtPort"
        Me.TxtPort.Size = New System.Drawing.Size(120, 21)
        Me.TxtPort.TabIndex = 112
        Me.TxtPort.Text = "3031"
        Me.TxtPort.Visible = False
        '
        'TL3
        '
        Me.TL3.Name = "TL3"
        Me.TL3.Size = New System.Drawing.Size(65, 17)
        Me.TL3.Text = "当前时间："
        '
        'TvwGPRS
        '
        Me.TvwGPRS.Location = New System.Drawing.Point(13, 151)
        Me.TvwGPRS.Name = "TvwGPRS"
        Me.TvwGPRS.Size = New System.Drawing.Size(130, 390)
        Me.TvwGPRS.TabIndex = 111
        Me.TvwGPRS.Visible = False
        '
        'ButnStop
        '
        Me.ButnStop.Location = New System.Drawing.Point(81, 68)
        Me.ButnStop.Name = "ButnStop"
        Me.ButnStop.Size = New System.Drawing.Size(62, 23)
        Me.ButnStop.TabIndex = 110
        Me.ButnStop.Text = "关闭串口"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckXunHuan)
        Me.GroupBox3.Controls.Add(Me.CmbDtAddr)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.TxtPause)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(164, 1)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(523, 45)
        Me.GroupBox3.TabIndex = 118
        Me.GroupBox3.TabStop = False
        '
        'TxtPause
        '
        Me.TxtPause.Location = New System.Drawing.Point(113, 15)
        Me.TxtPause.Name = "TxtPause"
        Me.TxtPause.Size = New System.Drawing.Size(52, 21)
        Me.TxtPause.TabIndex = 14
        Me.TxtPause.Text = "1"
        Me.TxtPause.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(171, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "秒"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 12)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "通讯延时等待时间："
        '
        'ButnStartServe
        '
        Me.ButnStartServe.Location = New System.Drawing.Point(13, 68)
        Me.ButnStartServe.Name = "ButnStartServe"
        Me.ButnStartServe.Size = New System.Drawing.Size(62, 23)
        Me.ButnStartServe.TabIndex = 109
        Me.ButnStartServe.Text = "打开串口"
        '
        'SkinEngine1
        '
        Me.SkinEngine1.__DrawButtonFocusRectangle = True
        Me.SkinEngine1.DisabledButtonTextColor = System.Drawing.Color.Gray
        Me.SkinEngine1.DisabledMenuFontColor = System.Drawing.SystemColors.GrayText
        Me.SkinEngine1.InactiveCaptionColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.SkinEngine1.SerialNumber = ""
        Me.SkinEngine1.SkinFile = Nothing
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Enabled = False
        Me.Label51.Location = New System.Drawing.Point(18, 136)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(71, 12)
        Me.Label51.TabIndex = 108
        Me.Label51.Text = "服务器端口:"
        Me.Label51.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Enabled = False
        Me.Label52.Location = New System.Drawing.Point(19, 94)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(59, 12)
        Me.Label52.TabIndex = 106
        Me.Label52.Text = "服务器IP:"
        Me.Label52.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TL1, Me.TL2, Me.TL3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1028, 22)
        Me.StatusStrip1.TabIndex = 120
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TL1
        '
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(53, 17)
        Me.TL1.Text = "服务启动"
        '
        'TL2
        '
        Me.TL2.AutoSize = False
        Me.TL2.Name = "TL2"
        Me.TL2.Size = New System.Drawing.Size(600, 17)
        Me.TL2.Text = "欢迎使用示例仪器厂 电测控产品  "
        '
        'BtnPort
        '
        Me.BtnPort.AutoSize = True
        Me.BtnPort.Location = New System.Drawing.Point(85, 47)
        Me.BtnPort.Name = "BtnPort"
        Me.BtnPort.Size = New System.Drawing.Size(53, 12)
        Me.BtnPort.TabIndex = 115
        Me.BtnPort.TabStop = True
        Me.BtnPort.Text = "串口设置"
        '
        'TimerSave
        '
        Me.TimerSave.Interval = 60000
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.BtnPort)
        Me.GroupBox4.Controls.Add(Me.CmbCommModel)
        Me.GroupBox4.Controls.Add(Me.TxtPort)
        Me.GroupBox4.Controls.Add(Me.TvwGPRS)
        Me.GroupBox4.Controls.Add(Me.ButnStop)
        Me.GroupBox4.Controls.Add(Me.ButnStartServe)
        Me.GroupBox4.Controls.Add(Me.Label51)
        Me.GroupBox4.Controls.Add(Me.Label52)
        Me.GroupBox4.Controls.Add(Me.TxtServerIP)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(151, 547)
        Me.GroupBox4.TabIndex = 119
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "通讯模式选择"
        '
        'TxtServerIP
        '
        Me.TxtServerIP.Enabled = False
        Me.TxtServerIP.Location = New System.Drawing.Point(20, 110)
        Me.TxtServerIP.Name = "TxtServerIP"
        Me.TxtServerIP.Size = New System.Drawing.Size(118, 21)
        Me.TxtServerIP.TabIndex = 107
        Me.TxtServerIP.Text = "192.168.116.31"
        Me.TxtServerIP.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(694, 20)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel1.TabIndex = 121
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "查看报文"
        '
        'Frm9011D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 600)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Frm9011D"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frm9011D"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GSingle.ResumeLayout(False)
        Me.GSingle.PerformLayout()
        Me.PAddr.ResumeLayout(False)
        Me.PAddr.PerformLayout()
        Me.PUI.ResumeLayout(False)
        Me.PUI.PerformLayout()
        Me.GMax.ResumeLayout(False)
        Me.GMax.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GSave.ResumeLayout(False)
        Me.GSave.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.GbXwj.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.Gpara.ResumeLayout(False)
        Me.Gpara.PerformLayout()
        Me.GbDnmckz1.ResumeLayout(False)
        Me.GbDnmckz1.PerformLayout()
        Me.GbYxkz.ResumeLayout(False)
        Me.GbYxkz.PerformLayout()
        Me.GbSysConType.ResumeLayout(False)
        Me.GbSysConType.PerformLayout()
        Me.GbDnmckz0.ResumeLayout(False)
        Me.GbDnmckz0.PerformLayout()
        Me.GbC.ResumeLayout(False)
        Me.GbC.PerformLayout()
        Me.GbB.ResumeLayout(False)
        Me.GbB.PerformLayout()
        Me.GbA.ResumeLayout(False)
        Me.GbA.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GclearDN.ResumeLayout(False)
        Me.GclearDN.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GJDQ.ResumeLayout(False)
        Me.GJDQ.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.GYT.ResumeLayout(False)
        Me.GYT.PerformLayout()
        Me.Pdcs.ResumeLayout(False)
        Me.Pdcs.PerformLayout()
        Me.PYT.ResumeLayout(False)
        Me.PYT.PerformLayout()
        Me.GKG.ResumeLayout(False)
        Me.GKGOut.ResumeLayout(False)
        Me.GKGOut.PerformLayout()
        CType(Me.POutOff0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POutOff1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POutOn0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POutOn1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GKGIN.ResumeLayout(False)
        Me.GKGIN.PerformLayout()
        CType(Me.PINOff1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PINOn0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PINOn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PINOff0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
