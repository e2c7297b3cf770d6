' When the form begins closing, it runs its two stop-button click handlers in a fixed order, as if
' the user had pressed them.
Imports Microsoft.VisualBasic
Imports System.IO.Ports
Imports System.Threading
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports System.Data.OleDb

Partial Public Class Frm84
    Inherits System.Windows.Forms.Form

    Private Sub Frm84_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub Frm84_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The closing form's sender and event arguments are passed straight to both click
        ' handlers, and BtnStopGather_Click runs before ButnStop_Click.
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)
    End Sub
End Class
