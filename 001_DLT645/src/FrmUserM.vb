''' <summary>
''' A form that shows the rows of 用户表 other than 'admin' in a grid and lets the user add, edit and
''' delete them through WorkLogic. Selecting a grid row stores its ID in the ID field and copies its
''' values into the text boxes. Save and delete then act on that stored ID. Add and save both
''' require the name, real name and both password boxes to be filled and the two passwords to match,
''' then query for a duplicate name before writing. Each successful change reloads the grid with
''' bindGrid.
''' </summary>
Public Class FrmUserM

    ''' <summary>
    ''' Starts as Nothing, which VB's = treats as equal to "", so save and delete show the
    ''' no-selection message until a row has been selected.
    ''' </summary>
    Private ID As String
    Dim Logic As New WorkLogic

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If TxtName.Text.Trim = "" Then
            MsgBox("用户名为空，请重新输入!", MsgBoxStyle.Information, "提示")
            Return
        End If

        If TxtRealName.Text.Trim = "" Then
            MsgBox("真实姓名为空，请重新输入!", MsgBoxStyle.Information, "提示")
            Return
        End If

        If TxtPwd.Text.Trim = "" Then
            MsgBox("密码为空，请重新输入!", MsgBoxStyle.Information, "提示")
            Return
        End If

        If TxtPwd1.Text.Trim = "" Then
            MsgBox("密码为空，请重新输入!", MsgBoxStyle.Information, "提示")
            Return
        End If

        If TxtPwd.Text.Trim <> TxtPwd1.Text.Trim Then
            MsgBox("两次输入密码必须一致，请重新输入!", MsgBoxStyle.Information, "提示")
            Return
        End If

        Dim dt As DataTable

        ' Single quotes are doubled so the name stays inside the literal, e.g. O'Neil becomes
        ' 'O''Neil'. When no row matches, dt is an empty table that still carries the 用户表 columns.
        dt = Logic.GetDataTable("select * from 用户表 where 用户名='" & TxtName.Text.Trim.Replace("'", "''") & "'")
        If dt.Rows.Count > 0 Then
            MsgBox("该用户已经存在", 0 + 0, "系统提示")
            Return
        End If

        Dim addrow As DataRow

        ' The new row takes its columns from the empty result of the duplicate check. ID is not
        ' set here.
        addrow = dt.NewRow()

        addrow("用户名") = TxtName.Text.Trim
        addrow("密码") = TxtPwd.Text.Trim
        addrow("真实姓名") = TxtRealName.Text.Trim

        dt.Rows.Add(addrow)

        ' Logic.Add receives the table whose only row is the added one.
        Logic.Add(dt)

        bindGrid()
        MsgBox("添加用户成功!", 0 + 64, "提示")

    End Sub

    Private Sub bindGrid()
        Dim strsql As String
        strsql = "select * from 用户表 where 用户名<>'admin'"
        Dim dt As DataTable
        dt = Logic.DataQuery(strsql)
        Me.DataGridView1.DataSource = dt
        ' Column 0 is hidden by index and 密码 by name. Column 1 is the one whose value the delete
        ' confirmation quotes.
        Me.DataGridView1.Columns(0).Visible = False
        Me.DataGridView1.Columns("密码").Visible = False
        Me.DataGridView1.Columns(1).Width = 300

    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        If ID = "" Then
            MsgBox("没有选中一行数据，请重新选择!", MsgBoxStyle.Information, "提示")
        ElseIf Me.TxtName.Text.Trim = "" Then
            MsgBox("用户名为空，请重新输入!", MsgBoxStyle.Information, "提示")
        ElseIf Me.TxtRealName.Text.Trim = "" Then
            MsgBox("真实姓名为空，请重新输入!", MsgBoxStyle.Information, "提示")
        ElseIf Me.TxtPwd.Text.Trim = "" Then
            MsgBox("密码为空，请重新输入!", MsgBoxStyle.Information, "提示")
        ElseIf Me.TxtPwd1.Text.Trim = "" Then
            MsgBox("密码为空，请重新输入!", MsgBoxStyle.Information, "提示")
        ElseIf Me.TxtPwd.Text.Trim <> Me.TxtPwd1.Text.Trim Then
            MsgBox("两次输入密码必须一致，请重新输入!", MsgBoxStyle.Information, "提示")
        Else
            Dim dt, dt1 As DataTable
            ' The row being edited is excluded, so saving without changing the name does not count
            ' as a duplicate. ID is inserted without quotes.
            dt1 = Logic.GetDataTable("select * from 用户表 where 用户名='" & Me.TxtName.Text.Trim.Replace("'", "''") & "' and ID<>" & ID.Trim)
            If dt1.Rows.Count > 0 Then
                MsgBox("该用户已经存在", 0 + 0, "系统提示")
                Return
            End If
            dt = Logic.GetDataTable("select * from 用户表 where ID=" & ID.Trim)
            If dt.Rows.Count > 0 Then
                dt.Rows(0)("用户名") = Me.TxtName.Text.Trim
                dt.Rows(0)("密码") = Me.TxtPwd.Text.Trim
                dt.Rows(0)("真实姓名") = Me.TxtRealName.Text.Trim
                ' The fetched row is changed in place, and Logic.Edit receives the table holding
                ' that modified row.
                Logic.Edit(dt)

                bindGrid()
                MsgBox("修改成功", 0 + 64, "提示")
            End If
        End If


    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        If ID = "" Then
            MsgBox("没有选中一行数据，请重新选择!", MsgBoxStyle.Information, "提示")
        Else
            Dim Index As Integer
            'Me.DataGridView1.CurrentCellAddress.Y得到是选中行的行号
            Index = Me.DataGridView1.CurrentCellAddress.Y
            ' CurrentCellAddress.Y is -1 when the grid has no current cell.
            If Index <> -1 Then
                ' Any answer other than OK returns without deleting.
                If MessageBox.Show("确认要删除用户名为<" & Me.DataGridView1.Rows(Index).Cells(1).Value.ToString.Trim & ">吗？", "删除确认", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.OK Then
                    Return
                End If

                Dim dt As DataTable
                dt = Logic.GetDataTable("select * from 用户表 where ID=" & ID.Trim)
                If dt.Rows.Count > 0 Then
                    ' Delete marks the row as Deleted rather than removing it, so the table passed
                    ' to Logic.Delete still holds the change.
                    dt.Rows(0).Delete()
                    Logic.Delete(dt)

                    bindGrid()
                    MsgBox("删除成功", 0 + 64, "提示")
                End If
            Else
                MsgBox("没有选中一行数据，请重新选择!", MsgBoxStyle.Information, "提示")
            End If
        End If
    End Sub

    Private Sub FrmCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Fills the grid when the form opens.
        bindGrid()
    End Sub



    Private Sub DataGridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        ' Any exception is discarded, so a failed read leaves the earlier ID and box values in
        ' place.
        Try
            Dim p As Integer
            ' With no selected row, ID and the text boxes keep their previous values.
            p = Me.DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
            If p > 0 Then
                If IsDBNull(Me.DataGridView1.SelectedRows(0).Cells("ID").Value) = False Then
                    ID = Trim(Me.DataGridView1.SelectedRows(0).Cells("ID").Value)
                    Me.TxtName.Text = Trim(Convert.ToString(Me.DataGridView1.SelectedRows(0).Cells("用户名").Value))
                    Me.TxtPwd.Text = Trim(Convert.ToString(Me.DataGridView1.SelectedRows(0).Cells("密码").Value))
                    ' The confirmation box is filled too, so an unchanged password passes the
                    ' match check on save.
                    Me.TxtPwd1.Text = Me.TxtPwd.Text
                    Me.TxtRealName.Text = Trim(Convert.ToString(Me.DataGridView1.SelectedRows(0).Cells("真实姓名").Value))
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
