<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImprovePlan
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
    Friend WithEvents TxtPlan As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtContact As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtTel As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents ButnComplete As System.Windows.Forms.Button
    Friend WithEvents ButnCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtPlan = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtContact = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtTel = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtEmail = New System.Windows.Forms.TextBox
        Me.ButnComplete = New System.Windows.Forms.Button
        Me.ButnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "体验计划:"
        '
        'TxtPlan
        '
        Me.TxtPlan.Location = New System.Drawing.Point(100, 16)
        Me.TxtPlan.Name = "TxtPlan"
        Me.TxtPlan.Multiline = True
        Me.TxtPlan.Size = New System.Drawing.Size(200, 80)
        Me.TxtPlan.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "联系人:"
        '
        'TxtContact
        '
        Me.TxtContact.Location = New System.Drawing.Point(100, 108)
        Me.TxtContact.Name = "TxtContact"
        Me.TxtContact.Size = New System.Drawing.Size(200, 21)
        Me.TxtContact.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "联系电话:"
        '
        'TxtTel
        '
        Me.TxtTel.Location = New System.Drawing.Point(100, 140)
        Me.TxtTel.Name = "TxtTel"
        Me.TxtTel.Size = New System.Drawing.Size(200, 21)
        Me.TxtTel.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "电子邮箱:"
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(100, 172)
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(200, 21)
        Me.TxtEmail.TabIndex = 7
        '
        'ButnComplete
        '
        Me.ButnComplete.Location = New System.Drawing.Point(150, 214)
        Me.ButnComplete.Name = "ButnComplete"
        Me.ButnComplete.Size = New System.Drawing.Size(70, 24)
        Me.ButnComplete.TabIndex = 8
        Me.ButnComplete.Text = "提交"
        '
        'ButnCancel
        '
        Me.ButnCancel.Location = New System.Drawing.Point(230, 214)
        Me.ButnCancel.Name = "ButnCancel"
        Me.ButnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButnCancel.Size = New System.Drawing.Size(70, 24)
        Me.ButnCancel.TabIndex = 9
        Me.ButnCancel.Text = "取消"
        '
        'FrmImprovePlan
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.ButnCancel
        Me.ClientSize = New System.Drawing.Size(330, 260)
        Me.Controls.Add(Me.ButnCancel)
        Me.Controls.Add(Me.ButnComplete)
        Me.Controls.Add(Me.TxtEmail)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtTel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtContact)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtPlan)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImprovePlan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "参加体验计划"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
