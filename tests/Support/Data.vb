Imports Mono.Data.Sqlite

''' <summary>Reads and sets rows of the program's databases (data/*.vdb, SQLite files) for a test.</summary>
Public Module Data
    Private Function Open(ByVal database As String) As SqliteConnection
        ' FailIfMissing=True makes Open throw when the file is absent from the data folder beside
        ' the test executable, rather than quietly creating an empty database.
        Dim c As New SqliteConnection("Data Source=" & IO.Path.Combine(Application.StartupPath, "data", database) & ";Version=3;FailIfMissing=True")
        c.Open()
        Return c
    End Function

    Public Sub Exec(ByVal database As String, ByVal sql As String, ByVal ParamArray values() As Object)
        ' Each call opens its own connection, and Using disposes both the command and the
        ' connection afterwards.
        Using c As SqliteConnection = Open(database), cmd As SqliteCommand = Command(c, sql, values)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Scalar(ByVal database As String, ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using c As SqliteConnection = Open(database), cmd As SqliteCommand = Command(c, sql, values)
            ' Gives the first column of the first row, or Nothing when there is no row.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Function Command(ByVal c As SqliteConnection, ByVal sql As String, ByVal values() As Object) As SqliteCommand
        Dim cmd As SqliteCommand = c.CreateCommand()
        cmd.CommandText = sql
        ' Values bind in order as @p0, @p1 and so on. With no values the loop does not run, so sql
        ' must then use no parameters.
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return cmd
    End Function
End Module
