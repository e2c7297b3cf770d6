''' <summary>
''' Lets the signed-in user change their password. Clicking Complete rejects a wrong old password,
''' two new entries that differ, or a new password equal to the old one, and only then asks the
''' service to update it; loading the form clears all three boxes.
''' </summary>
Public Class FrmChgPass

    Dim JM As New Jiami

    Private Sub ButnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnCancel.Click
        Me.Close()
    End Sub

    Private Sub ButnComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnComplete.Click
        ' Every comparison trims both sides, so leading or trailing spaces never count.
        If Me.TxtOldPassword.Text.Trim <> LocalData.UserPassword.Trim Then
            MessageBox.Show("旧密码输入错误")
        ElseIf Me.TxtNewPasswordA.Text.Trim <> Me.TxtNewPasswordB.Text.Trim Then
            MessageBox.Show("两次输入密码不一致，请检查")
        ElseIf Me.TxtNewPasswordA.Text.Trim = LocalData.UserPassword.Trim Then
            MessageBox.Show("新旧密码一致，请重新输入")
        Else
            Try

                If LocalData.service.UserModiPwd(LocalData.UserName, Me.TxtNewPasswordA.Text.Trim) Then
                    MessageBox.Show("密码修改成功，请退出系统重新登陆")
                Else
                    MessageBox.Show("密码修改失败，请检查网络状况")
                End If

            Catch ex As Exception
                ' Only the message is carried over, so the original exception type and stack trace
                ' are lost.
                Throw New Exception(ex.Message)
            End Try

        End If
    End Sub

    Private Sub FrmChgPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TxtNewPasswordA.Text = ""
        Me.TxtNewPasswordB.Text = ""
        Me.TxtOldPassword.Text = ""
    End Sub
End Class
