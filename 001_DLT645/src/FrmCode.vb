''' <summary>
''' Maintains the 厂家名称 and 厂家代码 rows of Basic_protocal through a grid and two text boxes. Loading
''' binds the grid, and selecting a row copies its 厂家编号 into CodeID and its name and code into the
''' text boxes. Add, save and delete each check input, fetch a DataTable through WorkLogic and
''' change it. They then pass it back through Add, Edit or Delete, rebind the grid, show a message
''' and write a log line. CodeID is the shared state that ties the grid selection to save and
''' delete.
''' </summary>
Public Class FrmCode
    ''' <summary>
    ''' Set only by the selection handler. While still Nothing it compares equal to "" in Visual
    ''' Basic, so save and delete refuse to run before a row has been selected.
    ''' </summary>
    Private CodeID As String
    Private Logic As New WorkLogic
    '添加
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If TxtName.Text.Trim = "" Then
            MsgBox("厂家名称为空，请重新输入!", vbInformation, "提示")
            Exit Sub
        End If
        If TxtCode.Text.Trim = "" Then
            MsgBox("厂家代码为空，请重新输入!", vbInformation, "提示")
            Exit Sub
        End If
        ' The trimmed code must be exactly four characters, so " 12 " (length 2) is rejected.
        If TxtCode.Text.Trim.Length <> 4 Then
            MsgBox("厂家代码必须为4位", vbOKOnly, "提示")
            Exit Sub
        End If
        ' Doubling single quotes keeps a name such as A'B inside the SQL literal as A''B. The
        ' table returned here also serves as the schema for the new row.
        Dim dt As DataTable = Logic.GetDataTable("select * from Basic_protocal where 厂家名称='" & TxtName.Text.Trim.Replace("'", "''") & "'")
        If dt.Rows.Count > 0 Then
            MsgBox("该厂家已经存在", vbOKOnly, "系统提示")
            Exit Sub
        End If
        ' The row is built from the duplicate-check table, so it only ever gets appended when that
        ' table was empty.
        Dim dr As DataRow = dt.NewRow
        dr("厂家名称") = TxtName.Text.Trim
        dr("厂家代码") = TxtCode.Text.Trim
        dt.Rows.Add(dr)

        Logic.Add(dt)
        Dim s1 As String = "添加厂商代码,厂家：" & TxtName.Text.Trim & "代码：" & TxtCode.Text.Trim & "'"
        bindGrid()
        MsgBox("添加厂家代码成功!", vbInformation, "提示")
        LocalData.WriteLog("", s1, "")
    End Sub
    Private Sub bindGrid()
        Dim strSQL As String = "select * from Basic_protocal  order by 厂家名称 desc"
        Dim dt As DataTable = Logic.DataQuery(strSQL)

        DataGridView1.DataSource = dt
        ' Hides the first column of the select * result and widens the second.
        DataGridView1.Columns(0).Visible = False
        DataGridView1.Columns(1).Width = 300
    End Sub
    '修改
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        If CodeID = "" Then
            MsgBox("没有选中一行数据，请重新选择!", vbInformation, "提示")
            Exit Sub
        End If
        If TxtName.Text.Trim = "" Then
            MsgBox("厂家名称为空，请重新输入!", vbInformation, "提示")
            Exit Sub
        End If
        If TxtCode.Text.Trim = "" Then
            MsgBox("厂家代码为空，请重新输入!", vbInformation, "提示")
            Exit Sub
        End If
        If TxtCode.Text.Trim.Length <> 4 Then
            MsgBox("厂家代码必须为4位", vbOKOnly, "提示")
            Exit Sub
        End If
        ' Leaves out the selected record itself, so saving a row under its own unchanged name is
        ' not reported as a duplicate.
        Dim Dt1 As DataTable = Logic.GetDataTable("select * from Basic_protocal where 厂家名称='" & TxtName.Text.Trim.Replace("'", "''") & "' and 厂家编号<>" & CodeID.Trim)
        If Dt1.Rows.Count > 0 Then
            MsgBox("该厂家已经存在", vbOKOnly, "系统提示")
            Exit Sub
        End If
        ' If no row matches CodeID, nothing is saved and no message appears.
        Dim dt As DataTable = Logic.GetDataTable("select * from Basic_protocal where 厂家编号=" & CodeID.Trim)
        If dt.Rows.Count > 0 Then
            dt.Rows(0)("厂家名称") = TxtName.Text.Trim
            dt.Rows(0)("厂家代码") = TxtCode.Text.Trim
            Logic.Edit(dt)
            Dim s1 As String = "修改厂商代码,厂家：" & TxtName.Text.Trim & "代码：" & TxtCode.Text.Trim & "'"
            bindGrid()
            MsgBox("修改成功", vbInformation, "提示")
            LocalData.WriteLog("", s1, "")
        End If
    End Sub
    'DEL
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        If CodeID = "" Then
            MsgBox("没有选中一行数据，请重新选择!", vbInformation, "提示")
            Exit Sub
        End If
        ' Y is -1 when the grid has no current cell. The confirmation shows the name in cell 1 of
        ' the current row, which may differ from the row CodeID came from.
        Dim cell As Point = Me.DataGridView1.CurrentCellAddress
        Dim rowIndex As Integer = cell.Y
        If rowIndex <> -1 Then
            If MessageBox.Show("确认要删除厂家名称为<" & DataGridView1.Rows(rowIndex).Cells(1).Value.ToString.Trim & ">吗？", "删除确认", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        Else
            MsgBox("没有选中一行数据，请重新选择!", vbInformation, "提示")
            Exit Sub
        End If
        Dim dt As DataTable = Logic.GetDataTable("select * from Basic_protocal where 厂家编号=" & CodeID.Trim)
        If dt.Rows.Count > 0 Then
            ' Delete only marks the row as deleted, so the table must go to Logic.Delete for the
            ' removal to be applied.
            dt.Rows(0).Delete()
            Logic.Delete(dt)
            ' The log uses the text box contents, which may have been edited since the row was
            ' selected.
            Dim s1 As String = "删除厂商代码,厂家：" & TxtName.Text.Trim & "代码：" & TxtCode.Text.Trim & "'"
            bindGrid()
            MsgBox("删除成功", vbInformation, "提示")
            LocalData.WriteLog("", s1, "")
        End If
    End Sub

    Private Sub FrmCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bindGrid()
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            Dim count As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
            If (count > 0) Then
                ' A row whose id is DBNull leaves CodeID and the text boxes unchanged. Any
                ' exception thrown while reading the cells is caught, which has the same effect.
                If Not IsDBNull(DataGridView1.SelectedRows(0).Cells("厂家编号").Value) Then
                    CodeID = Trim(DataGridView1.SelectedRows(0).Cells("厂家编号").Value)
                    TxtName.Text = Trim(Convert.ToString(DataGridView1.SelectedRows(0).Cells("厂家名称").Value))
                    TxtCode.Text = Trim(Convert.ToString(DataGridView1.SelectedRows(0).Cells("厂家代码").Value))
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Closes the form without saving pending text box edits.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
