' Provides data access over an Access database through the Jet OLE DB provider, with a shared
' adapter and DataSet used for query-then-save round trips. GetDataTable sets Da from a SELECT and
' fills the shared Ds. Add, Delete, Edit and AddEdit then build commands from that same Da, so
' GetDataTable must run first with the query whose table is being saved. GetDataTable1 and Edit1
' form the same pair over Da1. writeLog, DataQuery, EditNull and Editprocedure work on their own
' connections or adapters. Any failure is rethrown as a plain Exception carrying only the original
' message.
Imports DLT645规约电能表抄表模拟软件.ClsGlobal
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Configuration

Public Class WorkLogic
    Protected ConStr As String '连接字符串
    Protected Da As OleDbDataAdapter
    Protected Da1 As OleDbDataAdapter
    ''' <summary>
    ''' Shared by GetDataTable, GetDataTable1, the save methods and EditNull, so each call replaces
    ''' the rows that an earlier call returned.
    ''' </summary>
    Protected Ds As New DataSet
    Public serverIp As String = System.Configuration.ConfigurationSettings.AppSettings("ServerIp")
    ''' <summary>
    ''' Read from application settings when the object is created; the string setting is converted
    ''' implicitly to Integer.
    ''' </summary>
    Public portNum As Integer = System.Configuration.ConfigurationSettings.AppSettings("ServerPortNum")
    '初始化连接字符串
    Public Sub New()
        ' The database file is expected at Data\Data.mdb beneath the folder the application
        ' started from.
        ConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Data\Data.mdb;Persist Security Info=True"
    End Sub
    Public Overridable Function GetDataTable(ByVal SelectCmd As String) As DataTable
        Try
            ' Reset drops all tables and their columns, so each new query builds its schema from
            ' scratch rather than merging into the previous result.
            Ds.Reset()
            Da = New OleDbDataAdapter(SelectCmd, ConStr)
            Da.Fill(Ds)
            If Ds.Tables.Count <> 0 Then
                Return Ds.Tables(0)
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Works on its own adapter and DataSet, so writing a log entry never disturbs the shared Da
    ''' and Ds. It returns True once the row is stored.
    ''' </summary>
    Public Function writeLog(ByVal userId As Integer, ByVal userName As String, ByVal RealName As String, ByVal departName As String, ByVal page As String, ByVal doevent As String) As Boolean
        Dim ds As New DataSet
        Dim da As OleDbDataAdapter
        Dim cb As OleDbCommandBuilder
        Try
            ' The whole sysLog table is loaded only to get its schema for NewRow; the command
            ' builder then generates the INSERT from this SELECT.
            da = New OleDbDataAdapter("select * from sysLog ", ConStr)
            cb = New OleDbCommandBuilder(da)
            da.Fill(ds, "sy_log")
            Dim mycell As DataRow = ds.Tables("sy_log").NewRow
            mycell.Item("userId") = userId
            mycell.Item("userName") = Trim(userName)
            mycell.Item("RealName") = Trim(RealName)
            mycell.Item("departName") = Trim(departName)
            mycell.Item("page") = Trim(page)
            mycell.Item("event") = Trim(doevent)
            mycell.Item("dtime") = Now
            ds.Tables("sy_log").Rows.Add(mycell)
            If ds.HasChanges(DataRowState.Added) Then
                da.Update(ds, "sy_log")
            End If
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            da.Dispose()
            ds.Dispose()
            cb.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Stores one row in 异常表 with the source name, the error text and the current time as a string.
    ''' </summary>
    Public Overridable Function errMsg(ByVal str As String, ByVal err As String)
        Try
            Dim strc As String
            ' Fetches at most one row, mainly for the table's columns. It also points Da at 异常表
            ' for the Add call below.
            strc = "select top 1 * from 异常表 order by 序号 desc"
            Dim table As DataTable
            table = GetDataTable(strc)
            Dim cell As DataRow
            cell = table.NewRow()
            cell.Item("表") = str
            cell.Item("异常信息") = err
            cell.Item("当前时间") = Now().ToString()
            table.Rows.Add(cell)
            ' Add inserts the new row through Da and then refills Ds with this same top-1 query.
            Add(table)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    '查询唯一命令
    Public Overridable Function GetDataTable1(ByVal SelectCmd As String) As DataTable
        Try
            ' Clear only removes rows and keeps existing tables and columns, unlike the Reset in
            ' GetDataTable.
            Ds.Clear()
            Da1 = New OleDbDataAdapter(SelectCmd, ConStr)
            Da1.Fill(Ds)
            If Ds.Tables.Count <> 0 Then
                Return Ds.Tables(0)
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
    '增加
    Public Overridable Function Add(ByVal DTable As DataTable) As DataTable
        ' The builder derives INSERT, UPDATE and DELETE commands from Da's current SelectCommand,
        ' which is the last query run by GetDataTable or EditNull.
        Dim Cb As New OleDbCommandBuilder(Da)
        Dim ChangeTable As DataTable
        Try
            ' GetChanges returns Nothing when no row is in the Added state; the method then
            ' returns Nothing and leaves Ds untouched.
            ChangeTable = DTable.GetChanges(DataRowState.Added)
            If ChangeTable Is Nothing Then
            Else
                If ChangeTable.Rows.Count <> 0 Then
                    Da.Update(ChangeTable)
                End If
                ' After saving, the original query is rerun so the caller receives a fresh table
                ' that includes values the database filled in.
                Ds.Clear()
                Da.Fill(Ds)
                If Ds.Tables.Count <> 0 Then
                    Return Ds.Tables(0)
                End If
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            Cb.Dispose()
        End Try
    End Function
    '删除
    Public Overridable Function Delete(ByVal DTable As DataTable) As DataTable
        Dim Cb As New OleDbCommandBuilder(Da)
        Dim ChangeTable As DataTable
        Try
            ' Deleted rows keep their original values, which the builder's DELETE command uses to
            ' find the stored rows.
            ChangeTable = DTable.GetChanges(DataRowState.Deleted)
            If ChangeTable Is Nothing Then
            Else
                If ChangeTable.Rows.Count <> 0 Then
                    Da.Update(ChangeTable)
                End If
                Ds.Clear()
                Da.Fill(Ds)
                If Ds.Tables.Count <> 0 Then
                    Return Ds.Tables(0)
                End If
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            Cb.Dispose()
        End Try
    End Function
    '修改
    Public Overridable Function Edit(ByVal DTable As DataTable) As DataTable
        Dim Cb As New OleDbCommandBuilder(Da)
        Dim ChangeTable As DataTable
        Try
            ChangeTable = DTable.GetChanges(DataRowState.Modified)
            If ChangeTable Is Nothing Then
            Else
                If ChangeTable.Rows.Count <> 0 Then
                    Da.Update(ChangeTable)
                End If
                Ds.Clear()
                Da.Fill(Ds)
                If Ds.Tables.Count <> 0 Then
                    Return Ds.Tables(0)
                End If
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            Cb.Dispose()
        End Try
    End Function
    '添加、修改
    Public Overridable Function AddEdit(ByVal DTable As DataTable) As DataTable
        Dim Cb As New OleDbCommandBuilder(Da)
        Dim ChangeTable As DataTable
        Try
            ' The combined flags collect new and changed rows together, so one Update issues both
            ' INSERT and UPDATE commands.
            ChangeTable = DTable.GetChanges(DataRowState.Added Or DataRowState.Modified)
            If ChangeTable Is Nothing Then
            Else
                If ChangeTable.Rows.Count <> 0 Then
                    Da.Update(ChangeTable)
                End If
                Ds.Clear()
                Da.Fill(Ds)
                If Ds.Tables.Count <> 0 Then
                    Return Ds.Tables(0)
                End If
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            Cb.Dispose()
        End Try
    End Function
    '修改1
    Public Overridable Function Edit1(ByVal DTable As DataTable) As DataTable
        ' Uses Da1, so it saves tables obtained from GetDataTable1, not from GetDataTable.
        Dim Cb As New OleDbCommandBuilder(Da1)
        Dim ChangeTable As DataTable
        Try
            ChangeTable = DTable.GetChanges(DataRowState.Modified)
            If ChangeTable Is Nothing Then
            Else
                If ChangeTable.Rows.Count <> 0 Then
                    Da1.Update(ChangeTable)
                End If
                Ds.Clear()
                Da1.Fill(Ds)
                If Ds.Tables.Count <> 0 Then
                    Return Ds.Tables(0)
                End If
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            Cb.Dispose()
        End Try
    End Function
    '查询
    Public Overridable Function DataQuery(ByVal SelectCmd As String) As DataTable
        ' These locals shadow the shared fields, so a plain query leaves Da and Ds as they were
        ' for a pending save.
        Dim Da As OleDbDataAdapter
        Dim Ds As New DataSet
        Try
            Da = New OleDbDataAdapter(SelectCmd, ConStr)
            Da.Fill(Ds)
            If Ds.Tables.Count <> 0 Then
                Return Ds.Tables(0)
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            Da.Dispose()
            Ds.Dispose()
        End Try
    End Function
    '查询或修改为null
    Public Overridable Function EditNull(ByVal SelectCmd As String, UpdateCmd As String) As DataTable
        Dim cn As New OleDbConnection(ConStr)
        cn.Open()
        Dim cm As New OleDbCommand(UpdateCmd, cn)
        Try
            ' The update runs on its own connection before the select, so the returned table
            ' already reflects the change.
            cm.ExecuteNonQuery()
            Dim table As DataTable
            ' This also replaces Da, so a later Add or Edit saves against SelectCmd.
            table = GetDataTable(SelectCmd)
            If Ds.Tables.Count <> 0 Then
                Return table
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            cn.Dispose()
        End Try
    End Function
    Public Function Editprocedure(ByVal procname As String, mytable As DataTable) As Boolean
        Dim cn As New OleDbConnection(ConStr)
        Dim cm As New OleDbCommand(procname, cn)
        cm.CommandType = CommandType.StoredProcedure
        Dim i As Integer
        cn.Open()
        Try
            If mytable.Columns.Count > 0 Then
                Dim errpar As OleDbParameter
                ' This is placed before the inputs; any non-zero return value from the procedure is
                ' reported as False.
                errpar = cm.Parameters.Add("interror", OleDbType.Integer)
                errpar.Direction = ParameterDirection.ReturnValue
                ' Only the first row of mytable is used. Each column becomes one input in column
                ' order, for example columns A and B yield @A and @B after the return slot. A
                ' table with columns but no rows fails on Rows(0) and surfaces as an exception.
                For i = 0 To mytable.Columns.Count - 1
                    Dim str As String
                    str = "@" + mytable.Columns(i).ColumnName()
                    cm.Parameters.Add(str, mytable.Rows(0)(i))
                Next
                cm.ExecuteNonQuery()
                ' The return value is only available after ExecuteNonQuery has completed.
                If errpar.Value <> 0 Then
                    Return False
                End If
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            cn.Dispose()
        End Try
    End Function
End Class
