' Stand-in for Aspose.Cells, a spreadsheet library that is served only with a paid licence. It
' holds only the members FrmHis calls and writes a real Excel 97-2003 (.xls) file through NPOI.
' As in Aspose, GetStyle returns a copy: changes made to it without SetStyle are not kept.
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Global.Aspose.Cells

    Public Enum BackgroundType
        None
        Solid
    End Enum

    Public Class Workbook
        Friend Book As New HSSFWorkbook
        Private ReadOnly mWorksheets As WorksheetCollection

        ''' <summary>A new workbook holds one empty sheet.</summary>
        Public Sub New()
            mWorksheets = New WorksheetCollection(Book)
            mWorksheets.Add("Sheet1")
        End Sub

        Public ReadOnly Property Worksheets As WorksheetCollection
            Get
                Return mWorksheets
            End Get
        End Property

        Public Sub Save(ByVal fileName As String)
            Using fs As New IO.FileStream(fileName, IO.FileMode.Create, IO.FileAccess.Write)
                Book.Write(fs)
            End Using
        End Sub
    End Class

    Public Class WorksheetCollection
        Private ReadOnly Book As HSSFWorkbook

        Friend Sub New(ByVal book As HSSFWorkbook)
            Me.Book = book
        End Sub

        Public Sub Clear()
            For i As Integer = Book.NumberOfSheets - 1 To 0 Step -1
                Book.RemoveSheetAt(i)
            Next
        End Sub

        Public Function Add(ByVal sheetName As String) As Worksheet
            Return New Worksheet(Book.CreateSheet(sheetName))
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As Worksheet
            Get
                Return New Worksheet(Book.GetSheetAt(index))
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly Sheet As ISheet

        Friend Sub New(ByVal sheet As ISheet)
            Me.Sheet = sheet
        End Sub

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Sheet)
            End Get
        End Property
    End Class

    Public Class Cells
        Private ReadOnly Sheet As ISheet

        Friend Sub New(ByVal sheet As ISheet)
            Me.Sheet = sheet
        End Sub

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As Cell
            Get
                Dim r As IRow = If(Sheet.GetRow(row), Sheet.CreateRow(row))
                Return New Cell(If(r.GetCell(column), r.CreateCell(column)))
            End Get
        End Property
    End Class

    Public Class Cell
        Private ReadOnly XlsCell As ICell

        Friend Sub New(ByVal cell As ICell)
            XlsCell = cell
        End Sub

        ''' <summary>Numbers are written as numbers, null leaves the cell empty, anything else as text.</summary>
        Public Sub PutValue(ByVal value As Object)
            If value Is Nothing OrElse IsDBNull(value) Then
                XlsCell.SetBlank()
            ElseIf TypeOf value Is String OrElse Not IsNumeric(value) Then
                XlsCell.SetCellValue(value.ToString())
            Else
                XlsCell.SetCellValue(CDbl(value))
            End If
        End Sub

        Public Function GetStyle() As Style
            Return New Style
        End Function

        ''' <summary>Keeps the style on the cell: its solid fill, font size and font colour.</summary>
        Public Sub SetStyle(ByVal st As Style)
            Dim book As HSSFWorkbook = CType(XlsCell.Sheet.Workbook, HSSFWorkbook)
            Dim palette As HSSFPalette = book.GetCustomPalette()
            Dim xs As ICellStyle = book.CreateCellStyle()
            If st.Pattern = BackgroundType.Solid Then
                xs.FillForegroundColor = palette.FindSimilarColor(st.ForegroundColor.R, st.ForegroundColor.G, st.ForegroundColor.B).Indexed
                xs.FillPattern = FillPattern.SolidForeground
            End If
            Dim f As IFont = book.CreateFont()
            If st.Font.Size > 0 Then f.FontHeightInPoints = st.Font.Size
            f.Color = palette.FindSimilarColor(st.Font.Color.R, st.Font.Color.G, st.Font.Color.B).Indexed
            xs.SetFont(f)
            XlsCell.CellStyle = xs
        End Sub
    End Class

    Public Class Style
        Public ForegroundColor As System.Drawing.Color
        Public Pattern As BackgroundType
        Public Font As New Font
    End Class

    Public Class Font
        Public Size As Integer
        Public Color As System.Drawing.Color
    End Class
End Namespace
