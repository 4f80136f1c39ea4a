' Stand-in for SQL Server's System.Data.SqlClient (SqlConnection, SqlCommand, SqlDataReader,
' SqlDataAdapter, SqlTransaction and the parameter collection): no SQL Server runs here, so the work is handed on
' to SQLite through Mono.Data.Sqlite. The connection string's AttachDbFilename names the database
' file, a SQLite file in the .mdf's role. The stand-in does the server's part for the T-SQL the
' program sends (see Translate) and SQL Server's implicit conversion of text written to int columns.
' Mono's own SqlParameter and SqlConnectionStringBuilder are used as they are.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlConnection
        Friend Inner As SqliteConnection
        Public Property ConnectionString As String

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        Public Sub Open()
            ' Only AttachDbFilename is read, as a SQLite file that must exist, and Open on an open
            ' connection replaces it instead of throwing as SqlConnection does.
            Dim file As String = New SqlConnectionStringBuilder(ConnectionString).AttachDBFilename
            Inner = New SqliteConnection("Data Source=" & file & ";FailIfMissing=True")
            Inner.Open()
            Using c As New SqliteCommand("PRAGMA busy_timeout=10000", Inner)
                c.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Dispose()
            Inner = Nothing
        End Sub

        Public Function BeginTransaction() As SqlTransaction
            Return New SqlTransaction(Me, Inner.BeginTransaction())
        End Function
    End Class

    ' Closing the connection before Commit rolls the work back, as on the server.
    Public NotInheritable Class SqlTransaction
        Private ReadOnly Inner As SqliteTransaction
        Public Property Connection As SqlConnection

        Friend Sub New(ByVal connection As SqlConnection, ByVal transaction As SqliteTransaction)
            Me.Connection = connection
            Inner = transaction
        End Sub

        Public Sub Commit()
            Inner.Commit()
            Connection = Nothing
        End Sub

        Public Sub Rollback()
            Inner.Rollback()
            Connection = Nothing
        End Sub
    End Class

    Public NotInheritable Class SqlParameterCollection
        Inherits List(Of SqlParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqlParameter
            Dim p As New SqlParameter(parameterName, value)
            Add(p)
            Return p
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal dbType As SqlDbType) As SqlParameter
            Dim p As New SqlParameter(parameterName, dbType)
            Add(p)
            Return p
        End Function
    End Class

    Public NotInheritable Class SqlCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As SqlConnection
        ''' <summary>
        ''' Never checked here: SqlClient throws when the connection has a pending transaction and
        ''' this is not set.
        ''' </summary>
        Public Property Transaction As SqlTransaction
        Public ReadOnly Parameters As New SqlParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As SqlConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As SqlConnection, ByVal transaction As SqlTransaction)
            Me.New(cmdText, connection)
            Me.Transaction = transaction
        End Sub

        Friend Function Prepare() As SqliteCommand
            Dim c As New SqliteCommand(Translate(CommandText), Connection.Inner)
            For Each p As SqlParameter In Parameters
                ' A Value of Nothing goes as NULL, where SqlClient fails with a
                ' parameter-not-supplied error, and the SqlDbType is not passed on.
                c.Parameters.AddWithValue(p.ParameterName, If(p.Value, DBNull.Value))
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using c = Prepare()
                Dim n As Integer = c.ExecuteNonQuery()
                ToIntColumns(c)
                Return n
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using c = Prepare()
                Dim v As Object = c.ExecuteScalar()
                ' No row gives DBNull here, where SqlCommand gives Nothing.
                Return If(v, DBNull.Value)
            End Using
        End Function

        Public Function ExecuteReader() As SqlDataReader
            Return New SqlDataReader(Prepare().ExecuteReader())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ' SQL Server converts text written to an int column ('' gives 0, ' 3' gives 3); SQLite keeps
        ' the text, so the written rows' int columns are converted afterwards.
        Private Sub ToIntColumns(ByVal c As SqliteCommand)
            Dim m As Match = Regex.Match(c.CommandText, "^\s*(INSERT\s+INTO|UPDATE)\s+(\[[^\]]+\]|[^\s(]+)", RegexOptions.IgnoreCase)
            If Not m.Success Then Exit Sub
            Dim table As String = m.Groups(2).Value.Trim("["c, "]"c)
            Dim cols As New List(Of String)
            Using info As New SqliteCommand("PRAGMA table_info([" & table & "])", c.Connection)
                Using r = info.ExecuteReader()
                    Do While r.Read()
                        If CStr(r("type")).ToUpperInvariant().Contains("INT") Then cols.Add("[" & CStr(r("name")) & "]")
                    Loop
                End Using
            End Using
            If cols.Count = 0 Then Exit Sub
            ' Text SQL Server rejects for int, such as 'abc' or '3.7', becomes 0 or 3 here, and an
            ' UPDATE converts the text of every row.
            Dim sets = cols.Select(Function(n) n & "=CASE WHEN typeof(" & n & ")='text' THEN CAST(trim(" & n & ") AS INTEGER) ELSE " & n & " END")
            Dim where As String = If(m.Groups(1).Value.ToUpperInvariant().StartsWith("INSERT"), "rowid=last_insert_rowid()",
                                     String.Join(" OR ", cols.Select(Function(n) "typeof(" & n & ")='text'")))
            Using fix As New SqliteCommand("UPDATE [" & table & "] SET " & String.Join(",", sets) & " WHERE " & where, c.Connection)
                fix.ExecuteNonQuery()
            End Using
        End Sub

        ' The server's part for the T-SQL the program sends: [dbo]. prefixes, CLUSTERED keys,
        ' WITH (...) index options and ON [PRIMARY] in CREATE TABLE, sysobjects/object_id look-ups,
        ' GETDATE(), OUTPUT INSERTED (SQLite's RETURNING), numbers written straight before AND/OR,
        ' and text columns compared without regard to case.
        Friend Shared Function Translate(ByVal sql As String) As String
            Dim s As String = Regex.Replace(sql, "\[dbo\]\.", "", RegexOptions.IgnoreCase)
            If Regex.IsMatch(s, "^\s*CREATE\s+TABLE", RegexOptions.IgnoreCase) Then
                s = Regex.Replace(s, "\bCLUSTERED\b", "", RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "\bWITH\s*\([^)]*\)", "", RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "\bON\s+\[PRIMARY\]", "", RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "(\[?(n?var)?char\]?\s*\(\s*\d+\s*\)|\btext\b)", "$1 COLLATE NOCASE", RegexOptions.IgnoreCase)
            End If
            s = Regex.Replace(s, "\bFROM\s+sysobjects\b", "FROM (SELECT name AS ID, name FROM sqlite_master WHERE type='table') AS sysobjects", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bObjectProperty\s*\(\s*ID\s*,\s*'IsUserTable'\s*\)", "1", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bobject_id\s*\(([^)]*)\)", "(SELECT name FROM sqlite_master WHERE type='table' AND name=$1 COLLATE NOCASE)", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bGETDATE\s*\(\s*\)", "datetime('now','localtime')", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bOUTPUT\s+INSERTED\.(\w+)\s+(VALUES\s*\(.*\))\s*$", "$2 RETURNING $1", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            s = Regex.Replace(s, "(?<![\w.])(\d+)(AND|OR)\b", "$1 $2", RegexOptions.IgnoreCase)
            Return s
        End Function
    End Class

    Public NotInheritable Class SqlDataReader
        Private ReadOnly Inner As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Inner = reader
        End Sub

        Public Function Read() As Boolean
            Return Inner.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return GetValue(i)
            End Get
        End Property

        ' SQL Server gives an int column's value as Integer; SQLite computes in 64 bits.
        Public Function GetValue(ByVal i As Integer) As Object
            Dim v As Object = Inner.GetValue(i)
            ' A bigint value in Integer range also comes back as Integer, where SqlClient gives
            ' Long.
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Return v
        End Function

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public NotInheritable Class SqlDataAdapter
        Private ReadOnly Command As SqlCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As SqlConnection)
            Command = New SqlCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim opened As Boolean = Command.Connection.State <> ConnectionState.Open
            If opened Then Command.Connection.Open()
            Try
                Using a As New SqliteDataAdapter(Command.Prepare())
                    Return a.Fill(dataSet, srcTable)
                End Using
            Finally
                If opened Then Command.Connection.Close()
            End Try
        End Function
    End Class

End Namespace
