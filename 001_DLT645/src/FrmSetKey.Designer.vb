<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSetKey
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSetKey))
        Me.LblInf = New System.Windows.Forms.Label
        Me.CmbAddr = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.BtnSet0 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TxtOldKey9 = New System.Windows.Forms.TextBox
        Me.CmbOldPower9 = New System.Windows.Forms.ComboBox
        Me.TxtOldKey8 = New System.Windows.Forms.TextBox
        Me.CmbOldPower8 = New System.Windows.Forms.ComboBox
        Me.TxtOldKey7 = New System.Windows.Forms.TextBox
        Me.CmbOldPower7 = New System.Windows.Forms.ComboBox
        Me.TxtOldKey6 = New System.Windows.Forms.TextBox
        Me.CmbOldPower6 = New System.Windows.Forms.ComboBox
        Me.TxtOldKey5 = New System.Windows.Forms.TextBox
        Me.CmbOldPower5 = New System.Windows.Forms.ComboBox
        Me.TxtOldKey4 = New System.Windows.Forms.TextBox
        Me.CmbOldPower4 = New System.Windows.Forms.ComboBox
        Me.TxtOldKey3 = New System.Windows.Forms.TextBox
        Me.CmbOldPower3 = New System.Windows.Forms.ComboBox
        Me.TxtOldKey2 = New System.Windows.Forms.TextBox
        Me.CmbOldPower2 = New System.Windows.Forms.ComboBox
        Me.TxtOldKey1 = New System.Windows.Forms.TextBox
        Me.CmbOldPower1 = New System.Windows.Forms.ComboBox
        Me.TxtOldKey0 = New System.Windows.Forms.TextBox
        Me.CmbOldPower0 = New System.Windows.Forms.ComboBox
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LinkLabel20 = New System.Windows.Forms.LinkLabel
        Me.TxtNewKey9 = New System.Windows.Forms.TextBox
        Me.CmbNewPower9 = New System.Windows.Forms.ComboBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.BtnSet9 = New System.Windows.Forms.Button
        Me.LinkLabel19 = New System.Windows.Forms.LinkLabel
        Me.TxtNewKey8 = New System.Windows.Forms.TextBox
        Me.CmbNewPower8 = New System.Windows.Forms.ComboBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.BtnSet8 = New System.Windows.Forms.Button
        Me.LinkLabel18 = New System.Windows.Forms.LinkLabel
        Me.TxtNewKey7 = New System.Windows.Forms.TextBox
        Me.CmbNewPower7 = New System.Windows.Forms.ComboBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.BtnSet7 = New System.Windows.Forms.Button
        Me.LinkLabel17 = New System.Windows.Forms.LinkLabel
        Me.TxtNewKey6 = New System.Windows.Forms.TextBox
        Me.CmbNewPower6 = New System.Windows.Forms.ComboBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.BtnSet6 = New System.Windows.Forms.Button
        Me.LinkLabel16 = New System.Windows.Forms.LinkLabel
        Me.TxtNewKey5 = New System.Windows.Forms.TextBox
        Me.CmbNewPower5 = New System.Windows.Forms.ComboBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.BtnSet5 = New System.Windows.Forms.Button
        Me.LinkLabel15 = New System.Windows.Forms.LinkLabel
        Me.TxtNewKey4 = New System.Windows.Forms.TextBox
        Me.CmbNewPower4 = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.BtnSet4 = New System.Windows.Forms.Button
        Me.LinkLabel14 = New System.Windows.Forms.LinkLabel
        Me.TxtNewKey3 = New System.Windows.Forms.TextBox
        Me.CmbNewPower3 = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.BtnSet3 = New System.Windows.Forms.Button
        Me.LinkLabel13 = New System.Windows.Forms.LinkLabel
        Me.TxtNewKey2 = New System.Windows.Forms.TextBox
        Me.CmbNewPower2 = New System.Windows.Forms.ComboBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.BtnSet2 = New System.Windows.Forms.Button
        Me.LinkLabel12 = New System.Windows.Forms.LinkLabel
        Me.TxtNewKey1 = New System.Windows.Forms.TextBox
        Me.CmbNewPower1 = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.BtnSet1 = New System.Windows.Forms.Button
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel
        Me.TxtNewKey0 = New System.Windows.Forms.TextBox
        Me.CmbNewPower0 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblInf
        '
        Me.LblInf.AutoSize = True
        Me.LblInf.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LblInf.ForeColor = System.Drawing.Color.Green
        Me.LblInf.Location = New System.Drawing.Point(12, 505)
        Me.LblInf.Name = "LblInf"
        Me.LblInf.Size = New System.Drawing.Size(74, 22)
        Me.LblInf.TabIndex = 16
        Me.LblInf.Text = "通讯信息"
        '
        'CmbAddr
        '
        Me.CmbAddr.BackColor = System.Drawing.Color.White
        Me.CmbAddr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAddr.FormattingEnabled = True
        Me.CmbAddr.Location = New System.Drawing.Point(257, 14)
        Me.CmbAddr.Name = "CmbAddr"
        Me.CmbAddr.Size = New System.Drawing.Size(255, 29)
        Me.CmbAddr.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(140, 18)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(122, 21)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "请选择表地址："
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(577, 497)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(103, 36)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'BtnSet0
        '
        Me.BtnSet0.Location = New System.Drawing.Point(287, 22)
        Me.BtnSet0.Name = "BtnSet0"
        Me.BtnSet0.Size = New System.Drawing.Size(60, 30)
        Me.BtnSet0.TabIndex = 11
        Me.BtnSet0.Text = "设置"
        Me.BtnSet0.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(165, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "密钥："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(47, 27)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 21)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "权限："
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtOldKey9)
        Me.GroupBox2.Controls.Add(Me.CmbOldPower9)
        Me.GroupBox2.Controls.Add(Me.TxtOldKey8)
        Me.GroupBox2.Controls.Add(Me.CmbOldPower8)
        Me.GroupBox2.Controls.Add(Me.TxtOldKey7)
        Me.GroupBox2.Controls.Add(Me.CmbOldPower7)
        Me.GroupBox2.Controls.Add(Me.TxtOldKey6)
        Me.GroupBox2.Controls.Add(Me.CmbOldPower6)
        Me.GroupBox2.Controls.Add(Me.TxtOldKey5)
        Me.GroupBox2.Controls.Add(Me.CmbOldPower5)
        Me.GroupBox2.Controls.Add(Me.TxtOldKey4)
        Me.GroupBox2.Controls.Add(Me.CmbOldPower4)
        Me.GroupBox2.Controls.Add(Me.TxtOldKey3)
        Me.GroupBox2.Controls.Add(Me.CmbOldPower3)
        Me.GroupBox2.Controls.Add(Me.TxtOldKey2)
        Me.GroupBox2.Controls.Add(Me.CmbOldPower2)
        Me.GroupBox2.Controls.Add(Me.TxtOldKey1)
        Me.GroupBox2.Controls.Add(Me.CmbOldPower1)
        Me.GroupBox2.Controls.Add(Me.TxtOldKey0)
        Me.GroupBox2.Controls.Add(Me.CmbOldPower0)
        Me.GroupBox2.Controls.Add(Me.LinkLabel10)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Controls.Add(Me.LinkLabel9)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.LinkLabel8)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.LinkLabel7)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.LinkLabel6)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.LinkLabel5)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.LinkLabel4)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.LinkLabel3)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.LinkLabel2)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(29, 61)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(290, 417)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "请录入原密码"
        '
        'TxtOldKey9
        '
        Me.TxtOldKey9.BackColor = System.Drawing.Color.White
        Me.TxtOldKey9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtOldKey9.Location = New System.Drawing.Point(212, 374)
        Me.TxtOldKey9.Name = "TxtOldKey9"
        Me.TxtOldKey9.Size = New System.Drawing.Size(65, 29)
        Me.TxtOldKey9.TabIndex = 95
        '
        'CmbOldPower9
        '
        Me.CmbOldPower9.BackColor = System.Drawing.Color.White
        Me.CmbOldPower9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOldPower9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbOldPower9.FormattingEnabled = True
        Me.CmbOldPower9.Location = New System.Drawing.Point(101, 374)
        Me.CmbOldPower9.Name = "CmbOldPower9"
        Me.CmbOldPower9.Size = New System.Drawing.Size(56, 29)
        Me.CmbOldPower9.TabIndex = 96
        '
        'TxtOldKey8
        '
        Me.TxtOldKey8.BackColor = System.Drawing.Color.White
        Me.TxtOldKey8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtOldKey8.Location = New System.Drawing.Point(212, 335)
        Me.TxtOldKey8.Name = "TxtOldKey8"
        Me.TxtOldKey8.Size = New System.Drawing.Size(65, 29)
        Me.TxtOldKey8.TabIndex = 93
        '
        'CmbOldPower8
        '
        Me.CmbOldPower8.BackColor = System.Drawing.Color.White
        Me.CmbOldPower8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOldPower8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbOldPower8.FormattingEnabled = True
        Me.CmbOldPower8.Location = New System.Drawing.Point(101, 335)
        Me.CmbOldPower8.Name = "CmbOldPower8"
        Me.CmbOldPower8.Size = New System.Drawing.Size(56, 29)
        Me.CmbOldPower8.TabIndex = 94
        '
        'TxtOldKey7
        '
        Me.TxtOldKey7.BackColor = System.Drawing.Color.White
        Me.TxtOldKey7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtOldKey7.Location = New System.Drawing.Point(212, 296)
        Me.TxtOldKey7.Name = "TxtOldKey7"
        Me.TxtOldKey7.Size = New System.Drawing.Size(65, 29)
        Me.TxtOldKey7.TabIndex = 91
        '
        'CmbOldPower7
        '
        Me.CmbOldPower7.BackColor = System.Drawing.Color.White
        Me.CmbOldPower7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOldPower7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbOldPower7.FormattingEnabled = True
        Me.CmbOldPower7.Location = New System.Drawing.Point(101, 296)
        Me.CmbOldPower7.Name = "CmbOldPower7"
        Me.CmbOldPower7.Size = New System.Drawing.Size(56, 29)
        Me.CmbOldPower7.TabIndex = 92
        '
        'TxtOldKey6
        '
        Me.TxtOldKey6.BackColor = System.Drawing.Color.White
        Me.TxtOldKey6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtOldKey6.Location = New System.Drawing.Point(212, 257)
        Me.TxtOldKey6.Name = "TxtOldKey6"
        Me.TxtOldKey6.Size = New System.Drawing.Size(65, 29)
        Me.TxtOldKey6.TabIndex = 89
        '
        'CmbOldPower6
        '
        Me.CmbOldPower6.BackColor = System.Drawing.Color.White
        Me.CmbOldPower6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOldPower6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbOldPower6.FormattingEnabled = True
        Me.CmbOldPower6.Location = New System.Drawing.Point(101, 257)
        Me.CmbOldPower6.Name = "CmbOldPower6"
        Me.CmbOldPower6.Size = New System.Drawing.Size(56, 29)
        Me.CmbOldPower6.TabIndex = 90
        '
        'TxtOldKey5
        '
        Me.TxtOldKey5.BackColor = System.Drawing.Color.White
        Me.TxtOldKey5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtOldKey5.Location = New System.Drawing.Point(212, 218)
        Me.TxtOldKey5.Name = "TxtOldKey5"
        Me.TxtOldKey5.Size = New System.Drawing.Size(65, 29)
        Me.TxtOldKey5.TabIndex = 87
        '
        'CmbOldPower5
        '
        Me.CmbOldPower5.BackColor = System.Drawing.Color.White
        Me.CmbOldPower5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOldPower5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbOldPower5.FormattingEnabled = True
        Me.CmbOldPower5.Location = New System.Drawing.Point(101, 218)
        Me.CmbOldPower5.Name = "CmbOldPower5"
        Me.CmbOldPower5.Size = New System.Drawing.Size(56, 29)
        Me.CmbOldPower5.TabIndex = 88
        '
        'TxtOldKey4
        '
        Me.TxtOldKey4.BackColor = System.Drawing.Color.White
        Me.TxtOldKey4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtOldKey4.Location = New System.Drawing.Point(212, 179)
        Me.TxtOldKey4.Name = "TxtOldKey4"
        Me.TxtOldKey4.Size = New System.Drawing.Size(65, 29)
        Me.TxtOldKey4.TabIndex = 85
        '
        'CmbOldPower4
        '
        Me.CmbOldPower4.BackColor = System.Drawing.Color.White
        Me.CmbOldPower4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOldPower4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbOldPower4.FormattingEnabled = True
        Me.CmbOldPower4.Location = New System.Drawing.Point(101, 179)
        Me.CmbOldPower4.Name = "CmbOldPower4"
        Me.CmbOldPower4.Size = New System.Drawing.Size(56, 29)
        Me.CmbOldPower4.TabIndex = 86
        '
        'TxtOldKey3
        '
        Me.TxtOldKey3.BackColor = System.Drawing.Color.White
        Me.TxtOldKey3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtOldKey3.Location = New System.Drawing.Point(212, 140)
        Me.TxtOldKey3.Name = "TxtOldKey3"
        Me.TxtOldKey3.Size = New System.Drawing.Size(65, 29)
        Me.TxtOldKey3.TabIndex = 83
        '
        'CmbOldPower3
        '
        Me.CmbOldPower3.BackColor = System.Drawing.Color.White
        Me.CmbOldPower3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOldPower3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbOldPower3.FormattingEnabled = True
        Me.CmbOldPower3.Location = New System.Drawing.Point(101, 140)
        Me.CmbOldPower3.Name = "CmbOldPower3"
        Me.CmbOldPower3.Size = New System.Drawing.Size(56, 29)
        Me.CmbOldPower3.TabIndex = 84
        '
        'TxtOldKey2
        '
        Me.TxtOldKey2.BackColor = System.Drawing.Color.White
        Me.TxtOldKey2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtOldKey2.Location = New System.Drawing.Point(212, 101)
        Me.TxtOldKey2.Name = "TxtOldKey2"
        Me.TxtOldKey2.Size = New System.Drawing.Size(65, 29)
        Me.TxtOldKey2.TabIndex = 81
        '
        'CmbOldPower2
        '
        Me.CmbOldPower2.BackColor = System.Drawing.Color.White
        Me.CmbOldPower2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOldPower2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbOldPower2.FormattingEnabled = True
        Me.CmbOldPower2.Location = New System.Drawing.Point(101, 101)
        Me.CmbOldPower2.Name = "CmbOldPower2"
        Me.CmbOldPower2.Size = New System.Drawing.Size(56, 29)
        Me.CmbOldPower2.TabIndex = 82
        '
        'TxtOldKey1
        '
        Me.TxtOldKey1.BackColor = System.Drawing.Color.White
        Me.TxtOldKey1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtOldKey1.Location = New System.Drawing.Point(212, 62)
        Me.TxtOldKey1.Name = "TxtOldKey1"
        Me.TxtOldKey1.Size = New System.Drawing.Size(65, 29)
        Me.TxtOldKey1.TabIndex = 79
        '
        'CmbOldPower1
        '
        Me.CmbOldPower1.BackColor = System.Drawing.Color.White
        Me.CmbOldPower1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOldPower1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbOldPower1.FormattingEnabled = True
        Me.CmbOldPower1.Location = New System.Drawing.Point(101, 62)
        Me.CmbOldPower1.Name = "CmbOldPower1"
        Me.CmbOldPower1.Size = New System.Drawing.Size(56, 29)
        Me.CmbOldPower1.TabIndex = 80
        '
        'TxtOldKey0
        '
        Me.TxtOldKey0.BackColor = System.Drawing.Color.White
        Me.TxtOldKey0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtOldKey0.Location = New System.Drawing.Point(212, 23)
        Me.TxtOldKey0.Name = "TxtOldKey0"
        Me.TxtOldKey0.Size = New System.Drawing.Size(65, 29)
        Me.TxtOldKey0.TabIndex = 77
        '
        'CmbOldPower0
        '
        Me.CmbOldPower0.BackColor = System.Drawing.Color.White
        Me.CmbOldPower0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOldPower0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbOldPower0.FormattingEnabled = True
        Me.CmbOldPower0.Location = New System.Drawing.Point(101, 23)
        Me.CmbOldPower0.Name = "CmbOldPower0"
        Me.CmbOldPower0.Size = New System.Drawing.Size(56, 29)
        Me.CmbOldPower0.TabIndex = 78
        '
        'LinkLabel10
        '
        Me.LinkLabel10.AutoSize = True
        Me.LinkLabel10.Location = New System.Drawing.Point(7, 378)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel10.TabIndex = 76
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Text = "9级"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(48, 378)
        Me.Label40.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(58, 21)
        Me.Label40.TabIndex = 73
        Me.Label40.Text = "权限："
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(166, 378)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(58, 21)
        Me.Label41.TabIndex = 71
        Me.Label41.Text = "密钥："
        '
        'LinkLabel9
        '
        Me.LinkLabel9.AutoSize = True
        Me.LinkLabel9.Location = New System.Drawing.Point(7, 339)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel9.TabIndex = 70
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "8级"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(48, 339)
        Me.Label36.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(58, 21)
        Me.Label36.TabIndex = 67
        Me.Label36.Text = "权限："
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(166, 339)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(58, 21)
        Me.Label37.TabIndex = 65
        Me.Label37.Text = "密钥："
        '
        'LinkLabel8
        '
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.Location = New System.Drawing.Point(7, 300)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel8.TabIndex = 64
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "7级"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(48, 300)
        Me.Label32.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(58, 21)
        Me.Label32.TabIndex = 61
        Me.Label32.Text = "权限："
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(166, 300)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(58, 21)
        Me.Label33.TabIndex = 59
        Me.Label33.Text = "密钥："
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Location = New System.Drawing.Point(7, 261)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel7.TabIndex = 58
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "6级"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(48, 261)
        Me.Label28.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(58, 21)
        Me.Label28.TabIndex = 55
        Me.Label28.Text = "权限："
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(166, 261)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(58, 21)
        Me.Label29.TabIndex = 53
        Me.Label29.Text = "密钥："
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Location = New System.Drawing.Point(7, 222)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel6.TabIndex = 52
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "5级"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(48, 222)
        Me.Label24.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(58, 21)
        Me.Label24.TabIndex = 49
        Me.Label24.Text = "权限："
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(166, 222)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(58, 21)
        Me.Label25.TabIndex = 47
        Me.Label25.Text = "密钥："
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(7, 183)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel5.TabIndex = 46
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "4级"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(47, 183)
        Me.Label20.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(58, 21)
        Me.Label20.TabIndex = 43
        Me.Label20.Text = "权限："
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(165, 183)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(58, 21)
        Me.Label21.TabIndex = 41
        Me.Label21.Text = "密钥："
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(7, 144)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel4.TabIndex = 40
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "3级"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(47, 144)
        Me.Label16.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(58, 21)
        Me.Label16.TabIndex = 37
        Me.Label16.Text = "权限："
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(165, 144)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(58, 21)
        Me.Label17.TabIndex = 35
        Me.Label17.Text = "密钥："
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(7, 105)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel3.TabIndex = 34
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "2级"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(47, 105)
        Me.Label12.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 21)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "权限："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(165, 105)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 21)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "密钥："
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(7, 66)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel2.TabIndex = 28
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "1级"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(47, 66)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 21)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "权限："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(165, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 21)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "密钥："
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(7, 27)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel1.TabIndex = 22
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "0级"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LinkLabel20)
        Me.GroupBox3.Controls.Add(Me.TxtNewKey9)
        Me.GroupBox3.Controls.Add(Me.CmbNewPower9)
        Me.GroupBox3.Controls.Add(Me.Label58)
        Me.GroupBox3.Controls.Add(Me.Label59)
        Me.GroupBox3.Controls.Add(Me.BtnSet9)
        Me.GroupBox3.Controls.Add(Me.LinkLabel19)
        Me.GroupBox3.Controls.Add(Me.TxtNewKey8)
        Me.GroupBox3.Controls.Add(Me.CmbNewPower8)
        Me.GroupBox3.Controls.Add(Me.Label56)
        Me.GroupBox3.Controls.Add(Me.Label57)
        Me.GroupBox3.Controls.Add(Me.BtnSet8)
        Me.GroupBox3.Controls.Add(Me.LinkLabel18)
        Me.GroupBox3.Controls.Add(Me.TxtNewKey7)
        Me.GroupBox3.Controls.Add(Me.CmbNewPower7)
        Me.GroupBox3.Controls.Add(Me.Label54)
        Me.GroupBox3.Controls.Add(Me.Label55)
        Me.GroupBox3.Controls.Add(Me.BtnSet7)
        Me.GroupBox3.Controls.Add(Me.LinkLabel17)
        Me.GroupBox3.Controls.Add(Me.TxtNewKey6)
        Me.GroupBox3.Controls.Add(Me.CmbNewPower6)
        Me.GroupBox3.Controls.Add(Me.Label52)
        Me.GroupBox3.Controls.Add(Me.Label53)
        Me.GroupBox3.Controls.Add(Me.BtnSet6)
        Me.GroupBox3.Controls.Add(Me.LinkLabel16)
        Me.GroupBox3.Controls.Add(Me.TxtNewKey5)
        Me.GroupBox3.Controls.Add(Me.CmbNewPower5)
        Me.GroupBox3.Controls.Add(Me.Label50)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.BtnSet5)
        Me.GroupBox3.Controls.Add(Me.LinkLabel15)
        Me.GroupBox3.Controls.Add(Me.TxtNewKey4)
        Me.GroupBox3.Controls.Add(Me.CmbNewPower4)
        Me.GroupBox3.Controls.Add(Me.Label48)
        Me.GroupBox3.Controls.Add(Me.Label49)
        Me.GroupBox3.Controls.Add(Me.BtnSet4)
        Me.GroupBox3.Controls.Add(Me.LinkLabel14)
        Me.GroupBox3.Controls.Add(Me.TxtNewKey3)
        Me.GroupBox3.Controls.Add(Me.CmbNewPower3)
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Controls.Add(Me.BtnSet3)
        Me.GroupBox3.Controls.Add(Me.LinkLabel13)
        Me.GroupBox3.Controls.Add(Me.TxtNewKey2)
        Me.GroupBox3.Controls.Add(Me.CmbNewPower2)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.BtnSet2)
        Me.GroupBox3.Controls.Add(Me.LinkLabel12)
        Me.GroupBox3.Controls.Add(Me.TxtNewKey1)
        Me.GroupBox3.Controls.Add(Me.CmbNewPower1)
        Me.GroupBox3.Controls.Add(Me.Label42)
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.BtnSet1)
        Me.GroupBox3.Controls.Add(Me.LinkLabel11)
        Me.GroupBox3.Controls.Add(Me.TxtNewKey0)
        Me.GroupBox3.Controls.Add(Me.CmbNewPower0)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.BtnSet0)
        Me.GroupBox3.Location = New System.Drawing.Point(326, 61)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(363, 417)
        Me.GroupBox3.TabIndex = 21
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "请录入新密码"
        '
        'LinkLabel20
        '
        Me.LinkLabel20.AutoSize = True
        Me.LinkLabel20.Location = New System.Drawing.Point(9, 378)
        Me.LinkLabel20.Name = "LinkLabel20"
        Me.LinkLabel20.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel20.TabIndex = 77
        Me.LinkLabel20.TabStop = True
        Me.LinkLabel20.Text = "9级"
        '
        'TxtNewKey9
        '
        Me.TxtNewKey9.BackColor = System.Drawing.Color.White
        Me.TxtNewKey9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtNewKey9.Location = New System.Drawing.Point(212, 374)
        Me.TxtNewKey9.Name = "TxtNewKey9"
        Me.TxtNewKey9.Size = New System.Drawing.Size(65, 29)
        Me.TxtNewKey9.TabIndex = 73
        '
        'CmbNewPower9
        '
        Me.CmbNewPower9.BackColor = System.Drawing.Color.White
        Me.CmbNewPower9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNewPower9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbNewPower9.FormattingEnabled = True
        Me.CmbNewPower9.Location = New System.Drawing.Point(101, 374)
        Me.CmbNewPower9.Name = "CmbNewPower9"
        Me.CmbNewPower9.Size = New System.Drawing.Size(56, 29)
        Me.CmbNewPower9.TabIndex = 76
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(52, 378)
        Me.Label58.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(58, 21)
        Me.Label58.TabIndex = 75
        Me.Label58.Text = "权限："
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(165, 378)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(58, 21)
        Me.Label59.TabIndex = 72
        Me.Label59.Text = "密钥："
        '
        'BtnSet9
        '
        Me.BtnSet9.Location = New System.Drawing.Point(287, 373)
        Me.BtnSet9.Name = "BtnSet9"
        Me.BtnSet9.Size = New System.Drawing.Size(60, 30)
        Me.BtnSet9.TabIndex = 74
        Me.BtnSet9.Text = "设置"
        Me.BtnSet9.UseVisualStyleBackColor = True
        '
        'LinkLabel19
        '
        Me.LinkLabel19.AutoSize = True
        Me.LinkLabel19.Location = New System.Drawing.Point(9, 339)
        Me.LinkLabel19.Name = "LinkLabel19"
        Me.LinkLabel19.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel19.TabIndex = 71
        Me.LinkLabel19.TabStop = True
        Me.LinkLabel19.Text = "8级"
        '
        'TxtNewKey8
        '
        Me.TxtNewKey8.BackColor = System.Drawing.Color.White
        Me.TxtNewKey8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtNewKey8.Location = New System.Drawing.Point(212, 335)
        Me.TxtNewKey8.Name = "TxtNewKey8"
        Me.TxtNewKey8.Size = New System.Drawing.Size(65, 29)
        Me.TxtNewKey8.TabIndex = 67
        '
        'CmbNewPower8
        '
        Me.CmbNewPower8.BackColor = System.Drawing.Color.White
        Me.CmbNewPower8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNewPower8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbNewPower8.FormattingEnabled = True
        Me.CmbNewPower8.Location = New System.Drawing.Point(101, 335)
        Me.CmbNewPower8.Name = "CmbNewPower8"
        Me.CmbNewPower8.Size = New System.Drawing.Size(56, 29)
        Me.CmbNewPower8.TabIndex = 70
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(52, 339)
        Me.Label56.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(58, 21)
        Me.Label56.TabIndex = 69
        Me.Label56.Text = "权限："
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(165, 339)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(58, 21)
        Me.Label57.TabIndex = 66
        Me.Label57.Text = "密钥："
        '
        'BtnSet8
        '
        Me.BtnSet8.Location = New System.Drawing.Point(287, 334)
        Me.BtnSet8.Name = "BtnSet8"
        Me.BtnSet8.Size = New System.Drawing.Size(60, 30)
        Me.BtnSet8.TabIndex = 68
        Me.BtnSet8.Text = "设置"
        Me.BtnSet8.UseVisualStyleBackColor = True
        '
        'LinkLabel18
        '
        Me.LinkLabel18.AutoSize = True
        Me.LinkLabel18.Location = New System.Drawing.Point(9, 300)
        Me.LinkLabel18.Name = "LinkLabel18"
        Me.LinkLabel18.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel18.TabIndex = 65
        Me.LinkLabel18.TabStop = True
        Me.LinkLabel18.Text = "7级"
        '
        'TxtNewKey7
        '
        Me.TxtNewKey7.BackColor = System.Drawing.Color.White
        Me.TxtNewKey7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtNewKey7.Location = New System.Drawing.Point(212, 296)
        Me.TxtNewKey7.Name = "TxtNewKey7"
        Me.TxtNewKey7.Size = New System.Drawing.Size(65, 29)
        Me.TxtNewKey7.TabIndex = 61
        '
        'CmbNewPower7
        '
        Me.CmbNewPower7.BackColor = System.Drawing.Color.White
        Me.CmbNewPower7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNewPower7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbNewPower7.FormattingEnabled = True
        Me.CmbNewPower7.Location = New System.Drawing.Point(101, 296)
        Me.CmbNewPower7.Name = "CmbNewPower7"
        Me.CmbNewPower7.Size = New System.Drawing.Size(56, 29)
        Me.CmbNewPower7.TabIndex = 64
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(52, 300)
        Me.Label54.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(58, 21)
        Me.Label54.TabIndex = 63
        Me.Label54.Text = "权限："
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(165, 300)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(58, 21)
        Me.Label55.TabIndex = 60
        Me.Label55.Text = "密钥："
        '
        'BtnSet7
        '
        Me.BtnSet7.Location = New System.Drawing.Point(287, 295)
        Me.BtnSet7.Name = "BtnSet7"
        Me.BtnSet7.Size = New System.Drawing.Size(60, 30)
        Me.BtnSet7.TabIndex = 62
        Me.BtnSet7.Text = "设置"
        Me.BtnSet7.UseVisualStyleBackColor = True
        '
        'LinkLabel17
        '
        Me.LinkLabel17.AutoSize = True
        Me.LinkLabel17.Location = New System.Drawing.Point(9, 261)
        Me.LinkLabel17.Name = "LinkLabel17"
        Me.LinkLabel17.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel17.TabIndex = 59
        Me.LinkLabel17.TabStop = True
        Me.LinkLabel17.Text = "6级"
        '
        'TxtNewKey6
        '
        Me.TxtNewKey6.BackColor = System.Drawing.Color.White
        Me.TxtNewKey6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtNewKey6.Location = New System.Drawing.Point(212, 257)
        Me.TxtNewKey6.Name = "TxtNewKey6"
        Me.TxtNewKey6.Size = New System.Drawing.Size(65, 29)
        Me.TxtNewKey6.TabIndex = 55
        '
        'CmbNewPower6
        '
        Me.CmbNewPower6.BackColor = System.Drawing.Color.White
        Me.CmbNewPower6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNewPower6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbNewPower6.FormattingEnabled = True
        Me.CmbNewPower6.Location = New System.Drawing.Point(101, 257)
        Me.CmbNewPower6.Name = "CmbNewPower6"
        Me.CmbNewPower6.Size = New System.Drawing.Size(56, 29)
        Me.CmbNewPower6.TabIndex = 58
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(52, 261)
        Me.Label52.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(58, 21)
        Me.Label52.TabIndex = 57
        Me.Label52.Text = "权限："
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(165, 261)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(58, 21)
        Me.Label53.TabIndex = 54
        Me.Label53.Text = "密钥："
        '
        'BtnSet6
        '
        Me.BtnSet6.Location = New System.Drawing.Point(287, 256)
        Me.BtnSet6.Name = "BtnSet6"
        Me.BtnSet6.Size = New System.Drawing.Size(60, 30)
        Me.BtnSet6.TabIndex = 56
        Me.BtnSet6.Text = "设置"
        Me.BtnSet6.UseVisualStyleBackColor = True
        '
        'LinkLabel16
        '
        Me.LinkLabel16.AutoSize = True
        Me.LinkLabel16.Location = New System.Drawing.Point(9, 222)
        Me.LinkLabel16.Name = "LinkLabel16"
        Me.LinkLabel16.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel16.TabIndex = 53
        Me.LinkLabel16.TabStop = True
        Me.LinkLabel16.Text = "5级"
        '
        'TxtNewKey5
        '
        Me.TxtNewKey5.BackColor = System.Drawing.Color.White
        Me.TxtNewKey5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtNewKey5.Location = New System.Drawing.Point(212, 218)
        Me.TxtNewKey5.Name = "TxtNewKey5"
        Me.TxtNewKey5.Size = New System.Drawing.Size(65, 29)
        Me.TxtNewKey5.TabIndex = 49
        '
        'CmbNewPower5
        '
        Me.CmbNewPower5.BackColor = System.Drawing.Color.White
        Me.CmbNewPower5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNewPower5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbNewPower5.FormattingEnabled = True
        Me.CmbNewPower5.Location = New System.Drawing.Point(101, 218)
        Me.CmbNewPower5.Name = "CmbNewPower5"
        Me.CmbNewPower5.Size = New System.Drawing.Size(56, 29)
        Me.CmbNewPower5.TabIndex = 52
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(52, 222)
        Me.Label50.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(58, 21)
        Me.Label50.TabIndex = 51
        Me.Label50.Text = "权限："
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(165, 222)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(58, 21)
        Me.Label51.TabIndex = 48
        Me.Label51.Text = "密钥："
        '
        'BtnSet5
        '
        Me.BtnSet5.Location = New System.Drawing.Point(287, 217)
        Me.BtnSet5.Name = "BtnSet5"
        Me.BtnSet5.Size = New System.Drawing.Size(60, 30)
        Me.BtnSet5.TabIndex = 50
        Me.BtnSet5.Text = "设置"
        Me.BtnSet5.UseVisualStyleBackColor = True
        '
        'LinkLabel15
        '
        Me.LinkLabel15.AutoSize = True
        Me.LinkLabel15.Location = New System.Drawing.Point(9, 183)
        Me.LinkLabel15.Name = "LinkLabel15"
        Me.LinkLabel15.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel15.TabIndex = 47
        Me.LinkLabel15.TabStop = True
        Me.LinkLabel15.Text = "4级"
        '
        'TxtNewKey4
        '
        Me.TxtNewKey4.BackColor = System.Drawing.Color.White
        Me.TxtNewKey4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtNewKey4.Location = New System.Drawing.Point(212, 179)
        Me.TxtNewKey4.Name = "TxtNewKey4"
        Me.TxtNewKey4.Size = New System.Drawing.Size(65, 29)
        Me.TxtNewKey4.TabIndex = 43
        '
        'CmbNewPower4
        '
        Me.CmbNewPower4.BackColor = System.Drawing.Color.White
        Me.CmbNewPower4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNewPower4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbNewPower4.FormattingEnabled = True
        Me.CmbNewPower4.Location = New System.Drawing.Point(101, 179)
        Me.CmbNewPower4.Name = "CmbNewPower4"
        Me.CmbNewPower4.Size = New System.Drawing.Size(56, 29)
        Me.CmbNewPower4.TabIndex = 46
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(52, 183)
        Me.Label48.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(58, 21)
        Me.Label48.TabIndex = 45
        Me.Label48.Text = "权限："
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(165, 183)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(58, 21)
        Me.Label49.TabIndex = 42
        Me.Label49.Text = "密钥："
        '
        'BtnSet4
        '
        Me.BtnSet4.Location = New System.Drawing.Point(287, 178)
        Me.BtnSet4.Name = "BtnSet4"
        Me.BtnSet4.Size = New System.Drawing.Size(60, 30)
        Me.BtnSet4.TabIndex = 44
        Me.BtnSet4.Text = "设置"
        Me.BtnSet4.UseVisualStyleBackColor = True
        '
        'LinkLabel14
        '
        Me.LinkLabel14.AutoSize = True
        Me.LinkLabel14.Location = New System.Drawing.Point(9, 144)
        Me.LinkLabel14.Name = "LinkLabel14"
        Me.LinkLabel14.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel14.TabIndex = 41
        Me.LinkLabel14.TabStop = True
        Me.LinkLabel14.Text = "3级"
        '
        'TxtNewKey3
        '
        Me.TxtNewKey3.BackColor = System.Drawing.Color.White
        Me.TxtNewKey3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtNewKey3.Location = New System.Drawing.Point(212, 140)
        Me.TxtNewKey3.Name = "TxtNewKey3"
        Me.TxtNewKey3.Size = New System.Drawing.Size(65, 29)
        Me.TxtNewKey3.TabIndex = 37
        '
        'CmbNewPower3
        '
        Me.CmbNewPower3.BackColor = System.Drawing.Color.White
        Me.CmbNewPower3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNewPower3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbNewPower3.FormattingEnabled = True
        Me.CmbNewPower3.Location = New System.Drawing.Point(101, 140)
        Me.CmbNewPower3.Name = "CmbNewPower3"
        Me.CmbNewPower3.Size = New System.Drawing.Size(56, 29)
        Me.CmbNewPower3.TabIndex = 40
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(52, 144)
        Me.Label46.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(58, 21)
        Me.Label46.TabIndex = 39
        Me.Label46.Text = "权限："
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(165, 144)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(58, 21)
        Me.Label47.TabIndex = 36
        Me.Label47.Text = "密钥："
        '
        'BtnSet3
        '
        Me.BtnSet3.Location = New System.Drawing.Point(287, 139)
        Me.BtnSet3.Name = "BtnSet3"
        Me.BtnSet3.Size = New System.Drawing.Size(60, 30)
        Me.BtnSet3.TabIndex = 38
        Me.BtnSet3.Text = "设置"
        Me.BtnSet3.UseVisualStyleBackColor = True
        '
        'LinkLabel13
        '
        Me.LinkLabel13.AutoSize = True
        Me.LinkLabel13.Location = New System.Drawing.Point(9, 105)
        Me.LinkLabel13.Name = "LinkLabel13"
        Me.LinkLabel13.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel13.TabIndex = 35
        Me.LinkLabel13.TabStop = True
        Me.LinkLabel13.Text = "2级"
        '
        'TxtNewKey2
        '
        Me.TxtNewKey2.BackColor = System.Drawing.Color.White
        Me.TxtNewKey2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtNewKey2.Location = New System.Drawing.Point(212, 101)
        Me.TxtNewKey2.Name = "TxtNewKey2"
        Me.TxtNewKey2.Size = New System.Drawing.Size(65, 29)
        Me.TxtNewKey2.TabIndex = 31
        '
        'CmbNewPower2
        '
        Me.CmbNewPower2.BackColor = System.Drawing.Color.White
        Me.CmbNewPower2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNewPower2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbNewPower2.FormattingEnabled = True
        Me.CmbNewPower2.Location = New System.Drawing.Point(101, 101)
        Me.CmbNewPower2.Name = "CmbNewPower2"
        Me.CmbNewPower2.Size = New System.Drawing.Size(56, 29)
        Me.CmbNewPower2.TabIndex = 34
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(52, 105)
        Me.Label44.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(58, 21)
        Me.Label44.TabIndex = 33
        Me.Label44.Text = "权限："
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(165, 105)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(58, 21)
        Me.Label45.TabIndex = 30
        Me.Label45.Text = "密钥："
        '
        'BtnSet2
        '
        Me.BtnSet2.Location = New System.Drawing.Point(287, 100)
        Me.BtnSet2.Name = "BtnSet2"
        Me.BtnSet2.Size = New System.Drawing.Size(60, 30)
        Me.BtnSet2.TabIndex = 32
        Me.BtnSet2.Text = "设置"
        Me.BtnSet2.UseVisualStyleBackColor = True
        '
        'LinkLabel12
        '
        Me.LinkLabel12.AutoSize = True
        Me.LinkLabel12.Location = New System.Drawing.Point(9, 66)
        Me.LinkLabel12.Name = "LinkLabel12"
        Me.LinkLabel12.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel12.TabIndex = 29
        Me.LinkLabel12.TabStop = True
        Me.LinkLabel12.Text = "1级"
        '
        'TxtNewKey1
        '
        Me.TxtNewKey1.BackColor = System.Drawing.Color.White
        Me.TxtNewKey1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtNewKey1.Location = New System.Drawing.Point(212, 62)
        Me.TxtNewKey1.Name = "TxtNewKey1"
        Me.TxtNewKey1.Size = New System.Drawing.Size(65, 29)
        Me.TxtNewKey1.TabIndex = 25
        '
        'CmbNewPower1
        '
        Me.CmbNewPower1.BackColor = System.Drawing.Color.White
        Me.CmbNewPower1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNewPower1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbNewPower1.FormattingEnabled = True
        Me.CmbNewPower1.Location = New System.Drawing.Point(101, 62)
        Me.CmbNewPower1.Name = "CmbNewPower1"
        Me.CmbNewPower1.Size = New System.Drawing.Size(56, 29)
        Me.CmbNewPower1.TabIndex = 28
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(52, 66)
        Me.Label42.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(58, 21)
        Me.Label42.TabIndex = 27
        Me.Label42.Text = "权限："
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(165, 66)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(58, 21)
        Me.Label43.TabIndex = 24
        Me.Label43.Text = "密钥："
        '
        'BtnSet1
        '
        Me.BtnSet1.Location = New System.Drawing.Point(287, 61)
        Me.BtnSet1.Name = "BtnSet1"
        Me.BtnSet1.Size = New System.Drawing.Size(60, 30)
        Me.BtnSet1.TabIndex = 26
        Me.BtnSet1.Text = "设置"
        Me.BtnSet1.UseVisualStyleBackColor = True
        '
        'LinkLabel11
        '
        Me.LinkLabel11.AutoSize = True
        Me.LinkLabel11.Location = New System.Drawing.Point(9, 27)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(35, 21)
        Me.LinkLabel11.TabIndex = 23
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "0级"
        '
        'TxtNewKey0
        '
        Me.TxtNewKey0.BackColor = System.Drawing.Color.White
        Me.TxtNewKey0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TxtNewKey0.Location = New System.Drawing.Point(212, 23)
        Me.TxtNewKey0.Name = "TxtNewKey0"
        Me.TxtNewKey0.Size = New System.Drawing.Size(65, 29)
        Me.TxtNewKey0.TabIndex = 1
        '
        'CmbNewPower0
        '
        Me.CmbNewPower0.BackColor = System.Drawing.Color.White
        Me.CmbNewPower0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNewPower0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CmbNewPower0.FormattingEnabled = True
        Me.CmbNewPower0.Location = New System.Drawing.Point(101, 23)
        Me.CmbNewPower0.Name = "CmbNewPower0"
        Me.CmbNewPower0.Size = New System.Drawing.Size(56, 29)
        Me.CmbNewPower0.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(52, 27)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 21)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "权限："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(165, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 21)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "密钥："
        '
        'FrmSetKey
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 555)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.LblInf)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CmbAddr)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label6)
        Me.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSetKey"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "密码设置"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblInf As System.Windows.Forms.Label
    Friend WithEvents CmbAddr As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnSet0 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Private WithEvents TxtNewKey0 As System.Windows.Forms.TextBox
    Friend WithEvents CmbNewPower0 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel10 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel9 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel8 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel11 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel20 As System.Windows.Forms.LinkLabel
    Private WithEvents TxtNewKey9 As System.Windows.Forms.TextBox
    Friend WithEvents CmbNewPower9 As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents BtnSet9 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel19 As System.Windows.Forms.LinkLabel
    Private WithEvents TxtNewKey8 As System.Windows.Forms.TextBox
    Friend WithEvents CmbNewPower8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents BtnSet8 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel18 As System.Windows.Forms.LinkLabel
    Private WithEvents TxtNewKey7 As System.Windows.Forms.TextBox
    Friend WithEvents CmbNewPower7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents BtnSet7 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel17 As System.Windows.Forms.LinkLabel
    Private WithEvents TxtNewKey6 As System.Windows.Forms.TextBox
    Friend WithEvents CmbNewPower6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents BtnSet6 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel16 As System.Windows.Forms.LinkLabel
    Private WithEvents TxtNewKey5 As System.Windows.Forms.TextBox
    Friend WithEvents CmbNewPower5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents BtnSet5 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel15 As System.Windows.Forms.LinkLabel
    Private WithEvents TxtNewKey4 As System.Windows.Forms.TextBox
    Friend WithEvents CmbNewPower4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents BtnSet4 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel14 As System.Windows.Forms.LinkLabel
    Private WithEvents TxtNewKey3 As System.Windows.Forms.TextBox
    Friend WithEvents CmbNewPower3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents BtnSet3 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel13 As System.Windows.Forms.LinkLabel
    Private WithEvents TxtNewKey2 As System.Windows.Forms.TextBox
    Friend WithEvents CmbNewPower2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents BtnSet2 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel12 As System.Windows.Forms.LinkLabel
    Private WithEvents TxtNewKey1 As System.Windows.Forms.TextBox
    Friend WithEvents CmbNewPower1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents BtnSet1 As System.Windows.Forms.Button
    Private WithEvents TxtOldKey9 As System.Windows.Forms.TextBox
    Friend WithEvents CmbOldPower9 As System.Windows.Forms.ComboBox
    Private WithEvents TxtOldKey8 As System.Windows.Forms.TextBox
    Friend WithEvents CmbOldPower8 As System.Windows.Forms.ComboBox
    Private WithEvents TxtOldKey7 As System.Windows.Forms.TextBox
    Friend WithEvents CmbOldPower7 As System.Windows.Forms.ComboBox
    Private WithEvents TxtOldKey6 As System.Windows.Forms.TextBox
    Friend WithEvents CmbOldPower6 As System.Windows.Forms.ComboBox
    Private WithEvents TxtOldKey5 As System.Windows.Forms.TextBox
    Friend WithEvents CmbOldPower5 As System.Windows.Forms.ComboBox
    Private WithEvents TxtOldKey4 As System.Windows.Forms.TextBox
    Friend WithEvents CmbOldPower4 As System.Windows.Forms.ComboBox
    Private WithEvents TxtOldKey3 As System.Windows.Forms.TextBox
    Friend WithEvents CmbOldPower3 As System.Windows.Forms.ComboBox
    Private WithEvents TxtOldKey2 As System.Windows.Forms.TextBox
    Friend WithEvents CmbOldPower2 As System.Windows.Forms.ComboBox
    Private WithEvents TxtOldKey1 As System.Windows.Forms.TextBox
    Friend WithEvents CmbOldPower1 As System.Windows.Forms.ComboBox
    Private WithEvents TxtOldKey0 As System.Windows.Forms.TextBox
    Friend WithEvents CmbOldPower0 As System.Windows.Forms.ComboBox
End Class
