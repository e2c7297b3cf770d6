<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPush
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

    Friend WithEvents TxtPush As System.Windows.Forms.TextBox
    Friend WithEvents ButnClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtPush = New System.Windows.Forms.TextBox
        Me.ButnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TxtPush
        '
        Me.TxtPush.Location = New System.Drawing.Point(12, 12)
        Me.TxtPush.Name = "TxtPush"
        Me.TxtPush.Multiline = True
        Me.TxtPush.ReadOnly = True
        Me.TxtPush.Size = New System.Drawing.Size(306, 110)
        Me.TxtPush.TabIndex = 0
        Me.TxtPush.Text = "暂无最新公告"
        '
        'ButnClose
        '
        Me.ButnClose.Location = New System.Drawing.Point(248, 134)
        Me.ButnClose.Name = "ButnClose"
        Me.ButnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButnClose.Size = New System.Drawing.Size(70, 24)
        Me.ButnClose.TabIndex = 1
        Me.ButnClose.Text = "关闭"
        '
        'FrmPush
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.ButnClose
        Me.ClientSize = New System.Drawing.Size(330, 170)
        Me.Controls.Add(Me.ButnClose)
        Me.Controls.Add(Me.TxtPush)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPush"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "查看当前最新公告"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
