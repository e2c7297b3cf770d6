''' <summary>
''' 参加体验计划: sends the logged-in user's plan and contact details to the account service.
''' </summary>
Public Class FrmImprovePlan

    Private Sub ButnComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButnComplete.Click
        Try
            If LocalData.service.UserImprovePlan(LocalData.UserName, Me.TxtPlan.Text.Trim, Me.TxtTel.Text.Trim, Me.TxtEmail.Text.Trim, Me.TxtContact.Text.Trim) Then
                MessageBox.Show("提交成功，感谢您参加体验计划")
                Me.Close()
            Else
                MessageBox.Show("提交失败，请检查网络状况")
            End If
        Catch ex As Exception
            MessageBox.Show("提交失败，请检查网络状况")
        End Try
    End Sub
End Class
