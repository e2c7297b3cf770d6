<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFM
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbAddr = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPassWord = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtUserCode = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DtpDJ = New System.Windows.Forms.DateTimePicker()
        Me.ChkNow = New System.Windows.Forms.CheckBox()
        Me.BtnDJ = New System.Windows.Forms.Button()
        Me.BtnXLZero = New System.Windows.Forms.Button()
        Me.BtnWatchZero = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtDI = New System.Windows.Forms.TextBox()
        Me.BtnWarnZero = New System.Windows.Forms.Button()
        Me.LblInf = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "表地址："
        '
        'CmbAddr
        '
        Me.CmbAddr.Location = New System.Drawing.Point(120, 20)
        Me.CmbAddr.Name = "CmbAddr"
        Me.CmbAddr.Size = New System.Drawing.Size(160, 20)
        Me.CmbAddr.TabIndex = 0
        Me.CmbAddr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "密码："
        '
        'TxtPassWord
        '
        Me.TxtPassWord.Location = New System.Drawing.Point(120, 54)
        Me.TxtPassWord.Name = "TxtPassWord"
        Me.TxtPassWord.Size = New System.Drawing.Size(160, 21)
        Me.TxtPassWord.TabIndex = 1
        Me.TxtPassWord.Text = ""
        Me.TxtPassWord.MaxLength = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "操作者代码："
        '
        'TxtUserCode
        '
        Me.TxtUserCode.Location = New System.Drawing.Point(120, 88)
        Me.TxtUserCode.Name = "TxtUserCode"
        Me.TxtUserCode.Size = New System.Drawing.Size(160, 21)
        Me.TxtUserCode.TabIndex = 2
        Me.TxtUserCode.Text = ""
        Me.TxtUserCode.MaxLength = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "冻结时间："
        '
        'DtpDJ
        '
        Me.DtpDJ.Location = New System.Drawing.Point(120, 128)
        Me.DtpDJ.Name = "DtpDJ"
        Me.DtpDJ.Size = New System.Drawing.Size(160, 21)
        Me.DtpDJ.TabIndex = 3
        Me.DtpDJ.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDJ.CustomFormat = "MM-dd HH:mm"
        Me.DtpDJ.ShowUpDown = True
        '
        'ChkNow
        '
        Me.ChkNow.AutoSize = True
        Me.ChkNow.Location = New System.Drawing.Point(290, 130)
        Me.ChkNow.Name = "ChkNow"
        Me.ChkNow.TabIndex = 4
        Me.ChkNow.Text = "瞬时冻结"
        Me.ChkNow.UseVisualStyleBackColor = True
        Me.ChkNow.Checked = True
        Me.ChkNow.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'BtnDJ
        '
        Me.BtnDJ.Location = New System.Drawing.Point(20, 170)
        Me.BtnDJ.Name = "BtnDJ"
        Me.BtnDJ.Size = New System.Drawing.Size(100, 30)
        Me.BtnDJ.TabIndex = 5
        Me.BtnDJ.Text = "冻结"
        Me.BtnDJ.UseVisualStyleBackColor = True
        '
        'BtnXLZero
        '
        Me.BtnXLZero.Location = New System.Drawing.Point(130, 170)
        Me.BtnXLZero.Name = "BtnXLZero"
        Me.BtnXLZero.Size = New System.Drawing.Size(100, 30)
        Me.BtnXLZero.TabIndex = 6
        Me.BtnXLZero.Text = "需量清零"
        Me.BtnXLZero.UseVisualStyleBackColor = True
        '
        'BtnWatchZero
        '
        Me.BtnWatchZero.Location = New System.Drawing.Point(240, 170)
        Me.BtnWatchZero.Name = "BtnWatchZero"
        Me.BtnWatchZero.Size = New System.Drawing.Size(100, 30)
        Me.BtnWatchZero.TabIndex = 7
        Me.BtnWatchZero.Text = "电表清零"
        Me.BtnWatchZero.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 224)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "事件数据标识："
        '
        'TxtDI
        '
        Me.TxtDI.Location = New System.Drawing.Point(120, 220)
        Me.TxtDI.Name = "TxtDI"
        Me.TxtDI.Size = New System.Drawing.Size(100, 21)
        Me.TxtDI.TabIndex = 8
        Me.TxtDI.Text = "FFFFFFFF"
        Me.TxtDI.MaxLength = 8
        '
        'BtnWarnZero
        '
        Me.BtnWarnZero.Location = New System.Drawing.Point(240, 215)
        Me.BtnWarnZero.Name = "BtnWarnZero"
        Me.BtnWarnZero.Size = New System.Drawing.Size(100, 30)
        Me.BtnWarnZero.TabIndex = 9
        Me.BtnWarnZero.Text = "事件清零"
        Me.BtnWarnZero.UseVisualStyleBackColor = True
        '
        'LblInf
        '
        Me.LblInf.Location = New System.Drawing.Point(20, 262)
        Me.LblInf.Name = "LblInf"
        Me.LblInf.Size = New System.Drawing.Size(420, 20)
        Me.LblInf.Text = ""
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(350, 290)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 28)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FrmFM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 330)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbAddr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtPassWord)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtUserCode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DtpDJ)
        Me.Controls.Add(Me.ChkNow)
        Me.Controls.Add(Me.BtnDJ)
        Me.Controls.Add(Me.BtnXLZero)
        Me.Controls.Add(Me.BtnWatchZero)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtDI)
        Me.Controls.Add(Me.BtnWarnZero)
        Me.Controls.Add(Me.LblInf)
        Me.Controls.Add(Me.Button2)
        Me.MaximizeBox = False
        Me.Name = "FrmFM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "冻结及清零操作"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbAddr As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtPassWord As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtUserCode As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DtpDJ As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChkNow As System.Windows.Forms.CheckBox
    Friend WithEvents BtnDJ As System.Windows.Forms.Button
    Friend WithEvents BtnXLZero As System.Windows.Forms.Button
    Friend WithEvents BtnWatchZero As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtDI As System.Windows.Forms.TextBox
    Friend WithEvents BtnWarnZero As System.Windows.Forms.Button
    Friend WithEvents LblInf As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
