' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono declares but cannot run.
' Compiled into MARS from its project file, so these types win over the framework's. The .mdb
' file is a SQLite database opened through Mono.Data.Sqlite; a folder with "Extended Properties"
' Text is the Jet text driver (see OleDbTextDriver.vb). Only the members MARS calls.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        [Double] = 5
        [Date] = 7
        VarChar = 200
        VarWChar = 202
    End Enum

    ''' <summary>
    ''' An error from the database, raised where Jet would raise one.
    ''' </summary>
    Public Class OleDbException
        Inherits DbException

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Class OleDbConnection
        Inherits DbConnection

        Private _ConnectionString As String = ""
        Friend Sqlite As SqliteConnection
        Friend TextFolder As String
        Private _State As ConnectionState = ConnectionState.Closed

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _ConnectionString
            End Get
            Set(ByVal value As String)
                If _State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is open.")
                _ConnectionString = If(value, "")
            End Set
        End Property

        ''' <summary>
        ''' The path in Data Source with the code's backslashes turned into this system's separator.
        ''' </summary>
        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim b As New DbConnectionStringBuilder With {.ConnectionString = _ConnectionString}
                If Not b.ContainsKey("Data Source") Then Return ""
                Return CStr(b("Data Source")).Replace("\"c, Path.DirectorySeparatorChar)
            End Get
        End Property

        Private ReadOnly Property IsText As Boolean
            Get
                Dim b As New DbConnectionStringBuilder With {.ConnectionString = _ConnectionString}
                Return b.ContainsKey("Extended Properties") AndAlso CStr(b("Extended Properties")).StartsWith("Text", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return _State
            End Get
        End Property

        ''' <summary>
        ''' A missing file fails as Jet does; SQLite is never allowed to create it.
        ''' </summary>
        Public Overrides Sub Open()
            If _State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim thePath As String = DataSource
            If IsText Then
                If Not Directory.Exists(thePath) Then Throw New OleDbException("'" & thePath & "' is not a valid path.", Nothing)
                TextFolder = thePath
            Else
                If thePath = "" OrElse Not File.Exists(thePath) Then Throw New OleDbException("Could not find file '" & thePath & "'.", Nothing)
                Try
                    Sqlite = New SqliteConnection("Data Source=" & thePath & ";FailIfMissing=True")
                    Sqlite.Open()
                Catch ex As SqliteException
                    Sqlite = Nothing
                    Throw New OleDbException(ex.Message, ex)
                End Try
            End If
            _State = ConnectionState.Open
        End Sub

        Public Overrides Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
            TextFolder = Nothing
            _State = ConnectionState.Closed
        End Sub

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "04.00.0000"
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
