<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLoadData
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
        Me.CmbType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtpStart = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NudCount = New System.Windows.Forms.NumericUpDown()
        Me.BtnRead = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LblInf = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        CType(Me.NudCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "表地址："
        '
        'CmbAddr
        '
        Me.CmbAddr.Location = New System.Drawing.Point(70, 12)
        Me.CmbAddr.Name = "CmbAddr"
        Me.CmbAddr.Size = New System.Drawing.Size(130, 20)
        Me.CmbAddr.TabIndex = 0
        Me.CmbAddr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(210, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "记录类别："
        '
        'CmbType
        '
        Me.CmbType.Location = New System.Drawing.Point(280, 12)
        Me.CmbType.Name = "CmbType"
        Me.CmbType.Size = New System.Drawing.Size(170, 20)
        Me.CmbType.TabIndex = 1
        Me.CmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "起始时间："
        '
        'DtpStart
        '
        Me.DtpStart.Location = New System.Drawing.Point(80, 44)
        Me.DtpStart.Name = "DtpStart"
        Me.DtpStart.Size = New System.Drawing.Size(150, 21)
        Me.DtpStart.TabIndex = 2
        Me.DtpStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpStart.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.DtpStart.ShowUpDown = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(240, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "记录块数："
        '
        'NudCount
        '
        Me.NudCount.Location = New System.Drawing.Point(310, 44)
        Me.NudCount.Name = "NudCount"
        Me.NudCount.Size = New System.Drawing.Size(50, 21)
        Me.NudCount.TabIndex = 3
        Me.NudCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudCount.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NudCount.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'BtnRead
        '
        Me.BtnRead.Location = New System.Drawing.Point(380, 40)
        Me.BtnRead.Name = "BtnRead"
        Me.BtnRead.Size = New System.Drawing.Size(80, 28)
        Me.BtnRead.TabIndex = 4
        Me.BtnRead.Text = "读取"
        Me.BtnRead.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(470, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 28)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'LblInf
        '
        Me.LblInf.Location = New System.Drawing.Point(560, 48)
        Me.LblInf.Name = "LblInf"
        Me.LblInf.Size = New System.Drawing.Size(190, 20)
        Me.LblInf.Text = ""
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(12, 80)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(736, 368)
        Me.DataGridView1.TabIndex = 6
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'FrmLoadData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 460)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbAddr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DtpStart)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NudCount)
        Me.Controls.Add(Me.BtnRead)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.LblInf)
        Me.Controls.Add(Me.DataGridView1)
        Me.MaximizeBox = False
        Me.Name = "FrmLoadData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "负荷记录读取"
        CType(Me.NudCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbAddr As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NudCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents BtnRead As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LblInf As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
