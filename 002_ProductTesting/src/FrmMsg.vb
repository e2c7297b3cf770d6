''' <summary>
''' Frame log window: the test forms and the data layer append the frames they send and receive
''' to RichTextBox1; the main windows show it from their 查看报文 / 报文监视 menus.
''' </summary>
Public Class FrmMsg

    ''' <summary>
    ''' Closing only hides the window, so the default instance and its log stay for the next Show.
    ''' </summary>
    Private Sub FrmMsg_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles BtnClear.Click
        RichTextBox1.Clear()
    End Sub
End Class
