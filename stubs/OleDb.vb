' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which cannot be had here. The .mdb file
' named by Data Source holds an SQLite database, reached through Mono.Data.Sqlite. ? markers bind
' by position, as OLE DB binds them, whatever name AddWithValue gives.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Module JetDataSource
        ''' <summary>
        ''' Turns "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=file" into an SQLite connection
        ''' string for the same file, with Windows separators made native.
        ''' </summary>
        Function ToSqlite(ByVal connectionString As String, ByVal failIfMissing As Boolean) As String
            ' Only the Data Source keyword is read here. Provider is neither required nor checked,
            ' unlike OleDbConnection, which rejects a connection string that lacks it.
            Dim jet As New Common.DbConnectionStringBuilder()
            jet.ConnectionString = connectionString
            Dim sqlite As New SqliteConnectionStringBuilder()
            sqlite.DataSource = CStr(jet("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            sqlite.FailIfMissing = failIfMissing
            Return sqlite.ConnectionString
        End Function
    End Module

    Public Class OleDbConnection
        Public ConnectionString As String
        Friend Sqlite As SqliteConnection

        Public Sub Open()
            ' A second Open here replaces the SQLite connection that is already open.
            ' OleDbConnection instead throws InvalidOperationException when it is opened while
            ' already open.
            Sqlite = New SqliteConnection(ToSqlite(ConnectionString, True))
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
            Sqlite = Nothing
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend Values As New List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Public Connection As OleDbConnection
        Public CommandText As String
        Public ReadOnly Parameters As New OleDbParameterCollection

        Private Function ToSqlite() As SqliteCommand
            Dim cm As New SqliteCommand(CommandText, Connection.Sqlite)
            For Each value As Object In Parameters.Values
                cm.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return cm
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cm As SqliteCommand = ToSqlite()
                Return cm.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader(behavior))
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return reader(name)
            End Get
        End Property

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Private ReadOnly adapter As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            adapter = New SqliteDataAdapter(selectCommandText, ToSqlite(selectConnectionString, True))
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return adapter.Fill(dataTable)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            adapter.Dispose()
        End Sub
    End Class
End Namespace
