' Stops work started from this form when it closes, by running its two stop-button handlers in
' turn.
Imports System.Threading
Imports System.IO.Ports
Imports System.net
Imports System.Net.Sockets
Partial Public Class Frm9033
    Inherits System.Windows.Forms.Form

    Private Sub Frm9033_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub
    Private Sub Frm9033_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Gathering is stopped first, before the second stop handler runs; the closing event's
        ' arguments are passed on as click arguments.
        Call BtnStopGather_Click(sender, e)
        Call ButnStop_Click(sender, e)
    End Sub
End Class
