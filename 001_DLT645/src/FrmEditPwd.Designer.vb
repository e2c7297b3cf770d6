<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEditPwd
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
        Me.TxtOldPwd = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPwd = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtPwd1 = New System.Windows.Forms.TextBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "原密码："
        '
        'TxtOldPwd
        '
        Me.TxtOldPwd.Location = New System.Drawing.Point(120, 20)
        Me.TxtOldPwd.Name = "TxtOldPwd"
        Me.TxtOldPwd.Size = New System.Drawing.Size(150, 21)
        Me.TxtOldPwd.TabIndex = 0
        Me.TxtOldPwd.Text = ""
        Me.TxtOldPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "新密码："
        '
        'TxtPwd
        '
        Me.TxtPwd.Location = New System.Drawing.Point(120, 54)
        Me.TxtPwd.Name = "TxtPwd"
        Me.TxtPwd.Size = New System.Drawing.Size(150, 21)
        Me.TxtPwd.TabIndex = 1
        Me.TxtPwd.Text = ""
        Me.TxtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "确认新密码："
        '
        'TxtPwd1
        '
        Me.TxtPwd1.Location = New System.Drawing.Point(120, 88)
        Me.TxtPwd1.Name = "TxtPwd1"
        Me.TxtPwd1.Size = New System.Drawing.Size(150, 21)
        Me.TxtPwd1.TabIndex = 2
        Me.TxtPwd1.Text = ""
        Me.TxtPwd1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(60, 135)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(80, 30)
        Me.BtnOK.TabIndex = 3
        Me.BtnOK.Text = "确定"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(170, 135)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 30)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FrmEditPwd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 200)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtOldPwd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtPwd)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtPwd1)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.Button2)
        Me.MaximizeBox = False
        Me.Name = "FrmEditPwd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "密码修改"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtOldPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtPwd1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
