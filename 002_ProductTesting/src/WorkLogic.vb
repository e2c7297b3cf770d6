' Runs SQL text and table changes against the data.mdb file in the application's startup folder
' over OLE DB. Most reads go through the shared Ds. GetDataTable and GetDataTable1 fill it and
' also store the adapter, Da or Da1, that Add, Delete and Edit, or Edit1, later hand to a command
' builder. So one of those reads must run first on the same instance. Any later call that refills
' Ds empties the table an earlier call returned. DataQuery and DataQueryDatalist use their own
' adapter and DataSet, and GetRecordCount, EditNull and Editprocedure open their own connection.
Imports System.Data.OleDb
Imports System.Data
Imports System.Math

''' <summary>
''' 本程序数据访问实现类
''' </summary>
''' <remarks></remarks>
Public Class WorkLogic
    ''' <summary>
    ''' The database path is built from Application.StartupPath with surrounding spaces trimmed, so
    ''' the file must sit beside the executable.
    ''' </summary>
    Protected Constr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source=" + Application.StartupPath.Trim + "\data.mdb"
    ''' <summary>
    ''' Set by GetDataTable. Add, Delete and Edit derive their insert, delete and update commands
    ''' from its select text.
    ''' </summary>
    Protected Da As OleDbDataAdapter
    Protected Da1 As OleDbDataAdapter
    ''' <summary>
    ''' Each table returned by GetDataTable, GetDataTable1, Add, Delete, Edit, Edit1 and EditNull is
    ''' Tables(0) of this one DataSet, so a later call on the instance wipes and reloads it.
    ''' </summary>
    Protected Ds As New DataSet

    '返回记录总数
    Public Function GetRecordCount(ByVal oledb As String) As Integer
        Dim Con As New OleDb.OleDbConnection(Constr)
        Dim Cmd As OleDb.OleDbCommand
        Con.Open()
        Cmd = Con.CreateCommand
        Cmd.CommandText = oledb
        Try
            ' ExecuteScalar yields the first column of the first row, converted implicitly to
            ' Integer, so the query should produce a single value such as a COUNT.
            Return Cmd.ExecuteScalar
        Finally
            Con.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' 根据查询命令返回DataTable结构
    ''' </summary>
    ''' <param name="SelectCmd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function GetDataTable(ByVal SelectCmd As String) As DataTable
        Try
            ' Clear removes rows but keeps the table, so Fill reloads into the same DataTable
            ' object that earlier callers still hold.
            Ds.Clear()
            Da = New OleDbDataAdapter(SelectCmd, Constr)
            Da.Fill(Ds)
            ' A non-zero table count reads as True. When the command returns no result set, the
            ' function ends without Return and gives Nothing.
            If Ds.Tables.Count Then
                Return Ds.Tables(0)
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    Public Overridable Function GetDataTable1(ByVal SelectCmd As String) As DataTable
        Try
            Ds.Clear()
            Da1 = New OleDbDataAdapter(SelectCmd, Constr)
            Da1.Fill(Ds)
            If Ds.Tables.Count Then
                Return Ds.Tables(0)
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    '使用以下带arti...的Add，Delete,Edit方法，
    '必须首先修改数据表的主键，
    '具体实现方法是：DTable.PrimaryKey = New DataColumn() {DTable.Columns("ID")}
    '另外若要实现自动返回刚插入的id注意修改数据表的主键属性列(identity)为自动增量。
    '数据添加,返回DataTable结构
    Public Overridable Function Add(ByVal DTable As DataTable) As DataTable
        Dim Dc As DataTable
        ' The builder reads Da's select, which must return a primary key or unique column, to
        ' generate the insert command. Da is Nothing until GetDataTable has run.
        Dim cb As New OleDbCommandBuilder(Da)
        Try
            Using cb
                Dc = DTable.GetChanges(DataRowState.Added)
                If Dc Is Nothing Then Return Nothing
                If Dc.Rows.Count Then Da.Update(Dc)
                ' Refilling with the same select reloads the stored rows, including identity
                ' values the database just assigned. If DTable is the table GetDataTable returned,
                ' its pending rows are replaced by this reload.
                Ds.Clear()
                Da.Fill(Ds)
                If Ds.Tables.Count Then
                    Return Ds.Tables(0)
                End If
            End Using
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    '数据删除，返回DataTable结构
    Public Overridable Function Delete(ByVal DTable As DataTable) As DataTable
        Dim Dc As DataTable
        Dim cb As New OleDbCommandBuilder(Da)
        Try
            Using cb
                Dc = DTable.GetChanges(DataRowState.Deleted)
                If Dc Is Nothing Then Return Nothing
                If Dc.Rows.Count Then Da.Update(Dc)
                Ds.Clear()
                Da.Fill(Ds)
                If Ds.Tables.Count Then
                    Return Ds.Tables(0)
                End If
            End Using
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    '数据修改,返回DataTable结构
    Public Overridable Function Edit(ByVal DTable As DataTable) As DataTable
        Dim Dc As DataTable
        Dim cb As New OleDbCommandBuilder(Da)
        Try
            Using cb
                Dc = DTable.GetChanges(DataRowState.Modified)
                If Dc Is Nothing Then Return Nothing
                If Dc.Rows.Count Then Da.Update(Dc)
                Ds.Clear()
                Da.Fill(Ds)
                If Ds.Tables.Count Then
                    Return Ds.Tables(0)
                End If
            End Using
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    '数据修改,返回DataTable结构
    Public Overridable Function Edit1(ByVal DTable As DataTable) As DataTable
        Dim Dc As DataTable
        Dim cb As New OleDbCommandBuilder(Da1)
        Try
            Using cb
                Dc = DTable.GetChanges(DataRowState.Modified)
                If Dc Is Nothing Then Return Nothing
                If Dc.Rows.Count Then Da1.Update(Dc)
                Ds.Clear()
                Da1.Fill(Ds)
                If Ds.Tables.Count Then
                    Return Ds.Tables(0)
                End If
            End Using
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function


    '通用信息查询,SelectCmd为传入的查询SQL语句,返回DataTable结构
    Public Overridable Function DataQuery(ByVal SelectCmd As String) As DataTable
        Dim MDa As OleDbDataAdapter
        Dim MDs As New DataSet
        Try
            MDa = New OleDbDataAdapter(SelectCmd, Constr)
            MDa.SelectCommand.CommandTimeout = 120
            MDa.Fill(MDs)
            If MDs.Tables.Count Then
                Return MDs.Tables(0)
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            MDa.Dispose()
            MDs.Dispose()
        End Try
    End Function

    Public Overridable Function EditNull(ByVal SelectCmd As String, ByVal UpdateCmd As String) As DataTable
        Dim Con As New OleDb.OleDbConnection(Constr)
        Dim Cmd As OleDb.OleDbCommand
        Con.Open()
        Cmd = New OleDb.OleDbCommand(UpdateCmd, Con)
        Try
            ' The update runs and commits on this connection before GetDataTable reads through its
            ' own adapter. That read also replaces Da and Ds, so later Add, Delete or Edit calls
            ' work against SelectCmd.
            Cmd.ExecuteNonQuery()
            Dim dbres As DataTable = GetDataTable(SelectCmd)
            If Ds.Tables.Count Then
                Return dbres
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            Con.Dispose()
        End Try
    End Function

    Public Function Editprocedure(ByVal procname As String, ByVal mytable As DataTable) As Boolean '存储过程
        Dim Con As New OleDb.OleDbConnection(Constr)
        Dim Cmd As OleDb.OleDbCommand
        Dim X As Integer
        Cmd = New OleDb.OleDbCommand(procname, Con)
        Cmd.CommandType = CommandType.StoredProcedure
        Con.Open()
        Dim Errcode As OleDb.OleDbParameter
        Try
            If mytable.Columns.Count > 0 Then
                ' The return-value parameter is added first. OLE DB binds parameters by position,
                ' so the table's column order must match the procedure's parameter order, and the
                ' "@" names are only labels.
                Errcode = Cmd.Parameters.Add("interror", OleDbType.Integer)
                Errcode.Direction = ParameterDirection.ReturnValue
                For X = 0 To mytable.Columns.Count - 1
                    Cmd.Parameters.Add("@" + mytable.Columns(X).ColumnName, mytable.Rows(0)(X))
                Next
                Cmd.ExecuteNonQuery()
                If Not Errcode.Value = 0 Then Return False
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            Con.Dispose()
        End Try
    End Function

    '分页显示
    Public Function DataQueryDatalist(ByVal oledbStr As String, ByVal TableName As String, ByVal pageSize As Integer, ByVal curpage As Integer) As DataTable
        Dim startRecord As Integer
        Dim ds As New DataSet
        ' The page number counts from zero. With pageSize 20 and curpage 2, startRecord is 40, so
        ' rows 41 to 60 are loaded, and a page past the end yields fewer rows or none.
        startRecord = curpage * pageSize
        Dim da As OleDbDataAdapter
        Try
            da = New OleDbDataAdapter(oledbStr, Constr)
            da.Fill(ds, startRecord, pageSize, TableName)
            If ds.Tables.Count Then
                Return ds.Tables(0)
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            da.Dispose()
            ds.Dispose()
        End Try
    End Function

End Class
