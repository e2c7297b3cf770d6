<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDataIn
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
        Me.LabData0 = New System.Windows.Forms.Label()
        Me.TxtData0 = New System.Windows.Forms.TextBox()
        Me.LabData1 = New System.Windows.Forms.Label()
        Me.TxtData1 = New System.Windows.Forms.TextBox()
        Me.LabData2 = New System.Windows.Forms.Label()
        Me.TxtData2 = New System.Windows.Forms.TextBox()
        Me.LabData3 = New System.Windows.Forms.Label()
        Me.TxtData3 = New System.Windows.Forms.TextBox()
        Me.LabData4 = New System.Windows.Forms.Label()
        Me.TxtData4 = New System.Windows.Forms.TextBox()
        Me.LabData5 = New System.Windows.Forms.Label()
        Me.TxtData5 = New System.Windows.Forms.TextBox()
        Me.LabData6 = New System.Windows.Forms.Label()
        Me.TxtData6 = New System.Windows.Forms.TextBox()
        Me.LabData7 = New System.Windows.Forms.Label()
        Me.TxtData7 = New System.Windows.Forms.TextBox()
        Me.LabData8 = New System.Windows.Forms.Label()
        Me.TxtData8 = New System.Windows.Forms.TextBox()
        Me.LabData9 = New System.Windows.Forms.Label()
        Me.TxtData9 = New System.Windows.Forms.TextBox()
        Me.LabData10 = New System.Windows.Forms.Label()
        Me.TxtData10 = New System.Windows.Forms.TextBox()
        Me.LabData11 = New System.Windows.Forms.Label()
        Me.TxtData11 = New System.Windows.Forms.TextBox()
        Me.LabData12 = New System.Windows.Forms.Label()
        Me.TxtData12 = New System.Windows.Forms.TextBox()
        Me.LabData13 = New System.Windows.Forms.Label()
        Me.TxtData13 = New System.Windows.Forms.TextBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabData0
        '
        Me.LabData0.Location = New System.Drawing.Point(20, 24)
        Me.LabData0.Name = "LabData0"
        Me.LabData0.Size = New System.Drawing.Size(140, 16)
        '
        'TxtData0
        '
        Me.TxtData0.Location = New System.Drawing.Point(165, 20)
        Me.TxtData0.MaxLength = 6
        Me.TxtData0.Name = "TxtData0"
        Me.TxtData0.Size = New System.Drawing.Size(80, 21)
        Me.TxtData0.TabIndex = 0
        '
        'LabData1
        '
        Me.LabData1.Location = New System.Drawing.Point(20, 56)
        Me.LabData1.Name = "LabData1"
        Me.LabData1.Size = New System.Drawing.Size(140, 16)
        '
        'TxtData1
        '
        Me.TxtData1.Location = New System.Drawing.Point(165, 52)
        Me.TxtData1.MaxLength = 6
        Me.TxtData1.Name = "TxtData1"
        Me.TxtData1.Size = New System.Drawing.Size(80, 21)
        Me.TxtData1.TabIndex = 1
        '
        'LabData2
        '
        Me.LabData2.Location = New System.Drawing.Point(20, 88)
        Me.LabData2.Name = "LabData2"
        Me.LabData2.Size = New System.Drawing.Size(140, 16)
        '
        'TxtData2
        '
        Me.TxtData2.Location = New System.Drawing.Point(165, 84)
        Me.TxtData2.MaxLength = 6
        Me.TxtData2.Name = "TxtData2"
        Me.TxtData2.Size = New System.Drawing.Size(80, 21)
        Me.TxtData2.TabIndex = 2
        '
        'LabData3
        '
        Me.LabData3.Location = New System.Drawing.Point(20, 120)
        Me.LabData3.Name = "LabData3"
        Me.LabData3.Size = New System.Drawing.Size(140, 16)
        '
        'TxtData3
        '
        Me.TxtData3.Location = New System.Drawing.Point(165, 116)
        Me.TxtData3.MaxLength = 6
        Me.TxtData3.Name = "TxtData3"
        Me.TxtData3.Size = New System.Drawing.Size(80, 21)
        Me.TxtData3.TabIndex = 3
        '
        'LabData4
        '
        Me.LabData4.Location = New System.Drawing.Point(20, 152)
        Me.LabData4.Name = "LabData4"
        Me.LabData4.Size = New System.Drawing.Size(140, 16)
        '
        'TxtData4
        '
        Me.TxtData4.Location = New System.Drawing.Point(165, 148)
        Me.TxtData4.MaxLength = 6
        Me.TxtData4.Name = "TxtData4"
        Me.TxtData4.Size = New System.Drawing.Size(80, 21)
        Me.TxtData4.TabIndex = 4
        '
        'LabData5
        '
        Me.LabData5.Location = New System.Drawing.Point(20, 184)
        Me.LabData5.Name = "LabData5"
        Me.LabData5.Size = New System.Drawing.Size(140, 16)
        '
        'TxtData5
        '
        Me.TxtData5.Location = New System.Drawing.Point(165, 180)
        Me.TxtData5.MaxLength = 6
        Me.TxtData5.Name = "TxtData5"
        Me.TxtData5.Size = New System.Drawing.Size(80, 21)
        Me.TxtData5.TabIndex = 5
        '
        'LabData6
        '
        Me.LabData6.Location = New System.Drawing.Point(20, 216)
        Me.LabData6.Name = "LabData6"
        Me.LabData6.Size = New System.Drawing.Size(140, 16)
        '
        'TxtData6
        '
        Me.TxtData6.Location = New System.Drawing.Point(165, 212)
        Me.TxtData6.MaxLength = 6
        Me.TxtData6.Name = "TxtData6"
        Me.TxtData6.Size = New System.Drawing.Size(80, 21)
        Me.TxtData6.TabIndex = 6
        '
        'LabData7
        '
        Me.LabData7.Location = New System.Drawing.Point(280, 24)
        Me.LabData7.Name = "LabData7"
        Me.LabData7.Size = New System.Drawing.Size(140, 16)
        '
        'TxtData7
        '
        Me.TxtData7.Location = New System.Drawing.Point(425, 20)
        Me.TxtData7.MaxLength = 6
        Me.TxtData7.Name = "TxtData7"
        Me.TxtData7.Size = New System.Drawing.Size(80, 21)
        Me.TxtData7.TabIndex = 7
        '
        'LabData8
        '
        Me.LabData8.Location = New System.Drawing.Point(280, 56)
        Me.LabData8.Name = "LabData8"
        Me.LabData8.Size = New System.Drawing.Size(140, 16)
        '
        'TxtData8
        '
        Me.TxtData8.Location = New System.Drawing.Point(425, 52)
        Me.TxtData8.MaxLength = 6
        Me.TxtData8.Name = "TxtData8"
        Me.TxtData8.Size = New System.Drawing.Size(80, 21)
        Me.TxtData8.TabIndex = 8
        '
        'LabData9
        '
        Me.LabData9.Location = New System.Drawing.Point(280, 88)
        Me.LabData9.Name = "LabData9"
        Me.LabData9.Size = New System.Drawing.Size(140, 16)
        '
        'TxtData9
        '
        Me.TxtData9.Location = New System.Drawing.Point(425, 84)
        Me.TxtData9.MaxLength = 6
        Me.TxtData9.Name = "TxtData9"
        Me.TxtData9.Size = New System.Drawing.Size(80, 21)
        Me.TxtData9.TabIndex = 9
        '
        'LabData10
        '
        Me.LabData10.Location = New System.Drawing.Point(280, 120)
        Me.LabData10.Name = "LabData10"
        Me.LabData10.Size = New System.Drawing.Size(140, 16)
        '
        'TxtData10
        '
        Me.TxtData10.Location = New System.Drawing.Point(425, 116)
        Me.TxtData10.MaxLength = 6
        Me.TxtData10.Name = "TxtData10"
        Me.TxtData10.Size = New System.Drawing.Size(80, 21)
        Me.TxtData10.TabIndex = 10
        '
        'LabData11
        '
        Me.LabData11.Location = New System.Drawing.Point(280, 152)
        Me.LabData11.Name = "LabData11"
        Me.LabData11.Size = New System.Drawing.Size(140, 16)
        '
        'TxtData11
        '
        Me.TxtData11.Location = New System.Drawing.Point(425, 148)
        Me.TxtData11.MaxLength = 6
        Me.TxtData11.Name = "TxtData11"
        Me.TxtData11.Size = New System.Drawing.Size(80, 21)
        Me.TxtData11.TabIndex = 11
        '
        'LabData12
        '
        Me.LabData12.Location = New System.Drawing.Point(280, 184)
        Me.LabData12.Name = "LabData12"
        Me.LabData12.Size = New System.Drawing.Size(140, 16)
        '
        'TxtData12
        '
        Me.TxtData12.Location = New System.Drawing.Point(425, 180)
        Me.TxtData12.MaxLength = 6
        Me.TxtData12.Name = "TxtData12"
        Me.TxtData12.Size = New System.Drawing.Size(80, 21)
        Me.TxtData12.TabIndex = 12
        '
        'LabData13
        '
        Me.LabData13.Location = New System.Drawing.Point(280, 216)
        Me.LabData13.Name = "LabData13"
        Me.LabData13.Size = New System.Drawing.Size(140, 16)
        '
        'TxtData13
        '
        Me.TxtData13.Location = New System.Drawing.Point(425, 212)
        Me.TxtData13.MaxLength = 6
        Me.TxtData13.Name = "TxtData13"
        Me.TxtData13.Size = New System.Drawing.Size(80, 21)
        Me.TxtData13.TabIndex = 13
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(160, 250)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(80, 28)
        Me.BtnOK.TabIndex = 14
        Me.BtnOK.Text = "确认"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(300, 250)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(80, 28)
        Me.BtnCancel.TabIndex = 15
        Me.BtnCancel.Text = "取消"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FrmDataIn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 295)
        Me.Controls.Add(Me.LabData0)
        Me.Controls.Add(Me.TxtData0)
        Me.Controls.Add(Me.LabData1)
        Me.Controls.Add(Me.TxtData1)
        Me.Controls.Add(Me.LabData2)
        Me.Controls.Add(Me.TxtData2)
        Me.Controls.Add(Me.LabData3)
        Me.Controls.Add(Me.TxtData3)
        Me.Controls.Add(Me.LabData4)
        Me.Controls.Add(Me.TxtData4)
        Me.Controls.Add(Me.LabData5)
        Me.Controls.Add(Me.TxtData5)
        Me.Controls.Add(Me.LabData6)
        Me.Controls.Add(Me.TxtData6)
        Me.Controls.Add(Me.LabData7)
        Me.Controls.Add(Me.TxtData7)
        Me.Controls.Add(Me.LabData8)
        Me.Controls.Add(Me.TxtData8)
        Me.Controls.Add(Me.LabData9)
        Me.Controls.Add(Me.TxtData9)
        Me.Controls.Add(Me.LabData10)
        Me.Controls.Add(Me.TxtData10)
        Me.Controls.Add(Me.LabData11)
        Me.Controls.Add(Me.TxtData11)
        Me.Controls.Add(Me.LabData12)
        Me.Controls.Add(Me.TxtData12)
        Me.Controls.Add(Me.LabData13)
        Me.Controls.Add(Me.TxtData13)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDataIn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "参数录入"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabData0 As System.Windows.Forms.Label
    Friend WithEvents TxtData0 As System.Windows.Forms.TextBox
    Friend WithEvents LabData1 As System.Windows.Forms.Label
    Friend WithEvents TxtData1 As System.Windows.Forms.TextBox
    Friend WithEvents LabData2 As System.Windows.Forms.Label
    Friend WithEvents TxtData2 As System.Windows.Forms.TextBox
    Friend WithEvents LabData3 As System.Windows.Forms.Label
    Friend WithEvents TxtData3 As System.Windows.Forms.TextBox
    Friend WithEvents LabData4 As System.Windows.Forms.Label
    Friend WithEvents TxtData4 As System.Windows.Forms.TextBox
    Friend WithEvents LabData5 As System.Windows.Forms.Label
    Friend WithEvents TxtData5 As System.Windows.Forms.TextBox
    Friend WithEvents LabData6 As System.Windows.Forms.Label
    Friend WithEvents TxtData6 As System.Windows.Forms.TextBox
    Friend WithEvents LabData7 As System.Windows.Forms.Label
    Friend WithEvents TxtData7 As System.Windows.Forms.TextBox
    Friend WithEvents LabData8 As System.Windows.Forms.Label
    Friend WithEvents TxtData8 As System.Windows.Forms.TextBox
    Friend WithEvents LabData9 As System.Windows.Forms.Label
    Friend WithEvents TxtData9 As System.Windows.Forms.TextBox
    Friend WithEvents LabData10 As System.Windows.Forms.Label
    Friend WithEvents TxtData10 As System.Windows.Forms.TextBox
    Friend WithEvents LabData11 As System.Windows.Forms.Label
    Friend WithEvents TxtData11 As System.Windows.Forms.TextBox
    Friend WithEvents LabData12 As System.Windows.Forms.Label
    Friend WithEvents TxtData12 As System.Windows.Forms.TextBox
    Friend WithEvents LabData13 As System.Windows.Forms.Label
    Friend WithEvents TxtData13 As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button

    Private ReadOnly Property LabData() As System.Windows.Forms.Label()
        Get
            Return New System.Windows.Forms.Label() {LabData0, LabData1, LabData2, LabData3, LabData4, LabData5, LabData6, LabData7, LabData8, LabData9, LabData10, LabData11, LabData12, LabData13}
        End Get
    End Property

    Private ReadOnly Property TxtData() As System.Windows.Forms.TextBox()
        Get
            Return New System.Windows.Forms.TextBox() {TxtData0, TxtData1, TxtData2, TxtData3, TxtData4, TxtData5, TxtData6, TxtData7, TxtData8, TxtData9, TxtData10, TxtData11, TxtData12, TxtData13}
        End Get
    End Property
End Class
