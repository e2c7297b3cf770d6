''' <summary>
''' 找回密码: sends the user name to the account service and shows what it answers.
''' </summary>
Public Class FrmFindPwd

    Private Sub FrmFindPwd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TxtUserName.Text = LocalData.UserName
    End Sub

    Private Sub ButnComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnComplete.Click
        Try
            MessageBox.Show(LocalData.service.UserFindPwd(Me.TxtUserName.Text.Trim))
        Catch ex As Exception
            MessageBox.Show("找回密码失败，请检查网络状况")
        End Try
    End Sub
End Class
