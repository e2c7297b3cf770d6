' Provides the same data operations as WorkLogic, pointed at LocalData.ConstrTest, plus commands
' that create tables and test whether one exists. CreateTable and CmdExecute run on LocalData.con
' without opening or closing it, so it must already be open. The other methods build connections
' from LocalData.ConstrTest. As in WorkLogic, GetDataTable and GetDataTable1 set Da or Da1 and
' fill the shared Ds, which Add, Delete, Edit and Edit1 then write through and reload.
Imports System.Data.OleDb
Imports System.Data
Public Class WorkLogicTest

    ''' <summary>
    ''' Adapter from the last GetDataTable call on this instance, required by Add, Delete and Edit.
    ''' </summary>
    Protected Da As OleDbDataAdapter
    Protected Da1 As OleDbDataAdapter
    ''' <summary>
    ''' Shared by every table-returning method here except DataQuery and DataQueryDatalist, and
    ''' cleared by each of them.
    ''' </summary>
    Protected Ds As New DataSet
    ''' <summary>
    ''' 创建数据表
    ''' </summary>
    ''' <param name="TableName">数据表名</param>
    ''' <param name="PColName">主键列</param>
    ''' <param name="IsPrimaryKey">是否为主键列，只有设True才能在PColName设主键，设False需将主键加进ColNameStr中</param>
    ''' <param name="ColNameStr">列名,varchar(30)类型,以逗号分隔</param>
    ''' <returns>-1 成功</returns>
    ''' <remarks></remarks>
    Public Function CreateTable(ByVal TableName As String, ByVal PColName As String, ByVal IsPrimaryKey As Boolean, ByVal ColNameStr As String) As Integer
        Dim Cmd As OleDb.OleDbCommand
        Dim X As Integer
        Dim CmdText As String
        Dim AllColArr() As String
        Try
            ' The command is created on the shared LocalData.con, which this method neither opens
            ' nor disposes.
            Cmd = LocalData.con.CreateCommand
            ' DDL is built piece by piece. For example, TableName "T1", PColName "Code",
            ' IsPrimaryKey True and ColNameStr "A, B" give Create Table T1(Code VarChar(30) NOT
            ' NULL Primary key,A varchar(30) NULL,B varchar(30) NULL).
            CmdText = "Create Table " & TableName & "(" & PColName.Trim & " VarChar(30) NOT NULL "
            If IsPrimaryKey Then
                CmdText = CmdText + "Primary key"
            End If
            ' An empty ColNameStr leaves only the first column. Other names are trimmed but
            ' otherwise inserted into the text as given.
            If ColNameStr.Length > 0 Then

                AllColArr = ColNameStr.Split(",")

                If AllColArr.Length > 0 Then

                    For X = 0 To AllColArr.Length - 1

                        CmdText = CmdText & "," & AllColArr(X).Trim & " varchar(30) NULL"

                    Next
                End If
            End If
            CmdText = CmdText & ")"

            Cmd.CommandText = CmdText
            Return Cmd.ExecuteScalar

        Catch ex As Exception

            Throw New Exception(ex.Message)

        End Try

    End Function

    '通用信息查询,判断数据表是否存在
    Public Overridable Function SelectTableName(ByVal SelectCmd As String) As Boolean
        Dim MDa As OleDbDataAdapter
        Dim MDs As New DataSet
        Try
            ' Only row presence decides the answer, so SelectCmd should return rows exactly when
            ' the table exists. A query with no result set ends without Return and yields False.
            MDa = New OleDbDataAdapter(SelectCmd, LocalData.ConstrTest)
            MDa.SelectCommand.CommandTimeout = 120
            MDa.Fill(MDs)
            If MDs.Tables.Count Then
                If MDs.Tables(0).Rows.Count > 0 Then Return True Else Return False
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            MDa.Dispose()
            MDs.Dispose()
        End Try
    End Function

    Public Function CmdExecute(ByVal selectCmd As String) As Integer
        Try
            Dim MCmd As OleDb.OleDbCommand
            ' Runs any statement on LocalData.con and converts the first column of its first row
            ' to Integer.
            MCmd = LocalData.con.CreateCommand
            MCmd.CommandText = selectCmd
            Return MCmd.ExecuteScalar
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    '返回记录总数
    Public Function GetRecordCount(ByVal oledb As String) As Integer
        Dim Con As New OleDb.OleDbConnection(LocalData.ConstrTest)
        Dim Cmd As OleDb.OleDbCommand
        Con.Open()
        Try
            Cmd = Con.CreateCommand
            Cmd.CommandText = oledb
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
            Ds.Clear()
            Da = New OleDbDataAdapter(SelectCmd, LocalData.ConstrTest)
            Da.Fill(Ds)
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
            Da1 = New OleDbDataAdapter(SelectCmd, LocalData.ConstrTest)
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
        ' Da must come from an earlier GetDataTable on this instance. The builder reads its
        ' select, which has to include a primary key, to generate the insert.
        Dim cb As New OleDbCommandBuilder(Da)
        Try
            Using cb
                Dc = DTable.GetChanges(DataRowState.Added)
                If Dc Is Nothing Then Return Nothing
                ' Only the copied added rows are written, so DTable's own rows stay marked Added.
                ' The exception is when DTable is Ds's table, which the Clear below empties before
                ' reloading stored rows with their new identity values.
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

    '数据删除，返回DataTable结构
    Public Overridable Function Delete(ByVal DTable As DataTable) As DataTable
        Dim Dc As DataTable
        Dim cb As New OleDbCommandBuilder(Da)
        Try
            Using cb
                ' Only rows marked Deleted are sent. Rows taken out with Rows.Remove are detached
                ' and never reach the database.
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
                ' The generated update matches each row on its original values. If the stored row
                ' changed since it was loaded, Update throws a concurrency error, which is
                ' rethrown as a plain Exception.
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
        ' Pairs with GetDataTable1, yet refills the shared Ds, replacing whatever GetDataTable
        ' returned.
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
            MDa = New OleDbDataAdapter(SelectCmd, LocalData.ConstrTest)
            ' Allows 120 seconds. The result lives in a private DataSet, so later calls that clear
            ' Ds leave it untouched.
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
        Dim Con As New OleDb.OleDbConnection(LocalData.ConstrTest)
        Dim Cmd As OleDb.OleDbCommand
        Con.Open()
        Cmd = New OleDb.OleDbCommand(UpdateCmd, Con)
        Try
            Cmd.ExecuteNonQuery()
            ' GetDataTable replaces Da and Ds here, so after this call Add, Delete and Edit work
            ' against SelectCmd.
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
        Dim Con As New OleDb.OleDbConnection(LocalData.ConstrTest)
        Dim Cmd As OleDb.OleDbCommand
        Dim X As Integer
        Cmd = New OleDb.OleDbCommand(procname, Con)
        Cmd.CommandType = CommandType.StoredProcedure
        Con.Open()
        Dim Errcode As OleDb.OleDbParameter
        Try
            If mytable.Columns.Count > 0 Then
                Errcode = Cmd.Parameters.Add("interror", OleDbType.Integer)
                Errcode.Direction = ParameterDirection.ReturnValue
                ' Values are taken from row 0 only, and a table with columns but no rows fails
                ' here. After the return value, the columns must follow the procedure's parameter
                ' order.
                For X = 0 To mytable.Columns.Count - 1
                    Cmd.Parameters.Add("@" + mytable.Columns(X).ColumnName, mytable.Rows(0)(X))
                Next
                Cmd.ExecuteNonQuery()
                ' Returns True only when the procedure returns 0. A table without columns gives
                ' False without calling it.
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
        ' With pageSize 10, curpage 0 loads rows 1 to 10 and curpage 3 loads rows 31 to 40. This
        ' multiplication runs outside the Try, so an overflow surfaces as an OverflowException.
        startRecord = curpage * pageSize
        Dim da As OleDbDataAdapter
        Try
            da = New OleDbDataAdapter(oledbStr, LocalData.ConstrTest)
            ' TableName only names the created table. The adapter still reads through the skipped
            ' rows before keeping pageSize of them.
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
