' Fills a ListView with one row per array held in a ModuleValue, each row showing that array's
' elements as subitems after a blank first column. Any existing rows are cleared first. The 17
' rows always come in the same order: U1, U2, U3, U12, U23, U31, I1, I2, I3, P, Q, S, PF, F,
' Dmd_P, Dmd_Q, Dmd_S.
Option Strict Off
Imports System.IO.Ports
Imports VB = Microsoft.VisualBasic
Imports EX8SwitchOut2Driver
Imports Aspose.Cells
Imports System.Data.OleDb
Imports IrisSkin4.Class1

Partial Public Class FrmEX8
    Inherits Form


#Region "附件（各种函数操作设置）"

    ''' <summary>
    ''' Each array's position in the list is fixed, so row 0 always holds U1Marr and row 16 always
    ''' holds Dmd_SMarr.
    ''' </summary>
    Private Function AddMaxOrMin(ByVal Lv As ListView, ByVal MV As EX8SwitchOut2Driver.ModuleValue)
        Lv.Items.Clear()
        ' BeginUpdate holds back repainting until the matching EndUpdate at the end, so the
        ' control redraws once rather than after every added subitem.
        Lv.BeginUpdate()
        ' The first column's text is empty, so the values start at subitem index 1; a U1Marr of
        ' three elements fills subitems 1 to 3.
        Dim Lvi As ListViewItem = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.U1Marr.Count - 1
            ' An empty array still adds its row, showing only the blank first column.
            Lvi.SubItems.Add(MV.U1Marr(i))
        Next
        ' The previous row is already in the list, so reassigning Lvi only changes which row
        ' receives the next subitems.
        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.U2Marr.Count - 1
            Lvi.SubItems.Add(MV.U2Marr(i))
        Next
        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.U3Marr.Count - 1
            Lvi.SubItems.Add(MV.U3Marr(i))
        Next
        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.U12Marr.Count - 1
            Lvi.SubItems.Add(MV.U12Marr(i))
        Next
        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.U23Marr.Count - 1
            Lvi.SubItems.Add(MV.U23Marr(i))
        Next
        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.U31Marr.Count - 1
            Lvi.SubItems.Add(MV.U31Marr(i))
        Next

        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.I1Marr.Count - 1
            Lvi.SubItems.Add(MV.I1Marr(i))
        Next
        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.I2Marr.Count - 1
            Lvi.SubItems.Add(MV.I2Marr(i))
        Next
        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.I3Marr.Count - 1
            Lvi.SubItems.Add(MV.I3Marr(i))
        Next

        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.PMarr.Count - 1
            Lvi.SubItems.Add(MV.PMarr(i))
        Next
        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.QMarr.Count - 1
            Lvi.SubItems.Add(MV.QMarr(i))
        Next
        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.SMarr.Count - 1
            Lvi.SubItems.Add(MV.SMarr(i))
        Next
        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.PFMarr.Count - 1
            Lvi.SubItems.Add(MV.PFMarr(i))
        Next

        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.FMarr.Count - 1
            Lvi.SubItems.Add(MV.FMarr(i))
        Next

        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.Dmd_PMarr.Count - 1
            Lvi.SubItems.Add(MV.Dmd_PMarr(i))
        Next
        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.Dmd_QMarr.Count - 1
            Lvi.SubItems.Add(MV.Dmd_QMarr(i))
        Next
        Lvi = New ListViewItem("")
        Lv.Items.Add(Lvi)
        For i = 0 To MV.Dmd_SMarr.Count - 1
            Lvi.SubItems.Add(MV.Dmd_SMarr(i))
        Next
        ' Repaints once, after all 17 rows are built.
        Lv.EndUpdate()
    End Function


#End Region


End Class
