' Stand-in for the ADOX catalog library (COM), which cannot be had here. Catalog.Create makes the
' .mdb file named by Data Source as an SQLite database, and Tables.Append creates each table and
' its indexes there, through Mono.Data.Sqlite.
Imports Mono.Data.Sqlite

Namespace Global.ADOX

    Public Enum DataTypeEnum
        adInteger = 3
        adSingle = 4
        adBoolean = 11
        adVarWChar = 202
        adLongVarWChar = 203
    End Enum

    Public Enum ColumnAttributesEnum
        adColNullable = 2
    End Enum

    Public Class Column
        Public Name As String
        Public Type As DataTypeEnum
        Public DefinedSize As Integer
        Public Attributes As ColumnAttributesEnum

        ''' <summary>
        ''' The SQLite column definition. Mono.Data.Sqlite reads INTEGER back as a whole number,
        ''' SINGLE as a number, BIT as Boolean and VARCHAR and TEXT as text. As in ADOX, a column is
        ''' required unless it is marked adColNullable.
        ''' </summary>
        Friend Function Definition() As String
            Dim sqlType As String
            Select Case Type
                Case DataTypeEnum.adInteger : sqlType = "INTEGER"
                Case DataTypeEnum.adSingle : sqlType = "SINGLE"
                Case DataTypeEnum.adBoolean : sqlType = "BIT"
                Case DataTypeEnum.adVarWChar : sqlType = "VARCHAR(" & DefinedSize & ")"
                Case Else : sqlType = "TEXT"
            End Select
            If (Attributes And ColumnAttributesEnum.adColNullable) = 0 Then sqlType &= " NOT NULL"
            Return "[" & Name & "] " & sqlType
        End Function
    End Class

    Public Class Columns
        Friend ReadOnly List As New List(Of Column)

        Public Sub Append(ByVal name As String, ByVal type As DataTypeEnum, ByVal definedSize As Integer)
            List.Add(New Column With {.Name = name, .Type = type, .DefinedSize = definedSize})
        End Sub

        Public ReadOnly Property Item(ByVal name As String) As Column
            Get
                Return List.Find(Function(c) c.Name = name)
            End Get
        End Property
    End Class

    Public Class Indexes
        Friend ReadOnly List As New List(Of String())

        Public Sub Append(ByVal name As String, ByVal column As String)
            List.Add(New String() {name, column})
        End Sub
    End Class

    Public Class Table
        Public Name As String
        Public ReadOnly Columns As New Columns
        Public ReadOnly Indexes As New Indexes
    End Class

    Public Class TableClass
        Inherits Table
    End Class

    Public Class Tables
        Private ReadOnly catalog As Catalog

        Friend Sub New(ByVal catalog As Catalog)
            Me.catalog = catalog
        End Sub

        ''' <summary>
        ''' Creates the table in the catalog's database, then one index per Indexes.Append, named
        ''' after the table and the index as SQLite index names are shared by the whole database.
        ''' </summary>
        Public Sub Append(ByVal table As Table)
            Dim sql As New List(Of String)
            sql.Add("CREATE TABLE [" & table.Name & "] (" & _
                    String.Join(", ", table.Columns.List.ConvertAll(Function(c) c.Definition())) & ")")
            For Each index As String() In table.Indexes.List
                sql.Add("CREATE INDEX [" & table.Name & "_" & index(0) & "] ON [" & table.Name & "] ([" & index(1) & "])")
            Next
            Using cn As New SqliteConnection(catalog.ConnectionString)
                cn.Open()
                For Each text As String In sql
                    Using cm As New SqliteCommand(text, cn)
                        cm.ExecuteNonQuery()
                    End Using
                Next
            End Using
        End Sub
    End Class

    Public Class Catalog
        Friend ConnectionString As String
        Public ReadOnly Tables As New Tables(Me)

        ''' <summary>
        ''' Creates the database file named by Data Source.
        ''' </summary>
        Public Sub Create(ByVal connectionString As String)
            Me.ConnectionString = Global.System.Data.OleDb.JetDataSource.ToSqlite(connectionString, False)
            Using cn As New SqliteConnection(Me.ConnectionString)
                cn.Open()
            End Using
        End Sub
    End Class

    Public Class CatalogClass
        Inherits Catalog
    End Class
End Namespace
