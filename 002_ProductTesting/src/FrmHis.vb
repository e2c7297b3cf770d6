''' <summary>
''' A history form that filters stored collection records by a date-and-hour window and/or an
''' address, shows them in a grid, exports them to an Excel workbook with one sheet per address, or
''' deletes the matching records. Query and delete build the same filter over a table named after
''' the equipment's module name, with "test" appended when the user is CheckTest. The query stores
''' its result in Dtable, and export reads only that field, so export needs a prior query. Delete
''' re-runs the query afterwards so the grid and Dtable reflect what remains.
''' </summary>
Public Class FrmHis
    Private Logic As New WorkLogicTest

    Private Sub FrmHis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Places this form 10 pixels above FrmDetails' top edge.
        Me.Top = FrmDetails.Top - 10
        SkinEngine1.SkinFile = Application.StartupPath.Trim & "\MSN.ssk"
        ' Converting through a date-only string drops the time of day, so both pickers start at
        ' midnight today.
        Me.DateTimePicker1.Value = CDate(Now.ToString("yyyy-MM-dd"))
        Me.DateTimePicker2.Value = CDate(Now.ToString("yyyy-MM-dd"))
        For i As Integer = 0 To 23
            Me.CmbStartHour.Items.Add(CStr(i))
            Me.CmbEndHour.Items.Add(CStr(i))
        Next
        Me.CmbStartHour.SelectedIndex = 0
        ' The default window runs from hour 0 to the current hour; at 14:25 the end combo shows
        ' 14, making the upper bound today 14:59:59.
        Me.CmbEndHour.SelectedIndex = Now.Hour

        With Me.SaveFileDialog1
            .Filter = "导出Excel (*.xls)|*.xls"
            .FilterIndex = 1
            .RestoreDirectory = True : .CreatePrompt = False
            .Title = "导出文件保存路径"
            .RestoreDirectory = True
        End With
    End Sub
    ''' <summary>
    ''' Holds the last query result for export; it is Nothing until a query has run.
    ''' </summary>
    Private Dtable As DataTable
    Private Sub BtnQuery_Click(sender As Object, e As EventArgs) Handles BtnQuery.Click

        Dim strsql As String = "", mtb As String = ""
        Dim myTable As DataTable = Nothing
        If LocalData.UserName.Trim = "CheckTest" Then
            mtb = LocalData.EquipData.ModName.Trim & "test"
        Else
            mtb = LocalData.EquipData.ModName.Trim
        End If
        ' "where 1=1" lets each optional filter be appended as " and ..." whichever checkboxes are
        ' set.
        strsql = "select * from " + mtb.Trim + " where 1=1"
        If Me.CheckBox1.Checked Then
            ' Right("0" + hour, 2) zero-pads the hour: "7" becomes "07", and "15" becomes "015"
            ' and then "15", so the literal reads as yyyy-MM-dd HH:00:00.
            strsql = strsql + " and 采集时间>='" + Me.DateTimePicker1.Value.ToString("yyyy-MM-dd") + " " + Microsoft.VisualBasic.Right("0" + Me.CmbStartHour.Text.Trim, 2).Replace("'", "''") + ":00:00'"
            ' Ending at :59:59 includes the whole final hour.
            strsql = strsql + " and 采集时间<='" + Me.DateTimePicker2.Value.ToString("yyyy-MM-dd") + " " + Microsoft.VisualBasic.Right("0" + Me.CmbEndHour.Text.Trim, 2).Replace("'", "''") + ":59:59'"

        End If
        If Me.CheckBox2.Checked Then strsql = strsql + " and 地址='" + Me.TxtAddr.Text.Trim.Replace("'", "''") + "'"

        strsql = strsql + " order by 采集时间 desc "
        myTable = Logic.DataQuery(strsql)

        Me.DataGridView1.DataSource = myTable
        ' Hides the first column of the result in the grid.
        Me.DataGridView1.Columns(0).Visible = False
        Dtable = myTable
    End Sub

    Private Sub BtnExcel_Click(sender As Object, e As EventArgs) Handles BtnExcel.Click
        If Dtable Is Nothing Then
            MessageBox.Show("没有查询到任何数据，不能导出报表") : Exit Sub
        End If
        Dim myTable As DataTable = Dtable

        Dim strtabname As String = ""
        If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim excel As New Aspose.Cells.Workbook
            excel.Worksheets.Clear()

            ' The returned string is split on commas, and each entry becomes one worksheet.
            strtabname = LocalData.DisPlayAddr(myTable)
            If strtabname.Trim <> "" Then
                Dim strs() As String = strtabname.Split(","c)
                For k As Integer = 0 To strs.Length - 1
                    ' Picks this address's rows from the stored table and copies them into a
                    ' standalone table for the sheet.
                    Dim d() As DataRow = myTable.Select("地址='" & strs(k).Trim & "'")
                    If d.Length > 0 Then
                        Dim myt As New DataTable
                        myt = d.CopyToDataTable
                        excel.Worksheets.Add("地址" & strs(k).Trim)
                        ' Worksheets were cleared above, so the sheet just added is reached by the
                        ' loop index k.
                        Dim sheet As Aspose.Cells.Worksheet = excel.Worksheets(k)
                        Dim cells As Aspose.Cells.Cells = sheet.Cells
                        For i As Integer = 0 To myt.Columns.Count - 1
                            ' Row 0 holds the column names in a blue 10-point font on a yellow
                            ' background, and data rows start at row 1.
                            cells(0, i).PutValue(myt.Columns(i).ColumnName.ToString())
                            Dim st As Aspose.Cells.Style = cells(0, i).GetStyle()
                            st.ForegroundColor = Color.Yellow
                            st.Pattern = Aspose.Cells.BackgroundType.Solid
                            st.Font.Size = 10
                            st.Font.Color = Color.Blue
                            cells(0, i).SetStyle(st)

                        Next
                        For num As Integer = 0 To myt.Rows.Count - 1
                            For index As Integer = 0 To myt.Columns.Count - 1
                                cells(1 + num, index).PutValue(myt.Rows(num)(myt.Columns(index).ColumnName))
                            Next
                        Next
                    End If
                Next
                ' The file is saved only when the address string is non-empty; otherwise nothing
                ' is written.
                excel.Save(SaveFileDialog1.FileName)
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If MsgBox("一旦删除，数据将不可恢复,确定要删除这些记录吗?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Dim strsql As String = "", mtb As String = ""
            Dim myTable As DataTable = Nothing
            If LocalData.UserName.Trim = "CheckTest" Then
                mtb = LocalData.EquipData.ModName.Trim & "test"
            Else
                mtb = LocalData.EquipData.ModName.Trim
            End If
            ' The filter is built exactly as in the query, so it removes the rows the query would
            ' show with the current settings.
            strsql = "delete from " + mtb.Trim + " where 1=1"
            If Me.CheckBox1.Checked Then
                strsql = strsql + " and 采集时间>='" + Me.DateTimePicker1.Value.ToString("yyyy-MM-dd") + " " + Microsoft.VisualBasic.Right("0" + Me.CmbStartHour.Text.Trim, 2).Replace("'", "''") + ":00:00'"
                strsql = strsql + " and 采集时间<='" + Me.DateTimePicker2.Value.ToString("yyyy-MM-dd") + " " + Microsoft.VisualBasic.Right("0" + Me.CmbEndHour.Text.Trim, 2).Replace("'", "''") + ":59:59'"

            End If
            If Me.CheckBox2.Checked Then strsql = strsql + " and 地址='" + Me.TxtAddr.Text.Trim.Replace("'", "''") + "'"

            myTable = Logic.DataQuery(strsql)

            ' Re-runs the query with the same filters to refresh the grid and Dtable.
            BtnQuery_Click(sender, e)

        End If
    End Sub
End Class
