' Shuts down the form's work on close by running both stop-button click handlers before the window
' goes away.
Imports System.IO.Ports
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Media


Partial Public Class FrmEX8015
    Inherits System.Windows.Forms.Form



    Private Sub FrmEX8015_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub


    Private Sub FrmEX8015_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Each stop handler is called directly with the closing event's arguments, gather first
        ' and then the other, just as if its button had been clicked.
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)
    End Sub


End Class
