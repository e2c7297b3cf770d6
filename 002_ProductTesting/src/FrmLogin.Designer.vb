<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogin
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtUserName As System.Windows.Forms.TextBox
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents ButnLogin As System.Windows.Forms.Button
    Friend WithEvents ButnCustomer As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtUserName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtPassword = New System.Windows.Forms.TextBox
        Me.ButnLogin = New System.Windows.Forms.Button
        Me.ButnCustomer = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "用户名:"
        '
        'TxtUserName
        '
        Me.TxtUserName.Location = New System.Drawing.Point(88, 20)
        Me.TxtUserName.Name = "TxtUserName"
        Me.TxtUserName.Size = New System.Drawing.Size(150, 21)
        Me.TxtUserName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "密码:"
        '
        'TxtPassword
        '
        Me.TxtPassword.Location = New System.Drawing.Point(88, 56)
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword.Size = New System.Drawing.Size(150, 21)
        Me.TxtPassword.TabIndex = 3
        '
        'ButnLogin
        '
        Me.ButnLogin.Location = New System.Drawing.Point(88, 96)
        Me.ButnLogin.Name = "ButnLogin"
        Me.ButnLogin.Size = New System.Drawing.Size(70, 24)
        Me.ButnLogin.TabIndex = 4
        Me.ButnLogin.Text = "登录"
        '
        'ButnCustomer
        '
        Me.ButnCustomer.Location = New System.Drawing.Point(168, 96)
        Me.ButnCustomer.Name = "ButnCustomer"
        Me.ButnCustomer.Size = New System.Drawing.Size(70, 24)
        Me.ButnCustomer.TabIndex = 5
        Me.ButnCustomer.Text = "客户登录"
        '
        'FrmLogin
        '
        Me.AcceptButton = Me.ButnLogin
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(270, 140)
        Me.Controls.Add(Me.ButnCustomer)
        Me.Controls.Add(Me.ButnLogin)
        Me.Controls.Add(Me.TxtPassword)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtUserName)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "FrmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "用户登录"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
