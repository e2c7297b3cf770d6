''' <summary>
''' Login window that Program.Main runs: the account is checked with the account service; a
''' customer goes in without one (IsCustomer, for which FrmDetails hides the user menu).
''' </summary>
Public Class FrmLogin

    Private Sub ButnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnLogin.Click
        Try
            If LocalData.service.UserLogin(Me.TxtUserName.Text.Trim, Me.TxtPassword.Text.Trim) Then
                ' FrmChgPass compares the old password against this clear-text copy.
                LocalData.UserName = Me.TxtUserName.Text.Trim
                LocalData.UserPassword = Me.TxtPassword.Text.Trim
                LocalData.IsCustomer = False
                ShowDetails()
            Else
                MessageBox.Show("用户名或密码错误，请重新输入")
            End If
        Catch ex As Exception
            MessageBox.Show("无法连接服务器，请检查网络状况" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub ButnCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnCustomer.Click
        LocalData.IsCustomer = True
        ShowDetails()
    End Sub

    Private Sub ShowDetails()
        FrmDetails.Show()
        Me.Hide()
    End Sub
End Class
