Public Class FrmUserFunction
    ''' <summary>
    ''' Every query on this form goes through this one object. DataQuery is used for display
    ''' lookups, and GetDataTable, Delete and Add are used together when saving.
    ''' </summary>
    Dim Logic As New WorkLogic
    Private Sub FrmUserFunction_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The tree is built before users are bound because binding the combo's DataSource can
        ' raise SelectedIndexChanged, and that handler checks tree nodes by FunctionID.
        Call InitTree()
        Call InitUser()
    End Sub
    Private Sub InitUser()
        Dim sql As String = "select * from 用户表 where 用户名<>'admin' "
        Dim dt As DataTable = Logic.DataQuery(sql)
        ' With no rows the combo stays unbound, so SelectedValue stays Nothing and BtnOK_Click
        ' exits early.
        If dt.Rows.Count > 0 Then
            CmbUser.DisplayMember = "用户名"
            CmbUser.ValueMember = "ID"
            CmbUser.DataSource = dt
        End If
    End Sub
    Private Sub InitTree()
        TreeView1.Nodes.Clear()
        Dim fnode As New TreeNode
        fnode.Text = "权限列表"
        fnode.Name = "admin"
        TreeView1.Nodes.Add(fnode)

        Dim sql As String = "select * from Function order by FunctionID asc"
        Dim dt As DataTable = Logic.DataQuery(sql)
        If dt.Rows.Count > 0 Then
            For Each row As DataRow In dt.Rows
                Dim node As New TreeNode
                node.Text = row("FunctionName").ToString.Trim
                ' The node Name holds the trimmed FunctionID, which ChkTree matches against and
                ' BtnOK_Click saves.
                node.Name = row("FunctionID").ToString.Trim
                fnode.Nodes.Add(node)
            Next
        End If
        TreeView1.ExpandAll()
    End Sub

    Private Sub CmbUser_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbUser.SelectedIndexChanged
        If CmbUser.Text.Trim <> "" Then
            Call ChkTree()
            Call BindData()
        End If
    End Sub
    Private Sub ChkTree()
        Dim ID As String = ""
        ' Child checks are cleared first so that features of the previously selected user do not
        ' stay checked.
        For Each fnode As TreeNode In TreeView1.Nodes
            For Each node As TreeNode In fnode.Nodes
                node.Checked = False
            Next
        Next
        Dim sql As String = "select * from UserFunction where UserID='" & CmbUser.SelectedValue & "'"
        Dim dtt As DataTable = Logic.DataQuery(sql)
        For Each row As DataRow In dtt.Rows
            ID = row("functionID").ToString.Trim
            For Each fnode As TreeNode In TreeView1.Nodes
                For Each node As TreeNode In fnode.Nodes
                    ' Exit For leaves only the inner loop, so each saved row checks at most one
                    ' node per root.
                    If node.Name = ID.Trim Then
                        node.Checked = True
                        Exit For
                    End If
                Next
            Next
        Next
    End Sub
    Private Sub BindData()
        Dim sql As String = "select * from UserFunction where UserID='" & CmbUser.SelectedValue & "'"
        Dim dt As DataTable = Logic.DataQuery(sql)
        For Each row As DataRow In dt.Rows
            ' Each ID is replaced by its display name through one query per row; an ID with no
            ' match becomes an empty string.
            row("UserID") = SelUserName(row("UserID")).Trim
            row("FunctionID") = SelFunName(row("FunctionID")).Trim
        Next
        ' Columns are renamed by position, which relies on column 1 being UserID and column 2
        ' FunctionID, with column 0 hidden below.
        dt.Columns(1).ColumnName = "用户名"
        dt.Columns(2).ColumnName = "权限"
        DataGridView1.DataSource = dt
        DataGridView1.Columns(0).Visible = False
    End Sub

    Private Function SelUserName(ByVal UserID As String) As String
        ' The ID is concatenated without quotes, unlike the quoted UserID in the UserFunction
        ' queries.
        Dim sql As String = "select * from 用户表 where ID=" & UserID.Trim
        Dim dt As DataTable = Logic.DataQuery(sql)
        If dt.Rows.Count > 0 Then
            Return dt.Rows(0)("用户名").ToString.Trim
        Else
            Return ""
        End If
    End Function

    Private Function SelFunName(ByVal FunID As String) As String
        Dim sql As String = "select * from Function where functionID=" & FunID.Trim
        Dim dt As DataTable = Logic.DataQuery(sql)
        If dt.Rows.Count > 0 Then
            Return dt.Rows(0)("FunctionName").ToString.Trim
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Replaces the user's saved set with the checked features. When nothing is checked, all of
    ''' the user's rows are deleted and none are added.
    ''' </summary>
    Private Sub BtnOK_Click(sender As System.Object, e As System.EventArgs) Handles BtnOK.Click
        ' Checked IDs are joined with commas, so nodes 2 and 5 give "2,5,".
        Dim MyValue As String = ""
        If CmbUser.SelectedValue Is Nothing Then Exit Sub
        ' InitTree adds a single root, so this body runs once.
        For Each fnode As TreeNode In TreeView1.Nodes
            For Each node As TreeNode In fnode.Nodes
                If node.Checked = True Then
                    MyValue = MyValue & node.Name.Trim & ","
                End If
            Next
            Dim sql As String = "select * from UserFunction where UserID='" & CmbUser.SelectedValue.ToString.Trim & "'"
            Dim dt As DataTable = Logic.GetDataTable(sql)
            If dt.Rows.Count > 0 Then
                ' The user's existing rows are marked deleted, and the same table is then handed
                ' to Logic.Delete.
                For i As Integer = dt.Rows.Count - 1 To 0 Step -1
                    dt.Rows(i).Delete()
                Next
                Logic.Delete(dt)
            End If
            If MyValue <> "" Then
                ' Mid drops the trailing comma, so "2,5," becomes "2,5", and Split yields two IDs.
                MyValue = Mid(MyValue, 1, MyValue.Length - 1)
                Dim array() As String = MyValue.Split(",")
                If array.Length > 0 Then
                    For Each mvalue As String In array
                        ' New rows come from dt so they have the UserFunction columns.
                        Dim dr As DataRow = dt.NewRow
                        dr("UserID") = CmbUser.SelectedValue.ToString.Trim
                        dr("functionID") = mvalue
                        dt.Rows.Add(dr)
                    Next
                    Logic.Add(dt)
                End If
            End If
        Next
        ' The grid is reloaded from the database so it shows the set just saved.
        Call BindData()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
