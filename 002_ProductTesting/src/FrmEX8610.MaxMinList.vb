' Fills a ListView with one row per list held by a ModuleValue, putting each list's elements, in
' order, into that row's cells after the first. Rows are always added in the same fixed sequence,
' so a row's index tells which list it came from for any code that reads the view back.
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports ProductTesting.EX8610
Imports System.Data.SqlClient
Imports System.Data.OleDb


Partial Public Class FrmEX8610
    Inherits System.Windows.Forms.Form

#Region "常用方法"
    ''' <summary>
    ''' 添加上下限
    ''' </summary>
    Private Function AddMaxOrMin(ByVal Lv As ListView, ByVal MV As ModuleValue)
        Dim Item As ListViewItem
        Dim i As Integer
        ' Clearing first means each call replaces the previous contents rather than appending to
        ' them, so the view always ends with exactly 17 rows.
        Lv.Items.Clear()
        ' Repainting is suspended while all rows are added, and resumes at the EndUpdate call at
        ' the end.
        Lv.BeginUpdate()
        ' The first cell of every row is left blank, so list element i lands in column i + 1. For
        ' example, a list holding two values gives a row of three cells: blank, first value,
        ' second value. An empty list still yields a row with only the blank cell.
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.U1Marr.Count - 1
            Item.SubItems.Add(MV.U1Marr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.U2Marr.Count - 1
            Item.SubItems.Add(MV.U2Marr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.U3Marr.Count - 1
            Item.SubItems.Add(MV.U3Marr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        ' Rows 4 to 6 come from U12Marr, U23Marr and U31Marr, in that order.
        For i = 0 To MV.U12Marr.Count - 1
            Item.SubItems.Add(MV.U12Marr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.U23Marr.Count - 1
            Item.SubItems.Add(MV.U23Marr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.U31Marr.Count - 1
            Item.SubItems.Add(MV.U31Marr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.I1Marr.Count - 1
            Item.SubItems.Add(MV.I1Marr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.I2Marr.Count - 1
            Item.SubItems.Add(MV.I2Marr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.I3Marr.Count - 1
            Item.SubItems.Add(MV.I3Marr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.PMarr.Count - 1
            Item.SubItems.Add(MV.PMarr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.QMarr.Count - 1
            Item.SubItems.Add(MV.QMarr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.SMarr.Count - 1
            Item.SubItems.Add(MV.SMarr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.PFMarr.Count - 1
            Item.SubItems.Add(MV.PFMarr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.FMarr.Count - 1
            Item.SubItems.Add(MV.FMarr(i))
        Next
        ' The last three rows, 15 to 17, come from the Dmd_ lists, after the PF and F rows.
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.Dmd_PMarr.Count - 1
            Item.SubItems.Add(MV.Dmd_PMarr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.Dmd_QMarr.Count - 1
            Item.SubItems.Add(MV.Dmd_QMarr(i))
        Next
        Item = New ListViewItem("")
        Lv.Items.Add(Item)
        For i = 0 To MV.Dmd_SMarr.Count - 1
            Item.SubItems.Add(MV.Dmd_SMarr(i))
        Next
        ' Repainting resumes only once all 17 rows are in place.
        Lv.EndUpdate()
    End Function


#End Region
End Class
