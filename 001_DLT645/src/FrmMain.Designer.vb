<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.Menu连接表 = New System.Windows.Forms.ToolStripMenuItem
        Me.数据采集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.标准协议ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.负荷记录读取ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.系统管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.用户管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.密码修改ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.厂家代码维护ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.用户权限代码设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.参数设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.扩展协议ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.标准时间ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.阀门控制ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.新密钥ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.价格表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.结算日ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.抄表日ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.购入金额ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.出厂启用ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.报文监视ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.日志查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.帮助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.系统推出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu连接表, Me.数据采集ToolStripMenuItem, Me.系统管理ToolStripMenuItem, Me.参数设置ToolStripMenuItem, Me.报文监视ToolStripMenuItem, Me.日志查询ToolStripMenuItem, Me.帮助ToolStripMenuItem, Me.系统推出ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(10, 4, 0, 4)
        Me.MenuStrip1.Size = New System.Drawing.Size(945, 33)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Menu连接表
        '
        Me.Menu连接表.Name = "Menu连接表"
        Me.Menu连接表.Size = New System.Drawing.Size(70, 25)
        Me.Menu连接表.Text = "连接表"
        '
        '数据采集ToolStripMenuItem
        '
        Me.数据采集ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.标准协议ToolStripMenuItem, Me.负荷记录读取ToolStripMenuItem})
        Me.数据采集ToolStripMenuItem.Name = "数据采集ToolStripMenuItem"
        Me.数据采集ToolStripMenuItem.Size = New System.Drawing.Size(86, 25)
        Me.数据采集ToolStripMenuItem.Text = "数据采集"
        '
        '标准协议ToolStripMenuItem
        '
        Me.标准协议ToolStripMenuItem.Image = CType(resources.GetObject("标准协议ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.标准协议ToolStripMenuItem.Name = "标准协议ToolStripMenuItem"
        Me.标准协议ToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.标准协议ToolStripMenuItem.Text = "数据读取"
        '
        '负荷记录读取ToolStripMenuItem
        '
        Me.负荷记录读取ToolStripMenuItem.Image = CType(resources.GetObject("负荷记录读取ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.负荷记录读取ToolStripMenuItem.Name = "负荷记录读取ToolStripMenuItem"
        Me.负荷记录读取ToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.负荷记录读取ToolStripMenuItem.Text = "负荷记录读取"
        '
        '系统管理ToolStripMenuItem
        '
        Me.系统管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.用户管理ToolStripMenuItem, Me.密码修改ToolStripMenuItem, Me.厂家代码维护ToolStripMenuItem, Me.用户权限代码设置ToolStripMenuItem})
        Me.系统管理ToolStripMenuItem.Name = "系统管理ToolStripMenuItem"
        Me.系统管理ToolStripMenuItem.Size = New System.Drawing.Size(86, 25)
        Me.系统管理ToolStripMenuItem.Text = "系统管理"
        Me.系统管理ToolStripMenuItem.Visible = False
        '
        '用户管理ToolStripMenuItem
        '
        Me.用户管理ToolStripMenuItem.Image = CType(resources.GetObject("用户管理ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.用户管理ToolStripMenuItem.Name = "用户管理ToolStripMenuItem"
        Me.用户管理ToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.用户管理ToolStripMenuItem.Text = "用户管理"
        '
        '密码修改ToolStripMenuItem
        '
        Me.密码修改ToolStripMenuItem.Image = CType(resources.GetObject("密码修改ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.密码修改ToolStripMenuItem.Name = "密码修改ToolStripMenuItem"
        Me.密码修改ToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.密码修改ToolStripMenuItem.Text = "密码修改"
        '
        '厂家代码维护ToolStripMenuItem
        '
        Me.厂家代码维护ToolStripMenuItem.Image = CType(resources.GetObject("厂家代码维护ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.厂家代码维护ToolStripMenuItem.Name = "厂家代码维护ToolStripMenuItem"
        Me.厂家代码维护ToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.厂家代码维护ToolStripMenuItem.Text = "厂家代码维护"
        '
        '用户权限代码设置ToolStripMenuItem
        '
        Me.用户权限代码设置ToolStripMenuItem.Image = CType(resources.GetObject("用户权限代码设置ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.用户权限代码设置ToolStripMenuItem.Name = "用户权限代码设置ToolStripMenuItem"
        Me.用户权限代码设置ToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.用户权限代码设置ToolStripMenuItem.Text = "用户权限设置"
        '
        '参数设置ToolStripMenuItem
        '
        Me.参数设置ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.扩展协议ToolStripMenuItem, Me.ToolStripMenuItem2, Me.标准时间ToolStripMenuItem, Me.阀门控制ToolStripMenuItem, Me.新密钥ToolStripMenuItem, Me.价格表ToolStripMenuItem, Me.结算日ToolStripMenuItem, Me.抄表日ToolStripMenuItem, Me.购入金额ToolStripMenuItem, Me.ToolStripMenuItem1, Me.出厂启用ToolStripMenuItem})
        Me.参数设置ToolStripMenuItem.Name = "参数设置ToolStripMenuItem"
        Me.参数设置ToolStripMenuItem.Size = New System.Drawing.Size(86, 25)
        Me.参数设置ToolStripMenuItem.Text = "参数设置"
        '
        '扩展协议ToolStripMenuItem
        '
        Me.扩展协议ToolStripMenuItem.Image = CType(resources.GetObject("扩展协议ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.扩展协议ToolStripMenuItem.Name = "扩展协议ToolStripMenuItem"
        Me.扩展协议ToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.扩展协议ToolStripMenuItem.Text = "参数设置"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(192, 26)
        Me.ToolStripMenuItem2.Text = "写地址"
        '
        '标准时间ToolStripMenuItem
        '
        Me.标准时间ToolStripMenuItem.Image = CType(resources.GetObject("标准时间ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.标准时间ToolStripMenuItem.Name = "标准时间ToolStripMenuItem"
        Me.标准时间ToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.标准时间ToolStripMenuItem.Text = "广播校时"
        '
        '阀门控制ToolStripMenuItem
        '
        Me.阀门控制ToolStripMenuItem.Image = CType(resources.GetObject("阀门控制ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.阀门控制ToolStripMenuItem.Name = "阀门控制ToolStripMenuItem"
        Me.阀门控制ToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.阀门控制ToolStripMenuItem.Text = "冻结及清零操作"
        '
        '新密钥ToolStripMenuItem
        '
        Me.新密钥ToolStripMenuItem.Image = CType(resources.GetObject("新密钥ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.新密钥ToolStripMenuItem.Name = "新密钥ToolStripMenuItem"
        Me.新密钥ToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.新密钥ToolStripMenuItem.Text = "密码设置"
        '
        '价格表ToolStripMenuItem
        '
        Me.价格表ToolStripMenuItem.Image = CType(resources.GetObject("价格表ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.价格表ToolStripMenuItem.Name = "价格表ToolStripMenuItem"
        Me.价格表ToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.价格表ToolStripMenuItem.Text = "价格表"
        Me.价格表ToolStripMenuItem.Visible = False
        '
        '结算日ToolStripMenuItem
        '
        Me.结算日ToolStripMenuItem.Image = CType(resources.GetObject("结算日ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.结算日ToolStripMenuItem.Name = "结算日ToolStripMenuItem"
        Me.结算日ToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.结算日ToolStripMenuItem.Text = "结算日"
        Me.结算日ToolStripMenuItem.Visible = False
        '
        '抄表日ToolStripMenuItem
        '
        Me.抄表日ToolStripMenuItem.Image = CType(resources.GetObject("抄表日ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.抄表日ToolStripMenuItem.Name = "抄表日ToolStripMenuItem"
        Me.抄表日ToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.抄表日ToolStripMenuItem.Text = "抄表日"
        Me.抄表日ToolStripMenuItem.Visible = False
        '
        '购入金额ToolStripMenuItem
        '
        Me.购入金额ToolStripMenuItem.Image = CType(resources.GetObject("购入金额ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.购入金额ToolStripMenuItem.Name = "购入金额ToolStripMenuItem"
        Me.购入金额ToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.购入金额ToolStripMenuItem.Text = "购入金额"
        Me.购入金额ToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(192, 26)
        Me.ToolStripMenuItem1.Text = "机电同步数据"
        Me.ToolStripMenuItem1.Visible = False
        '
        '出厂启用ToolStripMenuItem
        '
        Me.出厂启用ToolStripMenuItem.Image = CType(resources.GetObject("出厂启用ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.出厂启用ToolStripMenuItem.Name = "出厂启用ToolStripMenuItem"
        Me.出厂启用ToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.出厂启用ToolStripMenuItem.Text = "出厂启用"
        Me.出厂启用ToolStripMenuItem.Visible = False
        '
        '报文监视ToolStripMenuItem
        '
        Me.报文监视ToolStripMenuItem.Name = "报文监视ToolStripMenuItem"
        Me.报文监视ToolStripMenuItem.Size = New System.Drawing.Size(86, 25)
        Me.报文监视ToolStripMenuItem.Text = "报文监视"
        '
        '日志查询ToolStripMenuItem
        '
        Me.日志查询ToolStripMenuItem.Name = "日志查询ToolStripMenuItem"
        Me.日志查询ToolStripMenuItem.Size = New System.Drawing.Size(86, 25)
        Me.日志查询ToolStripMenuItem.Text = "日志查询"
        Me.日志查询ToolStripMenuItem.Visible = False
        '
        '帮助ToolStripMenuItem
        '
        Me.帮助ToolStripMenuItem.Name = "帮助ToolStripMenuItem"
        Me.帮助ToolStripMenuItem.Size = New System.Drawing.Size(54, 25)
        Me.帮助ToolStripMenuItem.Text = "帮助"
        '
        '系统推出ToolStripMenuItem
        '
        Me.系统推出ToolStripMenuItem.Name = "系统推出ToolStripMenuItem"
        Me.系统推出ToolStripMenuItem.Size = New System.Drawing.Size(86, 25)
        Me.系统推出ToolStripMenuItem.Text = "系统退出"
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(945, 718)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("微软雅黑", 12.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DLT645规约电能表抄表软件(简化试用版 仅支持标准07协议)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Menu连接表 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系统管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 用户管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 密码修改ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数据采集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 参数设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 报文监视ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 日志查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 厂家代码维护ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 标准协议ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 价格表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 结算日ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 抄表日ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 购入金额ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新密钥ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 标准时间ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 阀门控制ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 出厂启用ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 用户权限代码设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系统推出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 负荷记录读取ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 扩展协议ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
