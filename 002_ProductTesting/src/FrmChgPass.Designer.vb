<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmChgPass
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
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtOldPassword As System.Windows.Forms.TextBox
    Friend WithEvents TxtNewPasswordA As System.Windows.Forms.TextBox
    Friend WithEvents TxtNewPasswordB As System.Windows.Forms.TextBox
    Friend WithEvents ButnComplete As System.Windows.Forms.Button
    Friend WithEvents ButnCancel As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmChgPass))
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtOldPassword = New System.Windows.Forms.TextBox
        Me.TxtNewPasswordA = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtNewPasswordB = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ButnComplete = New System.Windows.Forms.Button
        Me.ButnCancel = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(104, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "请输入您的旧密码:"
        '
        'TxtOldPassword
        '
        Me.TxtOldPassword.Location = New System.Drawing.Point(136, 32)
        Me.TxtOldPassword.Name = "TxtOldPassword"
        Me.TxtOldPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtOldPassword.Size = New System.Drawing.Size(131, 21)
        Me.TxtOldPassword.TabIndex = 1
        Me.TxtOldPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtNewPasswordA
        '
        Me.TxtNewPasswordA.Location = New System.Drawing.Point(136, 88)
        Me.TxtNewPasswordA.Name = "TxtNewPasswordA"
        Me.TxtNewPasswordA.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtNewPasswordA.Size = New System.Drawing.Size(131, 21)
        Me.TxtNewPasswordA.TabIndex = 3
        Me.TxtNewPasswordA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(104, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "请输入您的新密码:"
        '
        'TxtNewPasswordB
        '
        Me.TxtNewPasswordB.Location = New System.Drawing.Point(136, 144)
        Me.TxtNewPasswordB.Name = "TxtNewPasswordB"
        Me.TxtNewPasswordB.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtNewPasswordB.Size = New System.Drawing.Size(131, 21)
        Me.TxtNewPasswordB.TabIndex = 5
        Me.TxtNewPasswordB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(104, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "请再次输入您的新密码:"
        '
        'ButnComplete
        '
        Me.ButnComplete.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ButnComplete.Image = CType(resources.GetObject("ButnComplete.Image"), System.Drawing.Image)
        Me.ButnComplete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButnComplete.Location = New System.Drawing.Point(158, 184)
        Me.ButnComplete.Name = "ButnComplete"
        Me.ButnComplete.Size = New System.Drawing.Size(64, 24)
        Me.ButnComplete.TabIndex = 11
        Me.ButnComplete.Text = "确定"
        Me.ButnComplete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButnComplete.UseVisualStyleBackColor = False
        '
        'ButnCancel
        '
        Me.ButnCancel.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ButnCancel.Image = CType(resources.GetObject("ButnCancel.Image"), System.Drawing.Image)
        Me.ButnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButnCancel.Location = New System.Drawing.Point(230, 184)
        Me.ButnCancel.Name = "ButnCancel"
        Me.ButnCancel.Size = New System.Drawing.Size(56, 24)
        Me.ButnCancel.TabIndex = 12
        Me.ButnCancel.Text = "取消"
        Me.ButnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButnCancel.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(2, -3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(84, 230)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 91
        Me.PictureBox1.TabStop = False
        '
        'FrmChgPass
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(306, 230)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ButnComplete)
        Me.Controls.Add(Me.ButnCancel)
        Me.Controls.Add(Me.TxtNewPasswordB)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtNewPasswordA)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtOldPassword)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmChgPass"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "密码修改"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
