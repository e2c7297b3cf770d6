<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSearch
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
    Friend WithEvents ButnClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "请在产品列表中选择设备型号后开始产品测试"
        '
        'ButnClose
        '
        Me.ButnClose.Location = New System.Drawing.Point(248, 70)
        Me.ButnClose.Name = "ButnClose"
        Me.ButnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButnClose.Size = New System.Drawing.Size(70, 24)
        Me.ButnClose.TabIndex = 1
        Me.ButnClose.Text = "关闭"
        '
        'FrmSearch
        '
        Me.AcceptButton = Me.ButnClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.ButnClose
        Me.ClientSize = New System.Drawing.Size(330, 110)
        Me.Controls.Add(Me.ButnClose)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "检测当前设备型号"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
