' Runs the handlers of two stop buttons when the form starts closing, and declares the form's
' public ReceiveD event.
Imports System.Threading
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports System.Math


Imports System.Runtime.InteropServices.Marshal
Imports System.Threading.Thread
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic
Partial Public Class FrmDTSD2063000
    Inherits System.Windows.Forms.Form

#Region "自定义事件D"
    Public Event ReceiveD As ReceiveDEventHandler
#End Region
    Private Sub FrmDTSD2063000_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub
    ''' <summary>
    ''' Calls the two click handlers directly, BtnStopGather_Click first, passing on the closing
    ''' sender and arguments; nothing here cancels the close.
    ''' </summary>
    Private Sub FrmDTSD2063000_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        BtnStopGather_Click(sender, e)
        ButnStop_Click(sender, e)
    End Sub
End Class
