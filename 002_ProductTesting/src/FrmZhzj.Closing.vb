' On form closing, invokes the ButnStop_Click handler, but only while ServerStarted is true.
Partial Public Class FrmZhzj
    Inherits System.Windows.Forms.Form

    Private Sub FrmZHZJ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The closing event's sender and arguments are passed straight to the click handler.
        If ServerStarted Then ButnStop_Click(sender, e)
    End Sub
End Class
