' Stand-in for the ADOX catalog (ADOX.Catalog, Column and their enums) through which
' UpdateDatabaseTo203 adds a column to a table: Columns.Append runs ALTER TABLE ... ADD COLUMN on
' the SQLite file of the catalog's ADODB.Connection.
Imports Mono.Data.Sqlite

Namespace ADOX

    Public Enum DataTypeEnum
        adVarWChar = 202
    End Enum

    Public Enum ColumnAttributesEnum
        adColNullable = 2
    End Enum

    Public Class Catalog

        ''' <summary>An open ADODB.Connection, or Nothing.</summary>
        Public Property ActiveConnection() As Object

        Public ReadOnly Property Tables(ByVal tableName As String) As Table
            Get
                Return New Table(Me, tableName)
            End Get
        End Property

    End Class

    Public Class Table

        Private ReadOnly _Columns As Columns

        Friend Sub New(ByVal catalog As Catalog, ByVal tableName As String)
            _Columns = New Columns(catalog, tableName)
        End Sub

        Public ReadOnly Property Columns() As Columns
            Get
                Return _Columns
            End Get
        End Property

    End Class

    Public Class Columns

        Private ReadOnly _Catalog As Catalog
        Private ReadOnly _TableName As String

        Friend Sub New(ByVal catalog As Catalog, ByVal tableName As String)
            _Catalog = catalog
            _TableName = tableName
        End Sub

        ''' <summary>Adds the column to the table in the database file.</summary>
        Public Sub Append(ByVal item As Column, ByVal type As DataTypeEnum, ByVal definedSize As Integer)
            Dim sql As String = "ALTER TABLE [" & _TableName & "] ADD COLUMN [" & item.Name & "] VARCHAR(" & definedSize & ")"
            If (item.Attributes And ColumnAttributesEnum.adColNullable) = 0 Then sql &= " NOT NULL"
            Using command As New SqliteCommand(sql, CType(_Catalog.ActiveConnection, ADODB.Connection).Sqlite)
                command.ExecuteNonQuery()
            End Using
        End Sub

    End Class

    Public Class Column
        Public Property Name() As String = ""
        Public Property Type() As DataTypeEnum = DataTypeEnum.adVarWChar
        Public Property DefinedSize() As Integer
        Public Property Attributes() As ColumnAttributesEnum
    End Class

End Namespace
