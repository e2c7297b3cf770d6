<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTime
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
        Me.DtpDate = New System.Windows.Forms.DateTimePicker()
        Me.DtpTime = New System.Windows.Forms.DateTimePicker()
        Me.ChkPC = New System.Windows.Forms.CheckBox()
        Me.BtnSet = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LblInf = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "校时时间："
        '
        'DtpDate
        '
        Me.DtpDate.Location = New System.Drawing.Point(100, 20)
        Me.DtpDate.Name = "DtpDate"
        Me.DtpDate.Size = New System.Drawing.Size(120, 21)
        Me.DtpDate.TabIndex = 0
        Me.DtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'DtpTime
        '
        Me.DtpTime.Location = New System.Drawing.Point(230, 20)
        Me.DtpTime.Name = "DtpTime"
        Me.DtpTime.Size = New System.Drawing.Size(110, 21)
        Me.DtpTime.TabIndex = 1
        Me.DtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DtpTime.ShowUpDown = True
        '
        'ChkPC
        '
        Me.ChkPC.AutoSize = True
        Me.ChkPC.Location = New System.Drawing.Point(100, 56)
        Me.ChkPC.Name = "ChkPC"
        Me.ChkPC.TabIndex = 2
        Me.ChkPC.Text = "使用计算机时间"
        Me.ChkPC.UseVisualStyleBackColor = True
        Me.ChkPC.Checked = True
        Me.ChkPC.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'BtnSet
        '
        Me.BtnSet.Location = New System.Drawing.Point(80, 100)
        Me.BtnSet.Name = "BtnSet"
        Me.BtnSet.Size = New System.Drawing.Size(90, 30)
        Me.BtnSet.TabIndex = 3
        Me.BtnSet.Text = "广播校时"
        Me.BtnSet.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(210, 100)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 30)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'LblInf
        '
        Me.LblInf.Location = New System.Drawing.Point(20, 150)
        Me.LblInf.Name = "LblInf"
        Me.LblInf.Size = New System.Drawing.Size(340, 20)
        Me.LblInf.Text = ""
        '
        'FrmTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 200)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DtpDate)
        Me.Controls.Add(Me.DtpTime)
        Me.Controls.Add(Me.ChkPC)
        Me.Controls.Add(Me.BtnSet)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.LblInf)
        Me.MaximizeBox = False
        Me.Name = "FrmTime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "广播校时"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChkPC As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSet As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LblInf As System.Windows.Forms.Label
End Class
