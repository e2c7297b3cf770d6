' When the form begins closing, it calls both stop-button click handlers, reusing their stop
' steps.
Imports System.Timers
Imports System.Data.SqlClient
Imports System.Object
Imports System.EventArgs
Imports System.Windows.Forms.Control
Imports System.Threading.Thread
Partial Public Class FrmEX8610
    Inherits System.Windows.Forms.Form

#Region "状态关闭"

    Private Sub FrmEX8610_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmEX8610_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Gather stop runs before the second stop handler, and both receive the closing event's
        ' sender and arguments.
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)

    End Sub

#End Region
End Class
