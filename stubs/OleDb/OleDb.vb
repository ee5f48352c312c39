' Stand-in for System.Data.OleDb with the Jet provider, which Mono lacks and which runs only on
' Windows. Only the members the program calls are here. The SQL goes to SQLite through
' Mono.Data.Sqlite; the file named by "Data source" is made from the SQL script of the same name
' (sss1.mdb from sss1.sql) when it is missing.

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(connectionString As String)
            Dim file As String = Regex.Match(connectionString, "Data source\s*=\s*([^;]+)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
            If Not System.IO.File.Exists(file) Then CreateFromScript(file)
            Inner = New SqliteConnection("Data Source=" & file & ";Version=3")
        End Sub

        Private Shared Sub CreateFromScript(file As String)
            Dim script As String = Path.ChangeExtension(file, ".sql")
            If Not System.IO.File.Exists(script) Then Return
            Using con As New SqliteConnection("Data Source=" & file & ";Version=3")
                con.Open()
                Using tr = con.BeginTransaction(), cmd As New SqliteCommand(System.IO.File.ReadAllText(script), con, tr)
                    cmd.ExecuteNonQuery()
                    tr.Commit()
                End Using
            End Using
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly inner As SqliteCommand
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(commandText As String, connection As OleDbConnection)
            ' Jet takes a table name that starts with a digit (4WAYSVALVE) as it is; SQLite needs it
            ' bracketed.
            inner = New SqliteCommand(Regex.Replace(commandText, "(FROM\s+)(\d\w*)", "$1[$2]", RegexOptions.IgnoreCase), connection.Inner)
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Bind()
            Return New OleDbDataReader(inner.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Bind()
            Return inner.ExecuteNonQuery()
        End Function

        ' "?" placeholders are bound in the order the parameters were added, as OLE DB does.
        Private Sub Bind()
            inner.Parameters.Clear()
            For Each value As Object In Parameters.Values
                inner.Parameters.Add(New SqliteParameter() With {.Value = value})
            Next
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        Public Sub AddWithValue(parameterName As String, value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly inner As SqliteDataReader

        Friend Sub New(reader As SqliteDataReader)
            inner = reader
        End Sub

        Public Function Read() As Boolean
            Return inner.Read()
        End Function

        Public Function GetString(ordinal As Integer) As String
            Return inner.GetString(ordinal)
        End Function

        Public Function GetDouble(ordinal As Integer) As Double
            Return inner.GetDouble(ordinal)
        End Function

        Public Sub Close()
            inner.Close()
        End Sub
    End Class

End Namespace
