<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDetails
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDetails))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.系统退出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.查看当前最新公告ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.在线升级ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.在线升级ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.升级内容ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.TmodiPwd = New System.Windows.Forms.ToolStripMenuItem()
        Me.TfindPWD = New System.Windows.Forms.ToolStripMenuItem()
        Me.用户积分查看ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.关于AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TXTXMK = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblSM = New System.Windows.Forms.LinkLabel()
        Me.LblDetails = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TVDCYB = New System.Windows.Forms.TreeView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.SkinEngine1 = New Sunisoft.IrisSkin.SkinEngine()
        Me.MenuStrip1.SuspendLayout()
        Me.TXTXMK.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "colors.png")
        Me.ImageList1.Images.SetKeyName(1, "png-0055.png")
        Me.ImageList1.Images.SetKeyName(2, "png-0094.png")
        Me.ImageList1.Images.SetKeyName(3, "png-0060.png")
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("微软雅黑", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(328, 534)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(193, 31)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "开始进行产品测试"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.查看当前最新公告ToolStripMenuItem, Me.在线升级ToolStripMenuItem, Me.TUser, Me.ToolStripMenuItem5, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.关于AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(646, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.系统退出ToolStripMenuItem})
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(41, 20)
        Me.ToolStripMenuItem1.Text = "文件"
        '
        '系统退出ToolStripMenuItem
        '
        Me.系统退出ToolStripMenuItem.Image = CType(resources.GetObject("系统退出ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.系统退出ToolStripMenuItem.Name = "系统退出ToolStripMenuItem"
        Me.系统退出ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.系统退出ToolStripMenuItem.Text = "系统退出"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(113, 20)
        Me.ToolStripMenuItem2.Text = "检测当前设备型号"
        Me.ToolStripMenuItem2.Visible = False
        '
        '查看当前最新公告ToolStripMenuItem
        '
        Me.查看当前最新公告ToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.查看当前最新公告ToolStripMenuItem.Image = CType(resources.GetObject("查看当前最新公告ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.查看当前最新公告ToolStripMenuItem.Name = "查看当前最新公告ToolStripMenuItem"
        Me.查看当前最新公告ToolStripMenuItem.Size = New System.Drawing.Size(129, 20)
        Me.查看当前最新公告ToolStripMenuItem.Text = "查看当前最新公告"
        '
        '在线升级ToolStripMenuItem
        '
        Me.在线升级ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.在线升级ToolStripMenuItem1, Me.升级内容ToolStripMenuItem})
        Me.在线升级ToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.在线升级ToolStripMenuItem.Image = CType(resources.GetObject("在线升级ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.在线升级ToolStripMenuItem.Name = "在线升级ToolStripMenuItem"
        Me.在线升级ToolStripMenuItem.Size = New System.Drawing.Size(81, 20)
        Me.在线升级ToolStripMenuItem.Text = "更新升级"
        '
        '在线升级ToolStripMenuItem1
        '
        Me.在线升级ToolStripMenuItem1.Image = CType(resources.GetObject("在线升级ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.在线升级ToolStripMenuItem1.Name = "在线升级ToolStripMenuItem1"
        Me.在线升级ToolStripMenuItem1.Size = New System.Drawing.Size(118, 22)
        Me.在线升级ToolStripMenuItem1.Text = "在线升级"
        Me.在线升级ToolStripMenuItem1.Visible = False
        '
        '升级内容ToolStripMenuItem
        '
        Me.升级内容ToolStripMenuItem.Image = CType(resources.GetObject("升级内容ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.升级内容ToolStripMenuItem.Name = "升级内容ToolStripMenuItem"
        Me.升级内容ToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.升级内容ToolStripMenuItem.Text = "更新日志"
        Me.升级内容ToolStripMenuItem.Visible = False
        '
        'TUser
        '
        Me.TUser.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TmodiPwd, Me.TfindPWD, Me.用户积分查看ToolStripMenuItem})
        Me.TUser.ForeColor = System.Drawing.Color.Blue
        Me.TUser.Image = CType(resources.GetObject("TUser.Image"), System.Drawing.Image)
        Me.TUser.Name = "TUser"
        Me.TUser.Size = New System.Drawing.Size(81, 20)
        Me.TUser.Text = "用户管理"
        '
        'TmodiPwd
        '
        Me.TmodiPwd.ForeColor = System.Drawing.Color.Blue
        Me.TmodiPwd.Image = CType(resources.GetObject("TmodiPwd.Image"), System.Drawing.Image)
        Me.TmodiPwd.Name = "TmodiPwd"
        Me.TmodiPwd.Size = New System.Drawing.Size(142, 22)
        Me.TmodiPwd.Text = "修改密码"
        '
        'TfindPWD
        '
        Me.TfindPWD.ForeColor = System.Drawing.Color.Blue
        Me.TfindPWD.Image = CType(resources.GetObject("TfindPWD.Image"), System.Drawing.Image)
        Me.TfindPWD.Name = "TfindPWD"
        Me.TfindPWD.Size = New System.Drawing.Size(142, 22)
        Me.TfindPWD.Text = "找回密码"
        '
        '用户积分查看ToolStripMenuItem
        '
        Me.用户积分查看ToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.用户积分查看ToolStripMenuItem.Image = CType(resources.GetObject("用户积分查看ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.用户积分查看ToolStripMenuItem.Name = "用户积分查看ToolStripMenuItem"
        Me.用户积分查看ToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.用户积分查看ToolStripMenuItem.Text = "用户积分查看"
        Me.用户积分查看ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(105, 20)
        Me.ToolStripMenuItem5.Text = "参加体验计划"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(53, 20)
        Me.ToolStripMenuItem3.Text = "工具箱"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripMenuItem4.Image = CType(resources.GetObject("ToolStripMenuItem4.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(65, 20)
        Me.ToolStripMenuItem4.Text = "查看报文"
        '
        '关于AboutToolStripMenuItem
        '
        Me.关于AboutToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.关于AboutToolStripMenuItem.Image = CType(resources.GetObject("关于AboutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.关于AboutToolStripMenuItem.Name = "关于AboutToolStripMenuItem"
        Me.关于AboutToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.关于AboutToolStripMenuItem.Text = "关于(About)"
        '
        'TXTXMK
        '
        Me.TXTXMK.Controls.Add(Me.TabPage1)
        Me.TXTXMK.Controls.Add(Me.TabPage2)
        Me.TXTXMK.Controls.Add(Me.TabPage3)
        Me.TXTXMK.Controls.Add(Me.TabPage4)
        Me.TXTXMK.Controls.Add(Me.TabPage5)
        Me.TXTXMK.Controls.Add(Me.TabPage6)
        Me.TXTXMK.Location = New System.Drawing.Point(6, 27)
        Me.TXTXMK.Name = "TXTXMK"
        Me.TXTXMK.SelectedIndex = 0
        Me.TXTXMK.Size = New System.Drawing.Size(856, 495)
        Me.TXTXMK.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.LblSM)
        Me.TabPage1.Controls.Add(Me.LblDetails)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.TVDCYB)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(848, 469)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "电测仪表"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(342, 188)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(488, 217)
        Me.Label1.TabIndex = 7
        '
        'LblSM
        '
        Me.LblSM.AutoSize = True
        Me.LblSM.LinkArea = New System.Windows.Forms.LinkArea(0, 9)
        Me.LblSM.Location = New System.Drawing.Point(590, 435)
        Me.LblSM.Name = "LblSM"
        Me.LblSM.Size = New System.Drawing.Size(113, 12)
        Me.LblSM.TabIndex = 6
        Me.LblSM.TabStop = True
        Me.LblSM.Text = "下载设备使用说明书"
        Me.LblSM.Visible = False
        '
        'LblDetails
        '
        Me.LblDetails.AutoSize = True
        Me.LblDetails.LinkArea = New System.Windows.Forms.LinkArea(0, 8)
        Me.LblDetails.Location = New System.Drawing.Point(426, 435)
        Me.LblDetails.Name = "LblDetails"
        Me.LblDetails.Size = New System.Drawing.Size(101, 12)
        Me.LblDetails.TabIndex = 2
        Me.LblDetails.TabStop = True
        Me.LblDetails.Text = "查看设备详细信息"
        Me.LblDetails.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(342, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(151, 165)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'TVDCYB
        '
        Me.TVDCYB.BackColor = System.Drawing.Color.FromArgb(CType(CType(218, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.TVDCYB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TVDCYB.ImageIndex = 0
        Me.TVDCYB.ImageList = Me.ImageList1
        Me.TVDCYB.Location = New System.Drawing.Point(6, 6)
        Me.TVDCYB.Name = "TVDCYB"
        Me.TVDCYB.SelectedImageIndex = 0
        Me.TVDCYB.Size = New System.Drawing.Size(330, 458)
        Me.TVDCYB.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(848, 469)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "电测设备"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(848, 469)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "工控设备"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(848, 469)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "导轨电表"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(848, 469)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "通讯设备"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.White
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(848, 469)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "采集器"
        '
        'SkinEngine1
        '
        Me.SkinEngine1.__DrawButtonFocusRectangle = True
        Me.SkinEngine1.DisabledButtonTextColor = System.Drawing.Color.Gray
        Me.SkinEngine1.DisabledMenuFontColor = System.Drawing.SystemColors.GrayText
        Me.SkinEngine1.InactiveCaptionColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.SkinEngine1.SerialNumber = ""
        Me.SkinEngine1.SkinFile = Nothing
        '
        'FrmDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(874, 577)
        Me.Controls.Add(Me.TXTXMK)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "示例科技股份有限公司电测产品维护软件V1.4"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TXTXMK.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 查看当前最新公告ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 在线升级ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系统退出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关于AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 在线升级ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 升级内容ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TXTXMK As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LblDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents TVDCYB As System.Windows.Forms.TreeView
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents LblSM As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkinEngine1 As Sunisoft.IrisSkin.SkinEngine
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TmodiPwd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 用户积分查看ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TfindPWD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
