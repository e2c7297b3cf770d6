''' <summary>
''' Main window that works as a menu hub, where each menu item opens another form through its
''' default instance. On load it starts a background thread and shows FrmDLTSelect above other
''' windows, so the user sees that form first. Closing this window or choosing the exit item ends
''' the whole process, not just this form.
''' </summary>
Public Class FrmMain
    Private ClearRealData As Threading.Thread
    Private Logic As New WorkLogic
    Private Sub FrmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Application.Exit asks the message loops to close, then End stops the process at once, so
        ' other open forms and threads stop with it.
        Application.Exit()
        End
    End Sub

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' IsBackground = True lets the process exit without waiting for this thread, which runs
        ' ClearReal once and ends when it returns.
        ClearRealData = New Threading.Thread(AddressOf Me.ClearReal) : ClearRealData.IsBackground = True : ClearRealData.Start()
        ' TopMost keeps the selection form above the main window until it is hidden or closed.
        FrmDLTSelect.TopMost = True
        FrmDLTSelect.Show()
    End Sub
    Private Sub ClearReal()
    End Sub

    Private Sub Menu连接表_Click(sender As Object, e As EventArgs) Handles Menu连接表.Click
        FrmConnect.Show()
    End Sub

    Private Sub 用户管理ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 用户管理ToolStripMenuItem.Click
        FrmUserM.Show()
    End Sub

    Private Sub 密码修改ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 密码修改ToolStripMenuItem.Click
        FrmEditPwd.Show()
    End Sub


    Private Sub 厂家代码维护ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 厂家代码维护ToolStripMenuItem.Click
        FrmCode.Show()
    End Sub

    Private Sub 标准协议ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 标准协议ToolStripMenuItem.Click
        FrmGatherS.Show()
    End Sub

    Private Sub 报文监视ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 报文监视ToolStripMenuItem.Click
        FrmMsg.Show()
    End Sub

    Private Sub 扩展协议ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 扩展协议ToolStripMenuItem.Click
        FrmGather.Show()
    End Sub

    Private Sub 结算日ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 结算日ToolStripMenuItem.Click
        FrmJSDay.Show()
    End Sub

    Private Sub 抄表日ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 抄表日ToolStripMenuItem.Click
        FrmRead.Show()
    End Sub

    Private Sub 新密钥ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 新密钥ToolStripMenuItem.Click
        FrmSetKey.Show()
    End Sub

    Private Sub 购入金额ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 购入金额ToolStripMenuItem.Click
        FrmMoney.Show()
    End Sub

    Private Sub 标准时间ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 标准时间ToolStripMenuItem.Click
        FrmTime.Show()
    End Sub

    Private Sub 阀门控制ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 阀门控制ToolStripMenuItem.Click
        FrmFM.Show()
    End Sub

    Private Sub 出厂启用ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 出厂启用ToolStripMenuItem.Click
        FrmOK.Show()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        FrmSetAddr.Show()
    End Sub

    Private Sub 用户权限代码设置ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 用户权限代码设置ToolStripMenuItem.Click
        ' Only this menu item is gated. PowerChk takes the permission name as a string, and a
        ' False result shows a notice and leaves FrmUserFunction unopened.
        If PowerChk("用户权限设置") = False Then
            MsgBox("您没有权限", MsgBoxStyle.OkOnly, "系统信息")
            Exit Sub
        End If
        FrmUserFunction.Show()
    End Sub

    Private Sub 日志查询ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 日志查询ToolStripMenuItem.Click
        FrmLog.Show()
    End Sub

    Private Sub 价格表ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 价格表ToolStripMenuItem.Click
        FrmPrice.Show()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        FrmData.Show()
    End Sub

    Private Sub 帮助ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 帮助ToolStripMenuItem.Click
        Dim hm As String
        Try
            ' The manual is looked up beside the executable, and Process.Start opens it with the
            ' shell's associated viewer. A missing file or absent viewer throws, the empty Catch
            ' swallows it, and the click then does nothing.
            hm = Application.StartupPath & "\操作说明.pdf"
            Process.Start(hm)
        Catch ex As Exception
        End Try

        GC.Collect()
    End Sub
    Private Sub 系统推出ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 系统推出ToolStripMenuItem.Click
        ' Style 4 shows Yes/No buttons and 6 is the Yes result, so only Yes exits, while No leaves
        ' the window as it was.
        If MsgBox("您确定要退出系统吗？", 4, "系统信息") = 6 Then
            Application.Exit()
            End
        End If
    End Sub

    Private Sub 负荷记录读取ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 负荷记录读取ToolStripMenuItem.Click
        FrmLoadData.Show()
    End Sub
End Class
