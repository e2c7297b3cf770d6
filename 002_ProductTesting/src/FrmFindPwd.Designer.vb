<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFindPwd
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
    Friend WithEvents TxtUserName As System.Windows.Forms.TextBox
    Friend WithEvents ButnComplete As System.Windows.Forms.Button
    Friend WithEvents ButnCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtUserName = New System.Windows.Forms.TextBox
        Me.ButnComplete = New System.Windows.Forms.Button
        Me.ButnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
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
        'ButnComplete
        '
        Me.ButnComplete.Location = New System.Drawing.Point(88, 64)
        Me.ButnComplete.Name = "ButnComplete"
        Me.ButnComplete.Size = New System.Drawing.Size(70, 24)
        Me.ButnComplete.TabIndex = 2
        Me.ButnComplete.Text = "确定"
        '
        'ButnCancel
        '
        Me.ButnCancel.Location = New System.Drawing.Point(168, 64)
        Me.ButnCancel.Name = "ButnCancel"
        Me.ButnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButnCancel.Size = New System.Drawing.Size(70, 24)
        Me.ButnCancel.TabIndex = 3
        Me.ButnCancel.Text = "取消"
        '
        'FrmFindPwd
        '
        Me.AcceptButton = Me.ButnComplete
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.ButnCancel
        Me.ClientSize = New System.Drawing.Size(270, 110)
        Me.Controls.Add(Me.ButnCancel)
        Me.Controls.Add(Me.ButnComplete)
        Me.Controls.Add(Me.TxtUserName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFindPwd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "找回密码"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
