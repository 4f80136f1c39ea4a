Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>A fresh database from the program's own schema for each test, and reads of it.</summary>
Public Module TestDb
    Private Template As String
    Private Current As String

    ''' <summary>Copies a new database to a temp file, points the program at it and returns its path.</summary>
    Public Function Fresh() As String
        If Template Is Nothing Then
            Template = Path.Combine(Path.GetTempPath(), "MLBData-" & Guid.NewGuid().ToString("N") & ".mdf")
            Using cn As New SqliteConnection("Data Source=" & Template)
                cn.Open()
                Using cmd As New SqliteCommand(File.ReadAllText("MLBData.sql"), cn)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End If
        Current = Path.Combine(Path.GetTempPath(), "MLBData-" & Guid.NewGuid().ToString("N") & ".mdf")
        File.Copy(Template, Current)
        CONNECT = Current
        Return Current
    End Function

    ''' <summary>Reads back what the program wrote (values bind to @p0, @p1 ...).</summary>
    Public Function Rows(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim t As New DataTable
        Using cn As New SqliteConnection("Data Source=" & Current)
            cn.Open()
            Using dr = Command(sql, cn, values).ExecuteReader()
                For i As Integer = 0 To dr.FieldCount - 1
                    t.Columns.Add("c" & i, GetType(Object))
                Next
                Do While dr.Read()
                    t.Rows.Add(Enumerable.Range(0, dr.FieldCount).Select(Function(i) dr(i)).ToArray())
                Loop
            End Using
        End Using
        Return t
    End Function

    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using cn As New SqliteConnection("Data Source=" & Current)
            cn.Open()
            Return Command(sql, cn, values).ExecuteScalar()
        End Using
    End Function

    Private Function Command(ByVal sql As String, ByVal cn As SqliteConnection, ByVal values() As Object) As SqliteCommand
        Dim cmd As New SqliteCommand(sql, cn)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return cmd
    End Function
End Module
