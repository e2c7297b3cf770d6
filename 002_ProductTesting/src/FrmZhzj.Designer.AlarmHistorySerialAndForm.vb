Partial Class FrmZhzj
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Me.cmbSDD.Size = New System.Drawing.Size(82, 20)
        Me.cmbSDD.TabIndex = 141
        Me.BtnReadSDD.Location = New System.Drawing.Point(8, 134)
        Me.BtnReadSDD.Name = "BtnReadSDD"
        Me.BtnReadSDD.Size = New System.Drawing.Size(82, 34)
        Me.BtnReadSDD.TabIndex = 140
        Me.BtnReadSDD.Text = "读取"
        Me.BtnReadSDD.UseVisualStyleBackColor = True
        '
        'Label237
        '
        Me.Label237.AutoSize = True
        Me.Label237.Location = New System.Drawing.Point(140, 8)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(77, 12)
        Me.Label237.TabIndex = 139
        Me.Label237.Text = "结算日数据："
        '
        'LvSDD
        '
        Me.LvSDD.BackColor = System.Drawing.Color.White
        Me.LvSDD.FullRowSelect = True
        Me.LvSDD.GridLines = True
        Me.LvSDD.Location = New System.Drawing.Point(143, 23)
        Me.LvSDD.Name = "LvSDD"
        Me.LvSDD.Size = New System.Drawing.Size(405, 438)
        Me.LvSDD.TabIndex = 138
        Me.LvSDD.UseCompatibleStateImageBehavior = False
        Me.LvSDD.View = System.Windows.Forms.View.Details
        '
        'TabPage14
        '
        Me.TabPage14.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TabPage14.Controls.Add(Me.txtDateTime)
        Me.TabPage14.Controls.Add(Me.Label241)
        Me.TabPage14.Controls.Add(Me.LvHAC)
        Me.TabPage14.Controls.Add(Me.txtHAR)
        Me.TabPage14.Controls.Add(Me.Label238)
        Me.TabPage14.Controls.Add(Me.BtnReadHAR)
        Me.TabPage14.Controls.Add(Me.Label240)
        Me.TabPage14.Controls.Add(Me.LvHAR)
        Me.TabPage14.Controls.Add(Me.Label242)
        Me.TabPage14.Location = New System.Drawing.Point(4, 21)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(814, 472)
        Me.TabPage14.TabIndex = 3
        Me.TabPage14.Text = "历史报警记录"
        '
        'txtDateTime
        '
        Me.txtDateTime.Location = New System.Drawing.Point(304, 2)
        Me.txtDateTime.MaxLength = 12
        Me.txtDateTime.Name = "txtDateTime"
        Me.txtDateTime.Size = New System.Drawing.Size(168, 21)
        Me.txtDateTime.TabIndex = 148
        Me.txtDateTime.Tag = ""
        '
        'Label241
        '
        Me.Label241.AutoSize = True
        Me.Label241.Location = New System.Drawing.Point(501, 9)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(65, 12)
        Me.Label241.TabIndex = 147
        Me.Label241.Text = "开关状态："
        '
        'LvHAC
        '
        Me.LvHAC.BackColor = System.Drawing.Color.White
        Me.LvHAC.FullRowSelect = True
        Me.LvHAC.GridLines = True
        Me.LvHAC.Location = New System.Drawing.Point(501, 23)
        Me.LvHAC.Name = "LvHAC"
        Me.LvHAC.Size = New System.Drawing.Size(304, 438)
        Me.LvHAC.TabIndex = 146
        Me.LvHAC.UseCompatibleStateImageBehavior = False
        Me.LvHAC.View = System.Windows.Forms.View.Details
        '
        'txtHAR
        '
        Me.txtHAR.Location = New System.Drawing.Point(9, 26)
        Me.txtHAR.MaxLength = 12
        Me.txtHAR.Name = "txtHAR"
        Me.txtHAR.Size = New System.Drawing.Size(80, 21)
        Me.txtHAR.TabIndex = 144
        Me.txtHAR.Text = "1"
        '
        'Label238
        '
        Me.Label238.AutoSize = True
        Me.Label238.Location = New System.Drawing.Point(7, 9)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(119, 12)
        Me.Label238.TabIndex = 143
        Me.Label238.Text = "输入上(1-100)条记录"
        '
        'BtnReadHAR
        '
        Me.BtnReadHAR.Location = New System.Drawing.Point(8, 134)
        Me.BtnReadHAR.Name = "BtnReadHAR"
        Me.BtnReadHAR.Size = New System.Drawing.Size(82, 34)
        Me.BtnReadHAR.TabIndex = 140
        Me.BtnReadHAR.Text = "读取"
        Me.BtnReadHAR.UseVisualStyleBackColor = True
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Location = New System.Drawing.Point(140, 9)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(101, 12)
        Me.Label240.TabIndex = 139
        Me.Label240.Text = "电参数报警状态："
        '
        'LvHAR
        '
        Me.LvHAR.BackColor = System.Drawing.Color.White
        Me.LvHAR.FullRowSelect = True
        Me.LvHAR.GridLines = True
        Me.LvHAR.Location = New System.Drawing.Point(143, 23)
        Me.LvHAR.Name = "LvHAR"
        Me.LvHAR.Size = New System.Drawing.Size(330, 438)
        Me.LvHAR.TabIndex = 138
        Me.LvHAR.UseCompatibleStateImageBehavior = False
        Me.LvHAR.View = System.Windows.Forms.View.Details
        '
        'Label242
        '
        Me.Label242.AutoSize = True
        Me.Label242.Location = New System.Drawing.Point(253, 9)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(53, 12)
        Me.Label242.TabIndex = 149
        Me.Label242.Text = "日期时间"
        '
        'TL3
        '
        Me.TL3.Name = "TL3"
        Me.TL3.Size = New System.Drawing.Size(65, 17)
        Me.TL3.Text = "当前时间："
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'TL2
        '
        Me.TL2.AutoSize = False
        Me.TL2.Name = "TL2"
        Me.TL2.Size = New System.Drawing.Size(600, 17)
        Me.TL2.Text = "欢迎使用星河仪器公司 电测控产品  "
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
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(693, 21)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(53, 12)
        Me.LinkLabel1.TabIndex = 119
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "查看报文"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TL1, Me.TL2, Me.TL3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 601)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1076, 22)
        Me.StatusStrip1.TabIndex = 118
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TL1
        '
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(53, 17)
        Me.TL1.Text = "服务启动"
        '
        'CmbDtAddr
        '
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
        'TxtPause
        '
        Me.TxtPause.Location = New System.Drawing.Point(113, 15)
        Me.TxtPause.Name = "TxtPause"
        Me.TxtPause.Size = New System.Drawing.Size(52, 21)
        Me.TxtPause.TabIndex = 14
        Me.TxtPause.Text = "0.5"
        Me.TxtPause.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.GroupBox3.TabIndex = 116
        Me.GroupBox3.TabStop = False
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
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'FrmZhzj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1076, 623)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Name = "FrmZhzj"
        Me.Text = "组合主机"
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.Gpara.ResumeLayout(False)
        Me.Gpara.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GSingle.ResumeLayout(False)
        Me.GSingle.PerformLayout()
        Me.PModType.ResumeLayout(False)
        Me.PModType.PerformLayout()
        Me.PAddr.ResumeLayout(False)
        Me.PAddr.PerformLayout()
        Me.GMax.ResumeLayout(False)
        Me.GMax.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.Gtime208.ResumeLayout(False)
        Me.Gtime208.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.GroupA.ResumeLayout(False)
        Me.GroupA.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupIexceed.ResumeLayout(False)
        Me.GroupIexceed.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GrBC.ResumeLayout(False)
        Me.GrBC.PerformLayout()
        Me.GrBB.ResumeLayout(False)
        Me.GrBB.PerformLayout()
        Me.GrBA.ResumeLayout(False)
        Me.GrBA.PerformLayout()
        Me.GrBZ.ResumeLayout(False)
        Me.GrBZ.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage15.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
