Partial Public Class FrmGather
    Inherits System.Windows.Forms.Form
    Implements ISerialObserver
 
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDoubleClick
        Dim MyKey As String = ""
        Dim IndexID As Integer = 0
        Dim RowOffset As Integer
 
        Dim Pont As New System.Drawing.Point
        Dim DataRow1 As DataRow
        Dim Str As String
        Try
            Pont.X = 10
            Pont.Y = 28
            IndexID = 0
            Dim cell As DataGridViewCell = DataGridView1.CurrentCell
            Dim ListViewName As String = DataGridView1.Columns(cell.ColumnIndex).Name
            If ListViewName = "设置数据" Then
                ' Rows with an empty command number cannot be edited.
                If RealDataTable.Rows(e.RowIndex)("命令序号") = "" Then
                    Exit Sub
                End If
                DataRow1 = GetRealDataRow(RealDataTable.Rows(e.RowIndex)("命令序号"))
                SelectRowIndex = e.RowIndex

                If DataRow1("写") = True Then
                    MyKey = ""
                    ' Pads single-character DI values so every part has two characters: "4"
                    ' becomes "04".
                    MyKey = Strings.Right("00" + DataRow1("DI3"), 2)
                    MyKey = MyKey & Strings.Right("00" + DataRow1("DI2"), 2)
                    MyKey = MyKey & Strings.Right("00" + DataRow1("DI1"), 2)
                    MyKey = MyKey & Strings.Right("00" + DataRow1("DI0"), 2)
                    ' Text comparison of 8-character keys. It follows numeric order only because
                    ' each part was padded to two characters.
                    If MyKey >= "04010000" And MyKey <= "04020008" Then
                        Dim strDataIn As String = ""
                        ' Reads the 14 rows after the clicked one as the current values. Each is
                        ' padded or cut to its last 6 characters: "1234" becomes "001234;". If
                        ' fewer than 14 rows follow, the lookup throws, the catch ends the
                        ' handler, and no form opens.
                        For RowOffset = 1 To 14
                            strDataIn = strDataIn & Strings.Right("000000" & RealDataTable.Rows(e.RowIndex + RowOffset)("数据值").ToString.Trim, 6) & ";"
                        Next
                        FrmDataIn.SetLab(DataRow1("命令序号"), strDataIn)
                        FrmDataIn.Show()
                    ElseIf MyKey = "04000601" Then
                        Pont.Y = 50
                        GrpDataIn0.Visible = True
                        GrpDataIn.Visible = False
                        GrpDataIn0.BringToFront()
      
                        GrpType6.Visible = True
                        GrpType6.Location = Pont
                    ElseIf MyKey >= "04000602" And MyKey <= "04000603" Then
                        Pont.Y = 40
                        GrpDataIn0.Visible = True
                        GrpDataIn.Visible = False
                        GrpDataIn0.BringToFront()
                        GrpType7.Visible = True
                        GrpType7.Location = Pont
                    ElseIf MyKey >= "04000701" And MyKey <= "04000705" Then
                        Pont.Y = 40
                        GrpDataIn0.Visible = True
                        GrpDataIn.Visible = False
                        GrpDataIn0.BringToFront()
                        GrpType8.Visible = True
                        GrpType8.Location = Pont
                    ElseIf MyKey = "04000801" Then
                        Pont.Y = 40
                        GrpDataIn0.Visible = True
                        GrpDataIn.Visible = False
                        GrpDataIn0.BringToFront()
                        GrpType9.Visible = True
                        GrpType9.Location = Pont
                    ElseIf MyKey = "04000901" Then
                        Pont.Y = 40
                        GrpDataIn0.Visible = True
                        GrpDataIn.Visible = False
                        GrpDataIn0.BringToFront()
                        GrpType10.Visible = True
                        GrpType10.Location = Pont
                    ElseIf MyKey = "04000902" Then
                        Pont.Y = 40
                        GrpDataIn0.Visible = True
                        GrpDataIn.Visible = False
                        GrpDataIn0.BringToFront()
                        GrpType11.Visible = True
                        GrpType11.Location = Pont
                    Else
                        ' All keys not listed above use the general panel. The visible group
                        ' decides how CmdSet reads the input.
                        GrpDataIn0.Visible = False
                        GrpDataIn.Visible = True
                        GrpDataIn.BringToFront()
 
                        Str = DataRow1("数据格式").ToString.Trim
                        ' Kept in DataStr because CmdSet uses the format to check and build the
                        ' value.
                        DataStr = Str
                        If Str.Length > 0 Then
                            If Mid(Str, 1, 1) = "N" Or Mid(Str, 1, 1) = "X" Then
                                GrpType1.Visible = True
                                GrpType1.Location = Pont
                                GrpType1.Text = DataRow1("数据项名称").ToString.Trim
                            End If
                        End If
                        If Str = "YYMMDDWW" Then
                            GrpType2.Visible = True
                            GrpType2.Location = Pont
                            GrpType2.Text = DataRow1("数据项名称").ToString.Trim
                        End If
                        If Str = "hhmmss" Then
                            GrpType3.Visible = True
                            GrpType3.Location = Pont
                            GrpType3.Text = DataRow1("数据项名称").ToString.Trim
                        End If
                        If Str = "YYMMDDhhmm" Or Str = "MMDDhhmm" Or Str = "DDhh" Then
                            GrpType4.Visible = True
                            GrpType4.Location = Pont
                            GrpType4.Text = DataRow1("数据项名称").ToString.Trim
 
                        End If
                        If Str = "YYMMDDNN" Then
                            GrpType5.Visible = True
                            GrpType5.Location = Pont
                            GrpType5.Text = DataRow1("数据项名称").ToString.Trim
                        End If
                        LabDataInfo.Text = "格式:" & Str.Trim
                        LabDataInfo2.Text = " 单位:" & DataRow1("单位").ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
 
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Dim RowCount As Integer
        Dim i As Integer
        Try
            RealID = ""
            ' Builds a comma-terminated id list such as "3,7,". Rows with a null 编号 are skipped.
            RowCount = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
            For i = 0 To RowCount - 1
                If Not IsDBNull(DataGridView1.SelectedRows(i).Cells("编号").Value) Then
                    RealID = RealID & Trim(DataGridView1.SelectedRows(i).Cells("编号").Value) & ","
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
 
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        NowTreeNode = e.Node
    End Sub
 
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Clearing the flag first keeps later ticks from starting a second read while one is
        ' pending.
        If IsReadNext = True Then
            IsReadNext = False
            ReadData(TXAddr)
        Else
        End If
    End Sub
 
    Private Sub CmdSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSet.Click
        Dim Len1 As Integer
        Dim Len2 As Integer
        Dim StrData As String = ""
        Dim i As Integer
        Dim strTmp As String()
        Dim Date1 As DateTime
        Dim Date2 As DateTime
        Dim DayOfWeekNum As Integer
        Try
            If GrpType1.Visible = True Then
                StrData = TxtDataIn1.Text
                Try
                    If Val("&h" & StrData) >= 0 Then
                        ' Compares the digits before the point in the format and in the input. For
                        ' "NNNN.NN", "12345.6" has 5 digits against 4 and is rejected.
                        strTmp = DataStr.Split("."c)
                        If strTmp.Length > 0 Then Len1 = strTmp(0).Length
                        strTmp = StrData.Split("."c)
                        If strTmp.Length > 0 Then Len2 = strTmp(0).Length
                        If Len1 >= Len2 Then
                        Else
                            MsgBox("数据超出范围,请重新录入", MsgBoxStyle.OkOnly, "提示")
                            Exit Sub
                        End If
                    End If
                Catch ex As Exception
                    MsgBox("请录入正确格式的数据", MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End Try
                GrpType1.Visible = False
            End If
            If GrpType2.Visible = True Then
                Date1 = DateTimePicker1.Value
                StrData = ""
                StrData = StrData & Strings.Right("00" & Date1.Year.ToString.Trim, 2)
                StrData = StrData & Strings.Right("00" & Date1.Month.ToString.Trim, 2)
                StrData = StrData & Strings.Right("00" & Date1.Day.ToString.Trim, 2)
                ' DayOfWeek runs from Sunday = 0 to Saturday = 6, so Wednesday gives "03". The
                ' year keeps its last two digits: 2024 gives "24".
                DayOfWeekNum = Date1.DayOfWeek
                StrData = StrData & Strings.Right("00" & DayOfWeekNum.ToString, 2)
                GrpType2.Visible = False
            End If
            If GrpType3.Visible = True Then
                Date1 = DateTimePicker2.Value
                StrData = ""
                StrData = StrData & Strings.Right("00" & Date1.Hour.ToString.Trim, 2)
                StrData = StrData & Strings.Right("00" & Date1.Minute.ToString.Trim, 2)
                StrData = StrData & Strings.Right("00" & Date1.Second.ToString.Trim, 2)
                GrpType3.Visible = False
            End If
            If GrpType4.Visible = True Then
                Date1 = DateTimePicker3.Value
                Date2 = DateTimePicker4.Value
                StrData = ""
                ' Walks the format in two-character steps. The match is case-sensitive, so "MM" is
                ' the month and "mm" the minute. The date comes from picker 3 and the time from
                ' picker 4. Pairs not listed add nothing.
                For i = 1 To DataStr.Length Step 2
                    If Mid(DataStr, i, 2) = "YY" Then
                        StrData = StrData & Strings.Right("00" & Date1.Year.ToString.Trim, 2)
                    End If
                    If Mid(DataStr, i, 2) = "MM" Then
                        StrData = StrData & Strings.Right("00" & Date1.Month.ToString.Trim, 2)
                    End If
                    If Mid(DataStr, i, 2) = "DD" Then
                        StrData = StrData & Strings.Right("00" & Date1.Day.ToString.Trim, 2)
                    End If
                    If Mid(DataStr, i, 2) = "hh" Then
                        StrData = StrData & Strings.Right("00" & Date2.Hour.ToString.Trim, 2)
                    End If
                    If Mid(DataStr, i, 2) = "mm" Then
                        StrData = StrData & Strings.Right("00" & Date2.Minute.ToString.Trim, 2)
                    End If
                    If Mid(DataStr, i, 2) = "ss" Then
                        StrData = StrData & Strings.Right("00" & Date2.Second.ToString.Trim, 2)
                    End If
                Next
                GrpType4.Visible = False
            End If
            If GrpType5.Visible = True Then
                Date1 = DateTimePicker5.Value
                StrData = ""
                For i = 1 To DataStr.Length Step 2
                    If Mid(DataStr, i, 2) = "YY" Then
                        StrData = StrData & Strings.Right("00" & Date1.Year.ToString.Trim, 2)
                    End If
                    If Mid(DataStr, i, 2) = "MM" Then
                        StrData = StrData & Strings.Right("00" & Date1.Month.ToString.Trim, 2)
                    End If
                    If Mid(DataStr, i, 2) = "DD" Then
                        StrData = StrData & Strings.Right("00" & Date1.Day.ToString.Trim, 2)
                    End If
                Next
                ' The "NN" part is appended as typed, after the date parts.
                StrData = StrData & TxtDataIn2.Text.Trim
                GrpType5.Visible = False
            End If
            If DataStr.Length > 2 Then
                ' Applies to every format starting with "NN". It pads to the format length with at
                ' most nine zeros: for "NNNN.NN", "12.5" becomes "00012.5". Longer input loses
                ' characters from the left.
                If Mid(DataStr, 1, 2) = "NN" Then StrData = Strings.Right("000000000" & StrData.Trim, DataStr.Length)
            End If
            ' Writes to the row of the last double-click.
            RealDataTable.Rows(SelectRowIndex)("设置数据") = StrData
            GrpDataIn.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try
    End Sub
 
    ''' <summary>
    ''' A ";"-separated string fills the rows after SelectRowIndex, not the selected row itself.
    ''' "a;b;" gives {"a","b",""}, so row +1 gets "a", row +2 gets "b", and the trailing empty part
    ''' is skipped. Without ";" the whole string goes to the selected row.
    ''' </summary>
    Public Function SetDataIn(ByVal TmpStr As String) As Boolean
        Dim i As Integer
        Dim strTmp As String()
        Try
            strTmp = TmpStr.Split(";"c)
            If strTmp.Length > 1 Then
                For i = 1 To strTmp.Length - 1
                    RealDataTable.Rows(SelectRowIndex + i)("设置数据") = strTmp(i - 1)
                Next
            Else
                RealDataTable.Rows(SelectRowIndex)("设置数据") = TmpStr
            End If
            Return True
        Catch ex As Exception
            ' If the rows run past the end of the table, the rows already written keep their new
            ' values.
            Return False
        End Try
    End Function
 
    Private Sub BtnSetData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSetData.Click
        Try
 
            If DataGridView1.DataSource Is Nothing Then
                MsgBox("请选择需要采集的参数")
                Exit Sub
            End If
            If DataGridView1.DataSource.Rows.count = 0 Then
                MsgBox("请选择需要采集的参数")
                Exit Sub
            End If
      
            ' Completion flags and try counts are reset before each batch, so earlier runs do not
            ' count as done.
            Dim OrderRow As DataRow() = RealOrderTable.Select
            If OrderRow.Length > 0 Then
                For Each TmpRow As DataRow In OrderRow
                    TmpRow("是否完成") = False
                    TmpRow("检测次数") = 0
                Next
                Logic_RealOrder.Edit(RealOrderTable)
            End If
    
            ' Old results are cleared so only replies from this batch show.
            Dim DataRow As DataRow() = RealDataTable.Select
            If DataRow.Length > 0 Then
                For Each TmpRow As DataRow In DataRow
                    TmpRow("时间") = DBNull.Value
                    TmpRow("数据值") = ""
                    TmpRow("操作结果") = ""
                Next
                Logic_RealData.Edit(RealDataTable)
            End If
            RowIndex = 0
            IsReadNext = True
            BtnReadData.Enabled = False
            BtnSetData.Enabled = False
            ' PassWord is cleared so Timer2 waits for a new key entry.
            PassWord = ""
            FrmPutKey.Show()
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = RealOrderTable.Rows.Count
            Timer2.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try
    End Sub
 
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Writing starts only after PassWord is non-empty. IsReadNext is cleared before SetData,
        ' so no further item starts until it is set True again.
        If IsReadNext = True And PassWord <> "" Then
            IsReadNext = False
            SetData(TXAddr)
        Else
        End If
    End Sub
 
    Private Function ShowData_DJ(ByVal Data0 As DataOut) As Boolean
        Dim Flter As String
        Dim DataRows As DataRow()
        Dim DI As String
        Try
            DI = Data0.DI
            ' Hex(Val(...)) drops leading zeros, so "04" becomes "4". The filter only matches DI
            ' columns stored without leading zeros.
            Flter = "DI3='" & Hex(Val("&h" & Mid(DI, 1, 2))) & "' and DI2='" & Hex(Val("&h" & Mid(DI, 3, 2))) & "'"
            Flter = Flter & "and DI1='" & Hex(Val("&h" & Mid(DI, 5, 2))) & "' and DI0='" & Hex(Val("&h" & Mid(DI, 7, 2))) & "'"
            DataRows = RealOrderTable.Select(Flter)
            If DataRows.Length > 0 Then
                DataRows(0)("是否完成") = True
                DataRows(0)("当前命令") = False
            End If
            Logic_RealOrder.Edit(RealOrderTable)
            ' Resets all rows to Unchanged after Edit, so these changes are not treated as pending
            ' again later.
            RealOrderTable.AcceptChanges()
            If Data0.DataValue.Length > 0 Then
                ' Several values are matched by item name within the DI. A single value is matched
                ' by DI alone.
                If Data0.DataValue.Length > 1 Then
                    For Each Tmp As DataOut2 In Data0.DataValue
         
                        DataRows = RealDataTable.Select("数据块标识编码 ='无' and 数据项名称='" & Tmp.DataName & "' and 标识编码='" & Data0.DI & "'")
                        If DataRows.Length > 0 Then
                            DataRows(0)("数据值") = Tmp.DataValue
                            DataRows(0)("操作结果") = "成功"
                        Else
          
            
                        End If
                    Next
                Else
                    DataRows = RealDataTable.Select("标识编码='" & Data0.DI & "'and 数据块标识编码 ='无'")
                    ' If no row matches, this throws and the function returns False. The order row
                    ' above is already marked done.
                    DataRows(0)("数据值") = Data0.DataValue(0).DataValue
                    DataRows(0)("操作结果") = "成功"
                End If
                Logic_RealData.Edit(RealDataTable)
                RealDataTable.AcceptChanges()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
 
    ''' <summary>
    ''' Hides only the general panel groups. The GrpDataIn0 groups are closed by BtnQXSet0.
    ''' </summary>
    Private Sub BtnSetQX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSetQX1.Click
        GrpType1.Visible = False
        GrpType2.Visible = False
        GrpType3.Visible = False
        GrpType4.Visible = False
        GrpType5.Visible = False
        GrpDataIn.Visible = False
    End Sub
 
    Private Sub BtnDelAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelAll.Click
   
        Try
            RealID = ""
            ' Collects every grid row, not only the selected ones.
            For iCnt As Integer = 0 To DataGridView1.RowCount - 1
                If Not IsDBNull(DataGridView1.Rows(iCnt).Cells("编号").Value) Then
                    RealID = RealID & Trim(DataGridView1.Rows(iCnt).Cells("编号").Value) & ","
                End If
    
            Next
            If RealID = "" Then
                MsgBox("请选中一行删除", MsgBoxStyle.OkOnly, "系统提示")
                Return
            End If
            Dim Str As String
            Str = ""
            Dim strtmp As String()
            strtmp = RealID.Split(","c)
            ' RealID always ends with a comma, so Split gives one trailing empty entry. ReDim
            ' drops it: "3,7," splits to {"3","7",""} and keeps {"3","7"}. The earlier empty check
            ' prevents a negative bound.
            ReDim Preserve strtmp(strtmp.Length - 2)
            If strtmp.Length > 0 Then
                For Each TmpStr As String In strtmp
                    Dim MyDataRow As DataRow() = RealDataTable.Select("编号 = '" & TmpStr.Trim() & "'")
                    If MyDataRow.Count > 0 Then
                        ' Only top-level rows (block code "无") with a non-empty depth are deleted
                        ' here. Their related rows are removed with them.
                        If MyDataRow(0)("数据块标识编码") = "无" Then
                            If Not IsDBNull(MyDataRow(0)("深度")) Then
                                If MyDataRow(0)("深度") <> "" Then
                                    ChangNodeBlackColor(MyDataRow(0)("深度"), False)
                                    If MyDataRow(0)("地址") <> "" Then
                                        Dim OrderRow As DataRow() = RealOrderTable.Select("命令序号 = '" + MyDataRow(0)("命令序号") + "'")
                                        If OrderRow.Count > 0 Then
                                            OrderRow(0).Delete()
                                        End If
                                    End If
                                    ' This also deletes rows with the same 标识编码 and no depth, and
                                    ' below it every row whose block code is this row's 标识编码.
                                    ' Select skips rows already marked Deleted, so a child removed
                                    ' here is not processed again later in the loop.
                                    Dim DataRow0 As DataRow() = RealDataTable.Select("标识编码 = '" + MyDataRow(0)("标识编码") + "' and (深度 is Null or 深度='')")
                                    If DataRow0.Length > 0 Then
                                        For Each DR As DataRow In DataRow0
                                            DR.Delete()
                                        Next
                                    End If
                                    Dim DataRow1 As DataRow() = RealDataTable.Select("数据块标识编码 = '" + MyDataRow(0)("标识编码") + "'")
                                    If DataRow1.Length > 0 Then
                                        For Each DR As DataRow In DataRow1
                                            DR.Delete()
                                        Next
                                    End If
                                    MyDataRow(0).Delete()
                                End If
                            End If
                        End If
                    End If
                Next
                ' Rows above are only marked Deleted; nothing reaches the store until these two
                ' calls run, data first and orders second.
                Logic_RealData.Delete(RealDataTable)
                Logic_RealOrder.Delete(RealOrderTable)
            End If
        Catch ex As Exception
            If Not RealDataTable Is Nothing Then RealDataTable.RejectChanges()
            If Not RealOrderTable Is Nothing Then RealOrderTable.RejectChanges()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "系统提示")
        End Try
    End Sub
 
    Private Sub BtnQXSet0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnQXSet0.Click
        GrpType6.Visible = False
        GrpType7.Visible = False
        GrpType8.Visible = False
        GrpType9.Visible = False
        GrpType10.Visible = False
        GrpType11.Visible = False
        GrpDataIn0.Visible = False
    End Sub
End Class
