' Declares three delegate signatures on the partial form: one taking a ListView and string
' dictionary, two taking a Long ID and byte array.
Imports System.IO.Ports
Imports System.Data.OleDb
Partial Public Class FrmEX2
    Inherits System.Windows.Forms.Form

    Private Delegate Sub ChangeText(ByVal lv As ListView, Hsh As Dictionary(Of String, String))

    Public Delegate Sub ReceiveDEventHandler(ByVal ID As Long, ByVal data As Byte())

    Private Delegate Sub ShowMsgStr(ByVal GPRSID As Long, ByVal ReceBytes As Byte())
End Class
