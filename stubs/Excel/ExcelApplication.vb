' Stand-in for Office Excel (the Excel.Application automation server), which can't be had here.
' It has the members the program calls: Application.Workbooks/Visible, Workbooks.Add,
' Workbook.Worksheets(n), Worksheet.Name and Worksheet.Cells(row, col) = value. Where Excel would
' show the new workbook (Visible = True), this writes it as a real .xlsx file (through MiniExcel)
' into the folder "Excel" beside the program, and LastSavedFile tells which file.
Imports System.Runtime.InteropServices

Namespace Global.Microsoft.Office.Interop.Excel
    <ProgId("Excel.Application"), ComVisible(True)>
    Public Class Application
        Private ReadOnly mWorkbooks As New WorkbookList
        Private mVisible As Boolean
        Public Shared LastSavedFile As String

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return mWorkbooks
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                If value Then
                    For Each wb As Workbook In mWorkbooks.Items
                        LastSavedFile = wb.Save()
                    Next
                End If
            End Set
        End Property
    End Class

    Friend Class WorkbookList
        Implements Workbooks
        Friend ReadOnly Items As New List(Of Workbook)

        Public Function Add(Template As Object) As Workbook Implements Workbooks.Add
            Dim wb As New Workbook("工作簿" & (Items.Count + 1).ToString())
            Items.Add(wb)
            Return wb
        End Function

        Default Public ReadOnly Property _Default(Index As Object) As Workbook Implements Workbooks._Default
            Get
                Return Items(CInt(Index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly mName As String
        Public ReadOnly Property Worksheets As New Sheets

        Friend Sub New(name As String)
            mName = name
            Worksheets.Items.Add(New Worksheet With {.Name = "Sheet1"})
        End Sub

        ''' <summary>Writes the workbook as .xlsx beside the program and returns the file name.</summary>
        Friend Function Save() As String
            Dim dir As String = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "Excel")
            System.IO.Directory.CreateDirectory(dir)
            Dim file As String = System.IO.Path.Combine(dir, mName & "_" & Now.ToString("yyyyMMddHHmmss") & ".xlsx")
            Dim sheets As New Dictionary(Of String, Object)
            For Each ws As Worksheet In Worksheets.Items
                sheets(ws.Name) = ws.Cells.Rows()
            Next
            MiniExcelLibs.MiniExcel.SaveAs(file, sheets, printHeader:=False, overwriteFile:=True)
            Return file
        End Function
    End Class

    Public Class Sheets
        Friend ReadOnly Items As New List(Of Worksheet)

        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                If TypeOf Index Is String Then Return Items.Find(Function(s) s.Name = CStr(Index))
                Return Items(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Public Property Name As String
        Public ReadOnly Property Cells As New Range
    End Class

    ''' <summary>The cells of a sheet: Cells(row, col) = value, rows and columns from 1.</summary>
    Public Class Range
        Private ReadOnly mCells As New Dictionary(Of Long, Object)
        Private mRows As Integer
        Private mCols As Integer

        Default Public Property Item(RowIndex As Object, ColumnIndex As Object) As Object
            Get
                Dim v As Object = Nothing
                mCells.TryGetValue(CLng(RowIndex) * 16384 + CLng(ColumnIndex), v)
                Return v
            End Get
            Set(value As Object)
                mCells(CLng(RowIndex) * 16384 + CLng(ColumnIndex)) = value
                mRows = Math.Max(mRows, CInt(RowIndex))
                mCols = Math.Max(mCols, CInt(ColumnIndex))
            End Set
        End Property

        Friend Function Rows() As List(Of Dictionary(Of String, Object))
            Dim list As New List(Of Dictionary(Of String, Object))
            For r As Integer = 1 To mRows
                Dim row As New Dictionary(Of String, Object)
                For c As Integer = 1 To mCols
                    row(ColumnName(c)) = Item(r, c)
                Next
                list.Add(row)
            Next
            Return list
        End Function

        Private Shared Function ColumnName(c As Integer) As String
            Dim s As String = ""
            Do While c > 0
                s = Chr(Asc("A") + (c - 1) Mod 26) & s
                c = (c - 1) \ 26
            Loop
            Return s
        End Function
    End Class
End Namespace
