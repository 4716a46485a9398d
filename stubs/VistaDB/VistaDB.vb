' Stand-in for the VistaDB embedded database, which cannot be had here. A .vdb file is a SQLite database
' (made at build from the schema scripts in Bossman/data), reached through Mono.Data.Sqlite.
' VistaDBTable is a cursor over the rows that pass its filter (an SQL WHERE clause, as given), in the order
' of its ActiveIndex (a column name; PRIMARY_KEY is the key column). Password and Cypher are taken, and
' nothing is encrypted.
Imports System.Data
Imports System.IO
Imports Mono.Data.Sqlite

Namespace VistaDB

    Public Enum CypherType
        None
        Blowfish
    End Enum

    Public Class VistaDBDatabase
        Implements IDisposable

        Private mPath As String
        Friend Connection As SqliteConnection
        Public Password As String
        Public Cypher As CypherType

        Public Sub New(ByVal path As String)
            mPath = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Sub

        Public Sub Connect()
            If Not File.Exists(mPath) Then Throw New FileNotFoundException("Database not found: " & mPath, mPath)
            Connection = New SqliteConnection("Data Source=" & mPath & ";Version=3")
            Connection.Open()
        End Sub

        Public Sub Close()
            If Connection IsNot Nothing Then Connection.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Friend Function Command(ByVal sql As String, ByVal ParamArray values() As Object) As SqliteCommand
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("The database is not connected.")
            End If
            Dim cmd As SqliteCommand = Connection.CreateCommand()
            cmd.CommandText = sql
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd
        End Function
    End Class

    Public Class VistaDBTable
        Private db As VistaDBDatabase
        Private name As String
        Private isOpen As Boolean
        Private columns As New List(Of String)
        Private rows As New List(Of Dictionary(Of String, Object))
        Private position As Integer
        Private filter As String = ""
        Private index As String = ""
        Private inserting As Boolean
        Private pending As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Public Sub New(ByVal db As VistaDBDatabase, ByVal tableName As String)
            Me.db = db
            Me.name = tableName
        End Sub

        Public Sub Open()
            columns.Clear()
            Using r As SqliteDataReader = db.Command("PRAGMA table_info(""" & name & """)").ExecuteReader()
                While r.Read()
                    columns.Add(CStr(r("name")))
                End While
            End Using
            If columns.Count = 0 Then Throw New InvalidOperationException("Table not found: " & name)
            isOpen = True
            Reload(-1)
        End Sub

        ''' <summary>Closes the cursor; the next Open goes over the whole table again (the filter is dropped).</summary>
        Public Sub Close()
            isOpen = False
            inserting = False
            filter = ""
            pending.Clear()
        End Sub

        ''' <summary>The column the rows are ordered by; PRIMARY_KEY (or nothing) is the key order.</summary>
        Public Property ActiveIndex() As String
            Get
                Return index
            End Get
            Set(ByVal value As String)
                index = If(value, "")
                If isOpen Then Reload(-1)
            End Set
        End Property

        Public Sub SetFilter(ByVal expression As String)
            filter = If(expression, "")
            If isOpen Then Reload(-1)
        End Sub

        Public Sub ClearFilter()
            SetFilter("")
        End Sub

        Public ReadOnly Property RowCount() As Integer
            Get
                CheckOpen()
                Return rows.Count
            End Get
        End Property

        Public ReadOnly Property EndOfSet() As Boolean
            Get
                CheckOpen()
                Return position >= rows.Count
            End Get
        End Property

        Public Sub First()
            CheckOpen()
            position = 0
        End Sub

        Public Sub [Next]()
            CheckOpen()
            If position < rows.Count Then position += 1
        End Sub

        Public Sub Insert()
            CheckOpen()
            inserting = True
            pending.Clear()
        End Sub

        Public Sub Post()
            CheckOpen()
            If pending.Count = 0 AndAlso Not inserting Then Return
            Dim cols As New List(Of String)(pending.Keys)
            Dim values As New List(Of Object)
            For Each c As String In cols
                values.Add(pending(c))
            Next
            Dim keep As Long
            If inserting Then
                Dim names As New List(Of String)
                Dim marks As New List(Of String)
                For i As Integer = 0 To cols.Count - 1
                    names.Add(Quote(cols(i)))
                    marks.Add("@p" & i)
                Next
                Dim sql As String
                If cols.Count = 0 Then
                    sql = "INSERT INTO " & Quote(name) & " DEFAULT VALUES"
                Else
                    sql = "INSERT INTO " & Quote(name) & " (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", marks) & ")"
                End If
                db.Command(sql, values.ToArray()).ExecuteNonQuery()
                keep = CLng(db.Command("SELECT last_insert_rowid()").ExecuteScalar())
            Else
                If position >= rows.Count Then Throw New InvalidOperationException("No current row to post.")
                Dim sets As New List(Of String)
                For i As Integer = 0 To cols.Count - 1
                    sets.Add(Quote(cols(i)) & " = @p" & i)
                Next
                keep = CLng(rows(position)("rowid"))
                values.Add(keep)
                db.Command("UPDATE " & Quote(name) & " SET " & String.Join(", ", sets) & " WHERE rowid = @p" & cols.Count, values.ToArray()).ExecuteNonQuery()
            End If
            inserting = False
            pending.Clear()
            Reload(keep)
        End Sub

        Public Sub DeleteCurrentRow()
            CheckOpen()
            If position >= rows.Count Then Return
            db.Command("DELETE FROM " & Quote(name) & " WHERE rowid = @p0", rows(position)("rowid")).ExecuteNonQuery()
            Dim at As Integer = position
            Reload(-1)
            position = Math.Min(at, rows.Count)
        End Sub

        ''' <summary>Deletes every row that passes the filter.</summary>
        Public Sub DeleteAllRows(ByVal pack As Boolean)
            CheckOpen()
            db.Command("DELETE FROM " & Quote(name) & Where()).ExecuteNonQuery()
            Reload(-1)
        End Sub

        Public Function GetString(ByVal column As String) As String
            Dim v As Object = Value(column)
            If v Is Nothing Then Return ""
            Return v.ToString()
        End Function

        Public Function GetMemo(ByVal column As String) As String
            Return GetString(column)
        End Function

        Public Function GetInt32(ByVal column As String) As Integer
            Dim v As Object = Value(column)
            If v Is Nothing Then Return 0
            Return Convert.ToInt32(v)
        End Function

        Public Function GetInt64(ByVal column As String) As Long
            Dim v As Object = Value(column)
            If v Is Nothing Then Return 0
            Return Convert.ToInt64(v)
        End Function

        Public Function GetBoolean(ByVal column As String) As Boolean
            Dim v As Object = Value(column)
            If v Is Nothing Then Return False
            If TypeOf v Is String Then Return Boolean.Parse(CStr(v))
            Return Convert.ToInt64(v) <> 0
        End Function

        Public Function GetDateTime(ByVal column As String) As DateTime
            Dim v As Object = Value(column)
            If v Is Nothing Then Return DateTime.MinValue
            If TypeOf v Is DateTime Then Return DirectCast(v, DateTime)
            Return DateTime.Parse(v.ToString(), Globalization.CultureInfo.InvariantCulture)
        End Function

        Public Sub PutString(ByVal column As String, ByVal value As String)
            Put(column, value)
        End Sub

        Public Sub PutMemo(ByVal column As String, ByVal value As String)
            Put(column, value)
        End Sub

        Public Sub PutInt32(ByVal column As String, ByVal value As Integer)
            Put(column, value)
        End Sub

        Public Sub PutInt64(ByVal column As String, ByVal value As Long)
            Put(column, value)
        End Sub

        Public Sub PutBoolean(ByVal column As String, ByVal value As Boolean)
            Put(column, If(value, 1, 0))
        End Sub

        Public Sub PutDateTime(ByVal column As String, ByVal value As DateTime)
            Put(column, value.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture))
        End Sub

        Private Sub Put(ByVal column As String, ByVal value As Object)
            CheckOpen()
            pending(ColumnName(column)) = value
        End Sub

        Private Function Value(ByVal column As String) As Object
            CheckOpen()
            Dim c As String = ColumnName(column)
            If pending.ContainsKey(c) Then Return pending(c)
            If inserting OrElse position >= rows.Count Then Return Nothing
            Dim v As Object = rows(position)(c)
            If v Is DBNull.Value Then Return Nothing
            Return v
        End Function

        Private Function ColumnName(ByVal column As String) As String
            For Each c As String In columns
                If String.Equals(c, column, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Throw New ArgumentException("Column not found: " & column & " in " & name)
        End Function

        Private Sub CheckOpen()
            If Not isOpen Then Throw New InvalidOperationException("The table " & name & " is not open.")
        End Sub

        Private Shared Function Quote(ByVal identifier As String) As String
            Return """" & identifier.Replace("""", """""") & """"
        End Function

        ''' <summary>
        ''' The filter as a WHERE clause. Column names in it are quoted, so a column named like an SQL
        ''' keyword (index) is still read as a column.
        ''' </summary>
        Private Function Where() As String
            If filter.Trim() = "" Then Return ""
            Dim sb As New Text.StringBuilder
            Dim i As Integer = 0
            While i < filter.Length
                Dim ch As Char = filter(i)
                If ch = "'"c Then
                    Dim j As Integer = i + 1
                    While j < filter.Length
                        If filter(j) = "'"c Then
                            If j + 1 < filter.Length AndAlso filter(j + 1) = "'"c Then
                                j += 2
                                Continue While
                            End If
                            Exit While
                        End If
                        j += 1
                    End While
                    j = Math.Min(j, filter.Length - 1)
                    sb.Append(filter, i, j - i + 1)
                    i = j + 1
                ElseIf Char.IsLetter(ch) OrElse ch = "_"c Then
                    Dim j As Integer = i
                    While j < filter.Length AndAlso (Char.IsLetterOrDigit(filter(j)) OrElse filter(j) = "_"c)
                        j += 1
                    End While
                    Dim word As String = filter.Substring(i, j - i)
                    Dim isColumn As Boolean = False
                    For Each c As String In columns
                        If String.Equals(c, word, StringComparison.OrdinalIgnoreCase) Then isColumn = True
                    Next
                    sb.Append(If(isColumn, Quote(word), word))
                    i = j
                Else
                    sb.Append(ch)
                    i += 1
                End If
            End While
            Return " WHERE " & sb.ToString()
        End Function

        Private Function OrderBy() As String
            If index = "" OrElse index.Equals("PRIMARY_KEY", StringComparison.OrdinalIgnoreCase) Then Return " ORDER BY rowid"
            Return " ORDER BY " & Quote(ColumnName(index)) & ", rowid"
        End Function

        ''' <summary>Reads the rows that pass the filter; the cursor goes to row keepRowId, else the first.</summary>
        Private Sub Reload(ByVal keepRowId As Long)
            rows.Clear()
            position = 0
            Using r As SqliteDataReader = db.Command("SELECT rowid AS rowid, * FROM " & Quote(name) & Where() & OrderBy()).ExecuteReader()
                While r.Read()
                    Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                    For i As Integer = 0 To r.FieldCount - 1
                        If Not row.ContainsKey(r.GetName(i)) Then row(r.GetName(i)) = r.GetValue(i)
                    Next
                    If keepRowId >= 0 AndAlso CLng(row("rowid")) = keepRowId Then position = rows.Count
                    rows.Add(row)
                End While
            End Using
        End Sub
    End Class

End Namespace

Namespace VistaDB.Provider

    ''' <summary>Fills a DataSet with the result of the given SQL on the database the connection string names.</summary>
    Public Class VistaDBDataAdapter
        Private sql As String
        Private connectionString As String

        Public Sub New(ByVal sql As String, ByVal connectionString As String)
            Me.sql = sql
            Me.connectionString = connectionString
        End Sub

        Public Function Fill(ByVal ds As DataSet, ByVal tableName As String) As Integer
            Dim path As String = connectionString
            ' Everything after the first equals sign becomes the file path. So "Data
            ' Source=x;Password=y" would open a file named "x;Password=y". A standard ADO.NET
            ' provider instead parses each key=value pair of the connection string.
            Dim at As Integer = path.IndexOf("="c)
            If at >= 0 Then path = path.Substring(at + 1)
            path = path.Trim().TrimEnd(";"c).Replace("\"c, IO.Path.DirectorySeparatorChar)
            Using conn As New SqliteConnection("Data Source=" & path & ";Version=3;FailIfMissing=True")
                conn.Open()
                Using da As New SqliteDataAdapter(sql, conn)
                    Return da.Fill(ds, tableName)
                End Using
            End Using
        End Function
    End Class

End Namespace
