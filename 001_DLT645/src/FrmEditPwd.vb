''' <summary>
''' 密码修改：修改当前登录用户（LocalData.UserName）在用户表中的密码
''' </summary>
Public Class FrmEditPwd
    Private Logic As New WorkLogic

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        If TxtPwd.Text.Trim = "" Then MsgBox("密码为空，请重新输入!", MsgBoxStyle.Information, "提示") : Return
        If TxtPwd.Text.Trim <> TxtPwd1.Text.Trim Then MsgBox("两次输入密码必须一致，请重新输入!", MsgBoxStyle.Information, "提示") : Return
        Dim dt As DataTable = Logic.GetDataTable("select * from 用户表")
        Dim User As DataRow = Nothing
        For Each Row As DataRow In dt.Rows
            If Row("用户名").ToString.Trim = LocalData.UserName Then User = Row
        Next
        If User Is Nothing Then MsgBox("用户不存在", MsgBoxStyle.Information, "提示") : Return
        If User("密码").ToString.Trim <> TxtOldPwd.Text.Trim Then MsgBox("原密码不正确，请重新输入!", MsgBoxStyle.Information, "提示") : Return
        User("密码") = TxtPwd.Text.Trim
        Logic.Edit(dt)
        MsgBox("密码修改成功!", 0 + 64, "提示")
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
