' Stand-in for the ADO connection (ADODB.Connection) that UpdateDatabaseTo203 opens on the
' database file. The file is a SQLite database: Open reads the Data Source of the Jet connection
' string and opens that file through Mono.Data.Sqlite (a missing file fails, nothing is created).
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Class Connection

        Public Property ConnectionString() As String = ""

        Friend Sqlite As SqliteConnection

        Public Sub Open()
            Dim jet As New DbConnectionStringBuilder
            jet.ConnectionString = ConnectionString
            Dim file As String = CStr(jet("Data Source"))
            If IO.Path.DirectorySeparatorChar = "/"c Then file = file.Replace("\"c, "/"c)
            Dim sqliteString As New SqliteConnectionStringBuilder
            sqliteString.DataSource = file
            sqliteString.FailIfMissing = True
            Sqlite = New SqliteConnection(sqliteString.ConnectionString)
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
            Sqlite = Nothing
        End Sub

    End Class

End Namespace
