''' <summary>
''' 设置数据前输入密码和操作者代码，交给参数设置窗口（FrmGather.SetPutKey）后关闭
''' </summary>
Public Class FrmPutKey

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' 密码: 权限PA(2位) + 密码(6位); 操作者代码: 8位
        If TxtPassWord.Text.Trim.Length <> 8 Then MsgBox("请输入8位密码", MsgBoxStyle.OkOnly, "提示") : Exit Sub
        If TxtUserCode.Text.Trim.Length <> 8 Then MsgBox("请输入8位操作者代码", MsgBoxStyle.OkOnly, "提示") : Exit Sub
        FrmGather.SetPutKey(TxtPassWord.Text.Trim, TxtUserCode.Text.Trim)
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Empty values give the buttons back to the user and nothing is written.
        FrmGather.SetPutKey("", "")
        Me.Close()
    End Sub
End Class
