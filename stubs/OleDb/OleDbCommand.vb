' Stand-in for the Jet OLE DB provider: commands and parameters. The Jet SQL the program sends is
' translated for SQLite (see JetSql) and its parameters are bound by position, as OLE DB binds
' them. Only the members MARS calls.
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Runs Jet-style commands against the connection's SQLite database. SqliteCommand checks that
    ''' the connection is open, rewrites the text with JetSql.Translate and copies each parameter's
    ''' SqliteValue in list order, so only position binds and names are ignored. Each Execute method
    ''' turns a SqliteException into an OleDbException. When the connection points at a text folder,
    ''' ExecuteDbDataReader gets its reader from OleDbTextDriver.ReadTable instead. OleDbParameter
    ''' maps DbType onto only Integer, Double, Date and VarWChar, and its collection is a plain
    ''' list.
    ''' </summary>
    Public Class OleDbCommand
        Inherits DbCommand

        Private _Connection As OleDbConnection
        Private ReadOnly _Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            _Connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        ''' <summary>
        ''' CommandType is stored but never read in this stub, so every command runs as SQL text.
        ''' The real OleDbCommand also honours StoredProcedure and TableDirect.
        ''' </summary>
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _Connection
            End Get
            Set(ByVal value As OleDbConnection)
                _Connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _Connection
            End Get
            Set(ByVal value As DbConnection)
                _Connection = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _Parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _Parameters
            End Get
        End Property

        Protected Overrides Property DbTransaction As DbTransaction

        ''' <summary>
        ''' This stub does nothing here, unlike the real Cancel, which tries to stop a command that
        ''' is running.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' This stub does nothing here, unlike the real Prepare, which prepares the command on the
        ''' data source.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter
        End Function

        ''' <summary>
        ''' The SQLite command for this text and these parameter values, on the open connection.
        ''' </summary>
        Private Function SqliteCommand() As SqliteCommand
            If _Connection Is Nothing OrElse _Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("ExecuteReader requires an open and available Connection.")
            End If
            If _Connection.Sqlite Is Nothing Then Throw New OleDbException("Only SELECT * FROM [file] is supported by the text driver.", Nothing)
            Dim cmd As SqliteCommand = _Connection.Sqlite.CreateCommand()
            cmd.CommandText = JetSql.Translate(CommandText)
            For Each p As OleDbParameter In _Parameters
                cmd.Parameters.Add(New SqliteParameter With {.Value = p.SqliteValue})
            Next
            Return cmd
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Try
                Using cmd As SqliteCommand = SqliteCommand()
                    Return cmd.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Try
                Using cmd As SqliteCommand = SqliteCommand()
                    Return cmd.ExecuteScalar()
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Return CType(ExecuteDbDataReader(behavior), OleDbDataReader)
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            If _Connection IsNot Nothing AndAlso _Connection.TextFolder IsNot Nothing Then
                Return New OleDbDataReader(OleDbTextDriver.ReadTable(_Connection.TextFolder, CommandText).CreateDataReader(), _Connection, behavior)
            End If
            Try
                ' CloseConnection is kept by the wrapper, which closes this connection itself.
                Return New OleDbDataReader(SqliteCommand().ExecuteReader(behavior And Not CommandBehavior.CloseConnection), _Connection, behavior)
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function
    End Class

    Public Class OleDbParameter
        Inherits DbParameter

        Private _OleDbType As OleDbType = OleDbType.VarWChar

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType)
            ParameterName = name
            _OleDbType = dataType
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer, ByVal sourceColumn As String)
            Me.New(name, dataType)
            Me.Size = size
            Me.SourceColumn = sourceColumn
        End Sub

        Public Property OleDbType As OleDbType
            Get
                Return _OleDbType
            End Get
            Set(ByVal value As OleDbType)
                _OleDbType = value
            End Set
        End Property

        ''' <summary>
        ''' Only four mappings exist in this stub. Int16, Int64, Byte and Boolean all read back as
        ''' Int32, Single, Decimal and Currency read back as Double, and any other DbType reads back
        ''' as String. The real OleDbParameter keeps a matching OleDbType for each, such as Boolean,
        ''' Decimal and Currency.
        ''' </summary>
        Public Overrides Property DbType As DbType
            Get
                Select Case _OleDbType
                    Case OleDbType.Integer : Return DbType.Int32
                    Case OleDbType.Double : Return DbType.Double
                    Case OleDbType.Date : Return DbType.DateTime
                    Case Else : Return DbType.String
                End Select
            End Get
            Set(ByVal value As DbType)
                Select Case value
                    Case DbType.Int16, DbType.Int32, DbType.Int64, DbType.Byte, DbType.Boolean : _OleDbType = OleDbType.Integer
                    Case DbType.Double, DbType.Single, DbType.Decimal, DbType.Currency : _OleDbType = OleDbType.Double
                    Case DbType.Date, DbType.DateTime : _OleDbType = OleDbType.Date
                    Case Else : _OleDbType = OleDbType.VarWChar
                End Select
            End Set
        End Property

        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            _OleDbType = OleDbType.VarWChar
        End Sub

        ''' <summary>
        ''' The value as SQLite stores it: dates (and text given for a Date parameter) in the one
        ''' text form JetSql uses for #date# literals.
        ''' </summary>
        Friend ReadOnly Property SqliteValue As Object
            Get
                If Value Is Nothing OrElse IsDBNull(Value) Then Return DBNull.Value
                If TypeOf Value Is DateTime Then Return JetSql.DateText(CDate(Value))
                If TypeOf Value Is Decimal Then Return CDbl(Value)
                If _OleDbType = OleDbType.Date AndAlso TypeOf Value Is String Then
                    Return JetSql.DateText(DateTime.Parse(CStr(Value), CultureInfo.InvariantCulture))
                End If
                Return Value
            End Get
        End Property
    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _List As New List(Of OleDbParameter)

        Public Overloads Function Add(ByVal parameter As OleDbParameter) As OleDbParameter
            ' This stub accepts Nothing. The real collection throws ArgumentNullException for a
            ' null parameter.
            _List.Add(parameter)
            Return parameter
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Public Overrides Function Add(ByVal value As Object) As Integer
            _List.Add(CType(value, OleDbParameter))
            Return _List.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _List.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _List
            End Get
        End Property

        Public Overrides Sub Clear()
            _List.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return _List.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(_List, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _List.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return _List(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return _List(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return _List.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return _List.FindIndex(Function(p) p.ParameterName = parameterName)
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            _List.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            _List.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            _List.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            _List.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            _List(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            _List(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class

    ''' <summary>
    ''' Jet SQL to SQLite: #date# literals become the stored date text, @@IDENTITY the last
    ''' inserted row id, DISTINCTROW DISTINCT, Left(x, n) substr(x, 1, n), &amp; the || operator,
    ''' ? and @name placeholders positional ?, and ALTER TABLE ... ALTER COLUMN a statement that
    ''' does nothing (SQLite columns take any width). Quoted text and [names] pass unchanged.
    ''' </summary>
    Friend Module JetSql

        Friend Function DateText(ByVal d As DateTime) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        Friend Function Translate(ByVal sql As String) As String
            ' Unlike Jet, which really changes the column's type or size, this stub answers ALTER
            ' TABLE ... ALTER COLUMN with a query that changes nothing.
            If Regex.IsMatch(sql, "^\s*ALTER\s+TABLE\s+\S+\s+ALTER\s+COLUMN\b", RegexOptions.IgnoreCase) Then
                Return "SELECT 0"
            End If
            Dim sb As New StringBuilder
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                If c = "'"c Then
                    Dim j As Integer = i + 1
                    While j < sql.Length
                        If sql(j) = "'"c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then j += 1 Else Exit While
                        End If
                        j += 1
                    End While
                    sb.Append(sql, i, Math.Min(j + 1, sql.Length) - i)
                    i = j + 1
                ElseIf c = "["c Then
                    Dim j As Integer = sql.IndexOf("]"c, i)
                    If j < 0 Then j = sql.Length - 1
                    sb.Append(sql, i, j - i + 1)
                    i = j + 1
                ElseIf c = "#"c AndAlso sql.IndexOf("#"c, i + 1) > i Then
                    Dim j As Integer = sql.IndexOf("#"c, i + 1)
                    sb.Append("'").Append(DateText(DateTime.Parse(sql.Substring(i + 1, j - i - 1), CultureInfo.InvariantCulture))).Append("'")
                    i = j + 1
                ElseIf c = "&"c Then
                    sb.Append("||")
                    i += 1
                ElseIf c = "?"c Then
                    sb.Append("?")
                    i += 1
                ElseIf c = "@"c AndAlso String.Compare(sql, i, "@@IDENTITY", 0, 10, StringComparison.OrdinalIgnoreCase) = 0 Then
                    sb.Append("last_insert_rowid()")
                    i += 10
                ElseIf c = "@"c Then
                    Dim j As Integer = i + 1
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    sb.Append("?")
                    i = j
                ElseIf Char.IsLetter(c) AndAlso (i = 0 OrElse Not (Char.IsLetterOrDigit(sql(i - 1)) OrElse sql(i - 1) = "_"c OrElse sql(i - 1) = "."c)) Then
                    Dim j As Integer = i
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    Dim word As String = sql.Substring(i, j - i)
                    Dim k As Integer = j
                    While k < sql.Length AndAlso sql(k) = " "c
                        k += 1
                    End While
                    If word.Equals("DISTINCTROW", StringComparison.OrdinalIgnoreCase) Then
                        sb.Append("DISTINCT")
                        i = j
                    ElseIf word.Equals("Left", StringComparison.OrdinalIgnoreCase) AndAlso k < sql.Length AndAlso sql(k) = "("c Then
                        ' Left(x, n): the arguments are translated on their own and put back as
                        ' substr(x, 1, n).
                        Dim close As Integer = MatchingParen(sql, k)
                        Dim args As String = Translate(sql.Substring(k + 1, close - k - 1))
                        Dim comma As Integer = TopLevelComma(args)
                        sb.Append("substr(").Append(args.Substring(0, comma)).Append(", 1,").Append(args.Substring(comma + 1)).Append(")")
                        i = close + 1
                    Else
                        sb.Append(word)
                        i = j
                    End If
                Else
                    sb.Append(c)
                    i += 1
                End If
            End While
            Return sb.ToString
        End Function

        ''' <summary>
        ''' The index of the parenthesis that closes the one at open, skipping quoted text.
        ''' </summary>
        Private Function MatchingParen(ByVal sql As String, ByVal open As Integer) As Integer
            Dim depth As Integer = 0
            Dim quoted As Boolean = False
            For i As Integer = open To sql.Length - 1
                If sql(i) = "'"c Then quoted = Not quoted
                If Not quoted Then
                    If sql(i) = "("c Then depth += 1
                    If sql(i) = ")"c Then depth -= 1
                    If depth = 0 Then Return i
                End If
            Next
            Throw New OleDbException("Syntax error: missing ')' in '" & sql & "'.", Nothing)
        End Function

        Private Function TopLevelComma(ByVal args As String) As Integer
            Dim depth As Integer = 0
            Dim quoted As Boolean = False
            For i As Integer = 0 To args.Length - 1
                If args(i) = "'"c Then quoted = Not quoted
                If Not quoted Then
                    If args(i) = "("c Then depth += 1
                    If args(i) = ")"c Then depth -= 1
                    If args(i) = ","c AndAlso depth = 0 Then Return i
                End If
            Next
            Throw New OleDbException("Wrong number of arguments used with function in query expression 'Left(" & args & ")'.", Nothing)
        End Function
    End Module

End Namespace
