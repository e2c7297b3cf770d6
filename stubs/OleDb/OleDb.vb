' Stand-in for Jet / System.Data.OleDb (the Microsoft.Jet.OLEDB.4.0 provider and its .mdb files).
' Mono's OleDb throws NotImplementedException and Jet has no host here, so these classes, declared
' under System.Data.OleDb in the program's own sources (where they take precedence over System.Data's),
' hand every call on to SQLite through Mono.Data.Sqlite. They hold only the members that the two
' programs call.
' - "Data Source=...\xxx.mdb" in the connection string names the SQLite file ("\" read as "/").
'   When that file is missing, or older than the "xxx.sql" beside it, it is made from that SQL.
' - The given SQL stays; where Access syntax has no SQLite meaning, Jet's meaning is given here:
'   index names are per table in Access and database-wide in SQLite, so "CREATE INDEX i ON t" makes
'   the index "t_i"; Left(x,n) is substr(x,1,n), compared as text with a number as Jet does.
'   (MSysObjects, Jet's list of tables, is a view in the schema of the file that asks for it.)
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
    End Enum

    Friend Module Jet
        Private ReadOnly MakeLock As New Object

        ''' <summary>The SQLite connection string for a Jet one; makes the file from its .sql when needed.</summary>
        Function SqliteConnStr(ByVal jetConnStr As String) As String
            Dim file As String = ""
            For Each part As String In jetConnStr.Split(";"c)
                Dim kv() As String = part.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim.ToLower = "data source" Then file = kv(1).Trim.Replace("\", "/")
            Next
            Dim sql As String = Path.ChangeExtension(file, ".sql")
            SyncLock MakeLock
                If System.IO.File.Exists(sql) AndAlso (Not System.IO.File.Exists(file) OrElse System.IO.File.GetLastWriteTimeUtc(file) < System.IO.File.GetLastWriteTimeUtc(sql)) Then
                    Dim tmp As String = file & ".new"
                    If System.IO.File.Exists(tmp) Then System.IO.File.Delete(tmp)
                    Using c As New SqliteConnection("Data Source=" & tmp & ";Version=3")
                        c.Open()
                        Using cmd As New SqliteCommand(System.IO.File.ReadAllText(sql), c)
                            cmd.ExecuteNonQuery()
                        End Using
                    End Using
                    If System.IO.File.Exists(file) Then System.IO.File.Delete(file)
                    System.IO.File.Move(tmp, file)
                End If
            End SyncLock
            ' As Jet, a missing database file is an error, not a new empty file.
            Return "Data Source=" & file & ";Version=3;FailIfMissing=True"
        End Function

        ''' <summary>Gives the Access syntax the programs send its SQLite meaning.</summary>
        Function Sql(ByVal text As String) As String
            If text Is Nothing Then Return text
            text = Regex.Replace(text, "^(\s*CREATE\s+(?:UNIQUE\s+)?INDEX\s+)(\S+)(\s+ON\s+)([^\s(]+)", "$1[$4_$2]$3$4", RegexOptions.IgnoreCase)
            ' Jet takes column names that begin with a digit (1路电压); SQLite takes them quoted.
            If Regex.IsMatch(text, "^\s*CREATE\s+TABLE\b", RegexOptions.IgnoreCase) Then text = Regex.Replace(text, "([(,]\s*)(\d[^\s,()\[\]]*)(?=\s+\w)", "$1[$2]")
            text = Regex.Replace(text, "\bleft\s*\(([^,()]+),\s*(\d+)\s*\)\s*(=|<>)\s*(\d+)\b", "substr($1,1,$2)$3'$4'", RegexOptions.IgnoreCase)
            text = Regex.Replace(text, "\bleft\s*\(([^,()]+),", "substr($1,1,", RegexOptions.IgnoreCase)
            Return text
        End Function
    End Module

    Public Class OleDbConnection
        Implements IDisposable
        Friend Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Inner = New SqliteConnection(Jet.SqliteConnStr(connectionString))
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Friend Inner As SqliteCommand
        Private ReadOnly mParameters As OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Inner = New SqliteCommand(Jet.Sql(cmdText), connection.Inner)
            mParameters = New OleDbParameterCollection(Inner)
        End Sub

        Public Property CommandText As String
            Get
                Return Inner.CommandText
            End Get
            Set(ByVal value As String)
                Inner.CommandText = Jet.Sql(value)
            End Set
        End Property

        ''' <summary>SQLite has no stored procedures: the type is kept, the text runs as SQL.</summary>
        Public Property CommandType As CommandType = CommandType.Text

        Public Property CommandTimeout As Integer
            Get
                Return Inner.CommandTimeout
            End Get
            Set(ByVal value As Integer)
                Inner.CommandTimeout = value
            End Set
        End Property

        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return mParameters
            End Get
        End Property

        Public Function ExecuteScalar() As Object
            Return Inner.ExecuteScalar()
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbParameter
        Friend Inner As SqliteParameter

        Public Property Direction As ParameterDirection
            Get
                Return Inner.Direction
            End Get
            Set(ByVal value As ParameterDirection)
                Inner.Direction = value
            End Set
        End Property

        Public Property Value As Object
            Get
                Return Inner.Value
            End Get
            Set(ByVal value As Object)
                Inner.Value = value
            End Set
        End Property
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly Cmd As SqliteCommand

        Friend Sub New(ByVal cmd As SqliteCommand)
            Me.Cmd = cmd
        End Sub

        Public Function Add(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return New OleDbParameter With {.Inner = Cmd.Parameters.AddWithValue(parameterName, value)}
        End Function

        Public Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Return New OleDbParameter With {.Inner = Cmd.Parameters.Add(parameterName, DbType.Int32)}
        End Function
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Friend Inner As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            Inner = New SqliteDataAdapter(New SqliteCommand(Jet.Sql(selectCommandText), New SqliteConnection(Jet.SqliteConnStr(selectConnectionString))))
        End Sub

        Public ReadOnly Property SelectCommand As SqliteCommand
            Get
                Return Inner.SelectCommand
            End Get
        End Property

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return Inner.Fill(dataSet)
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Inner.Fill(dataSet, srcTable)
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal startRecord As Integer, ByVal maxRecords As Integer, ByVal srcTable As String) As Integer
            Return Inner.Fill(dataSet, startRecord, maxRecords, srcTable)
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            Return Inner.Update(dataTable)
        End Function

        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Inner.Update(dataSet, srcTable)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    ''' <summary>Builds the adapter's INSERT, UPDATE and DELETE from its select, by primary key.</summary>
    Public Class OleDbCommandBuilder
        Implements IDisposable
        Private ReadOnly Inner As SqliteCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            Inner = New SqliteCommandBuilder(adapter.Inner)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

End Namespace
