Imports System.Data.SqlClient
Partial Friend Class sqlpopbase
    ''' <summary>
    ''' Each control built from a tagged form control or from AddControl, kept sorted by upper-cased
    ''' name by AddToCollection. GenerateSQL walks it in that order, so the order of phrases within
    ''' each clause follows the control names.
    ''' </summary>
    Private mySearchCollection As New SearchControlCollection()
    ''' <summary>
    ''' One column per declared join. Row 0 and row 1 hold the two table names parsed from the join
    ''' text, row 2 the join type, and row 3 the text placed after the type in the FROM clause.
    ''' Clear leaves a single blank column, which the first DeclareJoin overwrites.
    ''' </summary>
    Private JoinDefArray(,) As String
    ''' <summary>
    ''' Number of columns of JoinDefArray in use, and the index the next DeclareJoin writes to;
    ''' after Clear and three joins it is 3 and the array's last index is 2.
    ''' </summary>
    Private JoinDefinitionCount As Integer
    ''' <summary>
    ''' Diagnostic text that most steps append to, exposed through Log and reset only by Clear.
    ''' </summary>
    Private HoldDump As String
    Private HoldErrDescription As String  'property
    ''' <summary>
    ''' Error state shared by the methods. Any positive value makes DeclareJoin, GenerateSQL,
    ''' ScanControls, AddControl and BuildFromClause stop at once, so an error must be cleared
    ''' through Clear or the ErrNumber property before more work is done.
    ''' </summary>
    Private HoldErrNumber As Long         'property

    ''' <summary>
    ''' Tables referenced by the generated SELECT, WHERE, GROUP BY and ORDER BY phrases, in the
    ''' order found; element 0 becomes the main table.
    ''' </summary>
    Private NeededTables() As String
    ''' <summary>
    ''' Counter that gives each aliased table its suffix, so the alias built at count 3 for table
    ''' Items is Items_3. It grows across GenerateSQL calls until Clear and is checked against
    ''' HoldAliasLimit.
    ''' </summary>
    Private AliasNumber As Integer
    ''' <summary>
    ''' Scratch array that receives pjAppendArray's result before it is assigned back to
    ''' NeededTables.
    ''' </summary>
    Private AltNeededTables() As String
    Private LastJoinTable As String

    Private ValueComparerArray() As String

    ''' <summary>
    ''' First table of the SELECT phrases; BuildJoinAlias and BuildSubQuery start their join path
    ''' searches from it.
    ''' </summary>
    Private MainTargetTable As String
    ''' <summary>
    ''' Single-element start set handed to NodeFunctions.FindPath, holding MainTargetTable.
    ''' </summary>
    Private MainTargetArray() As String
    Private MainTargetSegments(,) As String
    ''' <summary>
    ''' Path returned by NodeFunctions.FindPath, read here as one column per hop with the from-table
    ''' in row 0 and the to-table in row 1.
    ''' </summary>
    Private MainTargetPath(,) As String

    ''' <summary>
    ''' Raw TableDelimiter value; CreateControl compares it with the mySQLDelimiter members to
    ''' choose the bracket or quote balance check.
    ''' </summary>
    Private HoldDelimiter As Long                 'property 
    ''' <summary>
    ''' Text around a table or field name. The blank pair (" " and "") finds names by a leading
    ''' space, which is why CleanString pads phrases with spaces and several helpers switch to ""
    ''' and " " when they build names for this pair.
    ''' </summary>
    Private LeftDelimiter As String = " "
    Private RightDelimiter As String = ""
    ''' <summary>
    ''' First characters a control's tag must start with, ignoring case, for ScanControls to treat
    ''' the control as a search control.
    ''' </summary>
    Private HoldTagPrefix As String = "SQL"     'property
    Private HoldPropertyDelimiter As String = "@" 'property
    ''' <summary>
    ''' When True, CleanInjection rewrites each text value before it is put into a phrase.
    ''' </summary>
    Private HoldInjectionCheck As Boolean = True       'property
    ''' <summary>
    ''' Highest AliasNumber that BuildJoinAlias may reach before it reports error 478 or 479.
    ''' </summary>
    Private HoldAliasLimit As Long = 6                 'property

    Private HoldArraySize As Long 'property

    Private HoldSQL As String           'property
    Private HoldSelect As String        'property
    Private HoldFrom As String          'property
    Private HoldWhere As String         'property
    Private HoldOrderBy As String       'property
    Private HoldGroupBy As String       'property

    ''' <summary>
    ''' Set by ScanControls. Web forms read the tag from the control's Attributes collection and
    ''' list items through Items; other forms read them through properties.
    ''' </summary>
    Private HoldUseAttributes As Boolean
    ''' <summary>
    ''' Keeps the platform that the first ScanControls call after Clear detected, so recursive scans
    ''' of child controls don't detect it again.
    ''' </summary>
    Private ScannedAlready As Boolean
    ''' <summary>
    ''' Property that names a control: "ID" on web forms, "Name" otherwise.
    ''' </summary>
    Private NameOrID As String
    Private FormType As String
    Private Platform As String
    Private ChildProperty As String  ' property name for HasControls (ASP.NET) or HasChildren (.NET)
    Private LineNum As Long ' used to capture line number at point of error
    ''' <summary>
    ''' Error number that CreateControl stored with its last failure; ScanControls and AddControl
    ''' return it when CreateControl fails.
    ''' </summary>
    Private PostControl As Long
    ''' <summary>
    ''' Values for TableDelimiter: 0 for the blank pair, 1 for square brackets, 2 for double quotes.
    ''' </summary>
    Private Enum mySQLDelimiter
        spBlank
        spSquareBrackets
        spDoubleQuotes
    End Enum

#Region "Properties"
    Public ReadOnly Property Log() As String
        Get
            Log = HoldDump
        End Get
    End Property
    Public ReadOnly Property SQL() As String
        Get
            SQL = HoldSQL
        End Get
    End Property
    Public ReadOnly Property SQLSelect() As String
        Get
            SQLSelect = HoldSelect
        End Get
    End Property
    Public ReadOnly Property SQLFrom() As String
        Get
            SQLFrom = HoldFrom
        End Get
    End Property
    Public ReadOnly Property SQLWhere() As String
        Get
            SQLWhere = HoldWhere
        End Get
    End Property
    Public ReadOnly Property SQLOrderBy() As String
        Get
            SQLOrderBy = HoldOrderBy
        End Get
    End Property
    Public ReadOnly Property SQLGroupBy() As String
        Get
            SQLGroupBy = HoldGroupBy
        End Get
    End Property
    Public Property InjectionCheck() As Boolean
        Get
            InjectionCheck = HoldInjectionCheck
        End Get
        Set(ByVal Value As Boolean)
            HoldInjectionCheck = Value
        End Set
    End Property
    Public Property ErrNumber() As Long
        Get
            ErrNumber = HoldErrNumber
        End Get
        Set(ByVal Value As Long)
            HoldErrNumber = Value
        End Set
    End Property
    Public Property ErrDescription() As String
        Get
            ErrDescription = HoldErrDescription
        End Get
        Set(ByVal Value As String)
            HoldErrDescription = Value
        End Set
    End Property
    Public Property TableDelimiter() As Long

        Get
            TableDelimiter = HoldDelimiter
        End Get

        Set(ByVal Value As Long)
            HoldDelimiter = Value
            ' The delimiter pair follows the value: 1 gives [ and ], 2 gives a double quote on
            ' both sides, and 0 or any other number gives the blank pair. Set this before
            ' declaring joins or adding controls, because parsing uses whatever pair is current at
            ' that time.
            Select Case Value
                Case mySQLDelimiter.spSquareBrackets
                    LeftDelimiter = "["
                    RightDelimiter = "]"
                Case mySQLDelimiter.spDoubleQuotes
                    LeftDelimiter = """"
                    RightDelimiter = """"
                Case Else
                    LeftDelimiter = " "
                    RightDelimiter = ""
            End Select
        End Set
    End Property
    Public Property AliasLimit() As Long

        Get
            AliasLimit = HoldAliasLimit
        End Get

        Set(ByVal Value As Long)
            HoldAliasLimit = Value
        End Set
    End Property
    Public Property PropertyDelimiter() As String

        Get
            PropertyDelimiter = HoldPropertyDelimiter
        End Get

        Set(ByVal Value As String)
            ' Appending "" turns Nothing into an empty string, and an empty delimiter falls back
            ' to "@", so token parsing always has a delimiter.
            HoldPropertyDelimiter = Value & ""
            If HoldPropertyDelimiter = "" Then
                HoldPropertyDelimiter = "@"
            End If
        End Set
    End Property
    Public Property TagPrefix() As String

        Get
            ' Read back in upper case; ScanControls compares tags with the stored value
            ' case-insensitively anyway.
            TagPrefix = UCase(HoldTagPrefix & "")
        End Get

        Set(ByVal Value As String)
            HoldTagPrefix = Value
        End Set
    End Property
    Friend Sub New()
        MyBase.New()
    End Sub
#End Region
#Region "Methods"
    ''' <summary>
    ''' Resets the builder for a new query: it removes all controls and joins and resets the alias
    ''' counter, the log and the platform choice. Error numbers from 1100 up stay set, so such
    ''' errors survive a Clear. The function returns no explicit value.
    ''' </summary>
    Public Function Clear() As Boolean

        mySearchCollection.Clear()
        JoinDefinitionCount = Nothing
        ReDim JoinDefArray(3, 0)
        AliasNumber = Nothing
        HoldDump = ""
        ScannedAlready = False

        If HoldErrNumber < 1100 Then
            HoldErrNumber = 0
            HoldErrDescription = ""
        End If

    End Function
    ''' <summary>
    ''' Records one join for later path finding. JoinOn must name exactly two tables through
    ''' table.field pairs, such as [Orders].[CustID] = [Customers].[ID]. When UnaliasedTable2Name is
    ''' given, the stored text becomes "Name AS [secondtable] ON ...", so the second table is an
    ''' alias of that name. Returns 0 on success or the error number 201 to 204.
    ''' </summary>
    Public Function DeclareJoin(ByVal JoinType As String, ByVal JoinOn As String, _
    Optional ByVal UnaliasedTable2Name As String = "") As Long

        Dim myValid As Boolean

        Dim NewJoinOn As String
        Dim TableNames() As String


        ' Validate input

        If HoldErrNumber > 0 Then Exit Function

        If JoinType = "" Then
            HoldErrNumber = 201
            HoldErrDescription = "DeclareJoin Error:  Blank Join Type for Join Definition: '" & _
            JoinOn & "'"
            Return HoldErrNumber
        End If

        ' Only these three join types are accepted, matched without regard to case; the type is
        ' stored as the caller wrote it.
        Select Case UCase(JoinType)
            Case "INNER JOIN", "LEFT JOIN", "LEFT OUTER JOIN"
                myValid = True
        End Select

        If myValid = False Then
            HoldErrNumber = 202
            HoldErrDescription = _
            "DeclareJoin Error:  Invalid Join Type of '" & JoinType & _
            "' for Join Definition: '" & JoinOn & "'"
            Return HoldErrNumber
        End If

        If JoinOn = "" Then
            HoldErrNumber = 203
            HoldErrDescription = "DeclareJoin Error:  Blank Join Definition"
            Return HoldErrNumber
        End If

        ' ParseJoinDefinitionTables drops repeats, so a join of a table to itself counts as one
        ' table and fails here with 204.
        TableNames = ParseJoinDefinitionTables(JoinOn)

        If UBound(TableNames) <> 1 Then
            HoldErrNumber = 204
            HoldErrDescription = "DeclareJoin Error:  Join Definition must have exactly 2 tables, but it includes " _
            & UBound(TableNames) + 1 & " tables instead: " & JoinOn
            Return HoldErrNumber
        End If

        ' Example with square brackets: DeclareJoin("LEFT JOIN", "[Orders].[ID] = [O2].[OrderID]",
        ' "Orders") stores "Orders AS [O2] ON [Orders].[ID] = [O2].[OrderID]". The " AS " later
        ' tells FindJoinDefinition not to insert the table name again.
        If UnaliasedTable2Name > "" Then
            NewJoinOn = UnaliasedTable2Name & " AS " & LeftDelimiter & TableNames(1) & RightDelimiter _
            & " ON " & JoinOn
        Else
            NewJoinOn = JoinOn
        End If


        'Store record in JoinDefArray

        ReDim Preserve JoinDefArray(3, JoinDefinitionCount)
        ' The array grows by one column per join because ReDim Preserve may only change the last
        ' dimension, which is why the joins run along the second index.
        JoinDefArray(0, JoinDefinitionCount) = TableNames(0)
        JoinDefArray(1, JoinDefinitionCount) = TableNames(1)
        JoinDefArray(2, JoinDefinitionCount) = JoinType
        JoinDefArray(3, JoinDefinitionCount) = NewJoinOn

        JoinDefinitionCount = JoinDefinitionCount + 1

        ' User Dump for DeclareJoin

        HoldDump = HoldDump & vbNewLine & "DeclareJoin: " & NewJoinOn & vbNewLine
        HoldDump = HoldDump & "Table 1: " & TableNames(0) & vbNewLine
        HoldDump = HoldDump & "Table 2: " & TableNames(1) & vbNewLine

    End Function
    ''' <summary>
    ''' Builds the full query from the controls and joins in a fixed order. Referencing controls
    ''' first hand their clause to the control they name, and the SELECT phrases then decide the
    ''' main table. The WHERE, NOT WHERE, GROUP BY and ORDER BY phrases follow; any aliases they
    ''' need are declared as joins while they are built. Only then is the FROM clause built, so it
    ''' sees those alias joins. Returns 0 or an error number and leaves the parts in the SQL
    ''' properties.
    ''' </summary>
    Public Function GenerateSQL() As Long

        Dim mySelect As String
        Dim myFrom As String
        Dim myWhere As String
        Dim myNotWhere As String
        Dim myGroupBy As String
        Dim myOrderBy As String

        Dim mySQLPhrase As String
        Dim myPhrase As String

        Dim SelectFound As Boolean = False
        Dim myTableList() As String
        Dim myIndex As Integer

        Dim myOtherTableList() As String

        Dim myNeededTables As String

        Dim myControl As SearchControl

        Try

            If HoldErrNumber > 0 Then
                Exit Function
            End If

            ' Initialize tables array

            ReDim NeededTables(0)
            ' The first slot starts blank, and the check after the SELECT loops relies on it
            ' staying blank when no table was found.
            NeededTables(0) = ""

            ' Obtain all values from controls with Reference Controls  
            For myIndex = 0 To mySearchCollection.Count - 1
                myControl = mySearchCollection.Item(myIndex)
                If myControl.ReferencedControl > "" Then
                    'Check TrueFalse value of control's reference control

                    If TestControlTruth(myControl, 1) = True Then
                        Dim myReferenceControl As SearchControl
                        myReferenceControl = FindControlByName(myControl.ReferencedControl)
                        If myReferenceControl Is Nothing Then
                            HoldErrNumber = 305
                            GenerateSQL = 305
                            HoldErrDescription = "GenerateSQL Error:  Could not find the control '" _
                            & myControl.ReferencedControl & "' referred to by '" & myControl.Name & "'"
                            Exit Function
                        Else
                            myReferenceControl.SQLClause = myControl.SQLClause
                            myReferenceControl.SQLPhrase = myControl.SQLPhrase
                            myReferenceControl.Token = myControl.Token
                            myReferenceControl.AllOrAny = myControl.AllOrAny
                            myReferenceControl.PropertyName = myControl.PropertyName
                            myReferenceControl.SelectedPropertyName = myControl.SelectedPropertyName
                        End If
                    End If
                    ' Each referencing control, whether it passed its clause on or not, gets the
                    ' clause "X", which no loop below matches, so it never adds a phrase of its
                    ' own.
                    myControl.SQLClause = "X"
                    myControl.SQLClause2 = "X"
                End If
            Next


            ' Generate SELECT list for Primary Query and 
            ' sub-selects with INTO for View and Table build functions

            For myIndex = 0 To mySearchCollection.Count - 1
                myControl = mySearchCollection.Item(myIndex)
                ' Each control may contribute its first part (SQLClause) and its second part
                ' (SQLClause2). TestControlTruth lets through only a part whose TRUE/FALSE keyword
                ' matches the control's state, and a part without a keyword always passes.
                If UCase(myControl.SQLClause) = "SELECT" Then
                    If TestControlTruth(myControl, 1) = True Then
                        ' An empty phrase means the control gave no value, so it adds nothing and
                        ' does not count as a SELECT.
                        mySQLPhrase = GenerateSQLPhrase(myControl, 1)
                        If mySQLPhrase > "" Then
                            If mySelect = "" Then
                                mySelect = "SELECT "
                            End If

                            If mySelect <> "SELECT " Then
                                mySelect = mySelect & ", "
                            End If

                            mySelect = mySelect & mySQLPhrase

                            ' The phrase's tables are appended to NeededTables so that the FROM
                            ' clause can join them.
                            AltNeededTables = pjAppendArray(NeededTables, _
                           ExtractTables(mySQLPhrase, True))
                            NeededTables = AltNeededTables

                            SelectFound = True
                        End If
                    End If
                End If

                If UCase(myControl.SQLClause2) = "SELECT" Then
                    If TestControlTruth(myControl, 2) = True Then
                        mySQLPhrase = GenerateSQLPhrase(myControl, 2)
                        If mySQLPhrase > "" Then
                            If mySelect = "" Then
                                mySelect = " SELECT "
                            End If

                            If mySelect <> " SELECT " Then
                                mySelect = mySelect & ", "
                            End If

                            mySelect = mySelect & mySQLPhrase

                            AltNeededTables = pjAppendArray(NeededTables, _
                           ExtractTables(mySQLPhrase, True))
                            NeededTables = AltNeededTables

                            SelectFound = True
                        End If
                    End If
                End If
            Next
            If SelectFound = False Then
                HoldErrNumber = 401
                HoldErrDescription = "GenerateSQL Error:  No Select Clause found.  There must be at least one SELECT clause."
                Return HoldErrNumber
            End If
            If NeededTables(0) = "" Then
                HoldErrNumber = 402
                HoldErrDescription = "GenerateSQL Error:  No Select Table found.  There must be at least one table in the SELECT clause."
                Return HoldErrNumber
            End If

            ' The first table found in the SELECT phrases becomes the main table. For example,
            ' SELECT [Orders].[ID], [Customers].[Name] makes Orders the main table and the start
            ' of the FROM clause.
            MainTargetTable = NeededTables(0)


            ' Generate WHERE list for Primary Query and sub-selects
            HoldWhere = ""

            ' WHERE phrases are each wrapped in parentheses and joined with AND; "A.x = 1" and
            ' "B.y = 2" give " WHERE (A.x = 1) AND (B.y = 2)".
            For myIndex = 0 To mySearchCollection.Count - 1
                myControl = mySearchCollection.Item(myIndex)
                If UCase(myControl.SQLClause) = "WHERE" Then
                    If TestControlTruth(myControl, 1) = True Then
                        mySQLPhrase = GenerateSQLPhrase(myControl, 1)
                        If mySQLPhrase > "" Then
                            If HoldWhere = "" Then
                                HoldWhere = " WHERE "
                            End If

                            If HoldWhere <> " WHERE " Then
                                HoldWhere = HoldWhere & " AND "
                            End If

                            HoldWhere = HoldWhere & "(" & mySQLPhrase & ")"

                            AltNeededTables = pjAppendArray(NeededTables, _
                            ExtractTables(mySQLPhrase, True))
                            NeededTables = AltNeededTables
                        End If
                    End If
                End If

                If UCase(myControl.SQLClause2) = "WHERE" Then
                    If TestControlTruth(myControl, 2) = True Then
                        mySQLPhrase = GenerateSQLPhrase(myControl, 2)
                        If mySQLPhrase > "" Then
                            If HoldWhere = "" Then
                                HoldWhere = " WHERE "
                            End If

                            If HoldWhere <> " WHERE " Then
                                HoldWhere = HoldWhere & " AND "
                            End If

                            HoldWhere = HoldWhere & "(" & mySQLPhrase & ")"

                            AltNeededTables = pjAppendArray(NeededTables, _
                            ExtractTables(mySQLPhrase, True))
                            NeededTables = AltNeededTables
                        End If
                    End If
                End If
            Next

            ' Generate NOT IN List for Subquery

            Dim myOtherTables(0) As String
            ' NOT WHERE phrases build their own WHERE text and table list, kept apart from
            ' NeededTables so that those tables are joined only inside the subquery.
            myOtherTables(0) = ""

            For myIndex = 0 To mySearchCollection.Count - 1
                myControl = mySearchCollection.Item(myIndex)
                If UCase(myControl.SQLClause) = "NOT WHERE" Then
                    If TestControlTruth(myControl, 1) = True Then
                        mySQLPhrase = GenerateSQLPhrase(myControl, 1)
                        If mySQLPhrase > "" Then
                            If myNotWhere = "" Then
                                myNotWhere = " WHERE "
                            End If

                            If myNotWhere <> " WHERE " Then
                                myNotWhere = myNotWhere & " AND "
                            End If

                            myNotWhere = myNotWhere & "(" & mySQLPhrase & ")"

                            myOtherTableList = pjAppendArray(myOtherTables, _
                                                ExtractTables(mySQLPhrase, True))
                            myOtherTables = myOtherTableList
                        End If
                    End If
                End If

                If UCase(myControl.SQLClause2) = "NOT WHERE" Then
                    If TestControlTruth(myControl, 2) = True Then
                        mySQLPhrase = GenerateSQLPhrase(myControl, 2)
                        If mySQLPhrase > "" Then
                            If myNotWhere = "" Then
                                myNotWhere = " WHERE "
                            End If

                            If myNotWhere <> " WHERE " Then
                                myNotWhere = myNotWhere & " AND "
                            End If

                            myNotWhere = myNotWhere & "(" & mySQLPhrase & ")"

                            myOtherTableList = pjAppendArray(myOtherTables, _
                                                ExtractTables(mySQLPhrase, True))
                            myOtherTables = myOtherTableList
                        End If
                    End If
                End If
            Next

            ' Add subquery for NOT IN list to WHERE list

            If myNotWhere > "" Then
                ' The whole NOT WHERE set becomes one more AND condition of the form (main.field
                ' NOT IN (SELECT ...)), built by BuildSubQuery.
                If HoldWhere = "" Then
                    HoldWhere = " WHERE "
                End If

                If HoldWhere <> " WHERE " Then
                    HoldWhere = HoldWhere & " AND "
                End If

                HoldWhere = HoldWhere & BuildSubQuery(myOtherTables, myNotWhere)
            End If


            ' Generate GROUP BY List for Primary Query

            For myIndex = 0 To mySearchCollection.Count - 1
                ' GROUP BY and ORDER BY items are joined with commas in control order, and their
                ' tables are added to the FROM clause too.
                myControl = mySearchCollection.Item(myIndex)
                If UCase(myControl.SQLClause) = "GROUP BY" Then
                    If TestControlTruth(myControl, 1) = True Then
                        myPhrase = GenerateSQLPhrase(myControl, 1)
                        If myPhrase > "" Then
                            If myGroupBy = "" Then
                                myGroupBy = " GROUP BY "
                            End If

                            If myGroupBy <> " GROUP BY " Then
                                myGroupBy = myGroupBy & ", "
                            End If

                            myGroupBy = myGroupBy & myPhrase

                            AltNeededTables = pjAppendArray(NeededTables, _
                            ExtractTables(myPhrase, True))
                            NeededTables = AltNeededTables
                        End If
                    End If
                End If

                If UCase(myControl.SQLClause2) = "GROUP BY" Then
                    If TestControlTruth(myControl, 2) = True Then
                        myPhrase = GenerateSQLPhrase(myControl, 2)
                        If myPhrase > "" Then
                            If myGroupBy = "" Then
                                myGroupBy = " GROUP BY "
                            End If

                            If myGroupBy <> " GROUP BY " Then
                                myGroupBy = myGroupBy & ", "
                            End If

                            myGroupBy = myGroupBy & myPhrase

                            AltNeededTables = pjAppendArray(NeededTables, _
                            ExtractTables(myPhrase, True))
                            NeededTables = AltNeededTables
                        End If
                    End If
                End If
            Next

            ' Generate ORDER BY List for Primary Query 

            HoldOrderBy = ""

            For myIndex = 0 To mySearchCollection.Count - 1
                myControl = mySearchCollection.Item(myIndex)
                If UCase(myControl.SQLClause) = "ORDER BY" Then
                    If TestControlTruth(myControl, 1) = True Then
                        myPhrase = GenerateSQLPhrase(myControl, 1)
                        If myPhrase > "" Then
                            If HoldOrderBy = "" Then
                                HoldOrderBy = " ORDER BY "
                            End If

                            If HoldOrderBy <> " ORDER BY " Then
                                HoldOrderBy = HoldOrderBy & ", "
                            End If

                            HoldOrderBy = HoldOrderBy & myPhrase

                            AltNeededTables = pjAppendArray(NeededTables, _
                            ExtractTables(myPhrase, True))
                            NeededTables = AltNeededTables
                        End If
                    End If
                End If

                If UCase(myControl.SQLClause2) = "ORDER BY" Then
                    If TestControlTruth(myControl, 2) = True Then
                        myPhrase = GenerateSQLPhrase(myControl, 2)
                        If myPhrase > "" Then
                            If HoldOrderBy = "" Then
                                HoldOrderBy = " ORDER BY "
                            End If

                            If HoldOrderBy <> " ORDER BY " Then
                                HoldOrderBy = HoldOrderBy & ", "
                            End If

                            HoldOrderBy = HoldOrderBy & myPhrase

                            AltNeededTables = pjAppendArray(NeededTables, _
                            ExtractTables(myPhrase, True))
                            NeededTables = AltNeededTables
                        End If
                    End If
                End If
            Next

            ' Build FROM clauses

            myTableList = pjRemoveDuplicatesInArray(NeededTables)

            ' Repeated tables are dropped first; BuildFromClause starts from the first element of
            ' the resulting list.
            HoldFrom = BuildFromClause(myTableList)

            HoldSelect = mySelect
            HoldGroupBy = myGroupBy
            ' Every part except the SELECT list begins with a space, so the parts concatenate
            ' directly, as in "SELECT a.b FROM ... WHERE (...) ORDER BY ...".
            HoldSQL = mySelect & HoldFrom & HoldWhere & myGroupBy & HoldOrderBy

            ' Returns 0 unless a helper such as BuildFromClause or BuildJoinAlias set an error
            ' along the way.
            Return HoldErrNumber

        Catch

            ' An unexpected exception is reported as 572 unless an error number is already set,
            ' and its text is appended to any existing description.
            If HoldErrNumber = 0 Then
                HoldErrNumber = 572
                GenerateSQL = 572
            End If

            HoldErrDescription = HoldErrDescription & " GenerateSQL - Program Error: " _
            & Err.Number & " - " & Err.Description
        End Try

    End Function
    ''' <summary>
    ''' Reads each control of a form through late binding with CallByName, so both Windows Forms and
    ''' web forms work. Each control whose tag starts with TagPrefix becomes a SearchControl
    ''' carrying the control's current values, and the method calls itself on controls that have
    ''' children. Returns 0 or an error number.
    ''' </summary>
    Public Function ScanControls(ByVal theForm As Object) As Long

        Dim myForm As Object
        Dim myControl As Object
        Dim myControls As Object
        Dim myControlCollection As IEnumerator

        Dim myIDorName As String
        Dim myTag As String
        Dim myValue As Long
        Dim myControlknown As Integer
        Dim mySearchControl As SearchControl

        Dim myAttribsFound As Boolean
        Dim myBoolean As Boolean
        Dim myString As String

        Dim myFormName As String

        Try
            If HoldErrNumber > 0 Then Exit Function
            myControls = CallByName(theForm, "Controls", CallType.Get)

            ' The type name decides the platform: a name beginning with "ASP." or containing
            ' "System.Web" means a web form.
            FormType = theForm.GetType.ToString

            If Not ScannedAlready Then
                ScannedAlready = True
                If FormType.StartsWith("ASP.") Or FormType.IndexOf("System.Web") > -1 Then
                    Platform = "ASP.NET"
                    HoldUseAttributes = True
                    NameOrID = "ID"
                    ChildProperty = "HasControls"
                Else
                    Platform = ".NET"
                    HoldUseAttributes = False
                    NameOrID = "Name"
                    ChildProperty = "HasChildren"
                End If
            End If

            HoldDump = HoldDump & vbNewLine & "Scan Controls Object: " & theForm.GetType.ToString & vbNewLine

            If GetControlPropertyValue(theForm, NameOrID, "S", myString, myAttribsFound) Then
                myFormName = myString
            End If
            HoldDump = HoldDump & "Start Scan of: " & myFormName & vbNewLine

            For Each myControl In myControls
                HoldDump = HoldDump & vbNewLine & "Control Type: " & _
                myControl.GetType.ToString & vbNewLine

                If Not GetControlPropertyValue(myControl, NameOrID, "S", myString, myAttribsFound) Then
                End If
                myIDorName = myString

                ' A failed tag read leaves myString empty. The empty tag then fails the prefix
                ' test, and the error the read set is cleared at the end of this control's pass.
                If Not GetControlPropertyValue(myControl, "Tag", "S", myString, myAttribsFound) Then
                End If
                myTag = myString

                HoldDump = HoldDump & "Control " & NameOrID & ": " & myIDorName & vbNewLine
                HoldDump = HoldDump & "Tag: " & myTag & vbNewLine

                mySearchControl = New SearchControl

                ' The prefix test ignores case: with TagPrefix "SQL", a tag "sql WHERE ..." is
                ' taken and a blank tag isn't.
                If UCase(Microsoft.VisualBasic.Left(myTag, Len(HoldTagPrefix))) = UCase(HoldTagPrefix) Then
                    mySearchControl = CreateControl(myIDorName, myTag)
                    ' On failure CreateControl returns no usable control, so the error code it
                    ' left in PostControl is returned at once and the scan stops.
                    If HoldErrNumber > 0 Then
                        Return PostControl
                    End If

                    ' For a control with TRUE/FALSE keywords, the state comes from the property
                    ' named after the keyword, such as Checked, and both parts share that one
                    ' state. Value holds it as 1 or 0, because True is -1 in Visual Basic.
                    If mySearchControl.TrueFalseString > "" Or _
                       mySearchControl.TrueFalseString2 > "" Then
                        If Not GetControlPropertyValue(myControl, mySearchControl.TruePropertyName, _
                        "B", myString, myBoolean) Then
                            HoldDump = HoldDump & "Could not get value for property " & _
                            mySearchControl.TruePropertyName & vbNewLine
                            ' Stops the whole scan, leaving error 588 from GetControlPropertyValue
                            ' set.
                            Exit Function
                        End If
                        mySearchControl.TrueFalse = myBoolean
                        mySearchControl.TrueFalse2 = myBoolean
                        mySearchControl.Value = myBoolean * -1  ' convert to short integer
                        HoldDump = HoldDump & "Control True/False Value: " & _
                        mySearchControl.TrueFalse & vbNewLine
                    End If

                    Dim myListPropertyName As String
                    Dim mySelectedPropertyname As String

                    myListPropertyName = ""
                    mySelectedPropertyname = ""

                    If mySearchControl.PropertyName > "" Then
                        myListPropertyName = mySearchControl.PropertyName
                    ElseIf mySearchControl.PropertyName2 > "" Then
                        myListPropertyName = mySearchControl.PropertyName2
                    End If

                    If mySearchControl.SelectedPropertyName > "" Then
                        mySelectedPropertyname = mySearchControl.SelectedPropertyName
                    ElseIf mySearchControl.SelectedPropertyName2 > "" Then
                        mySelectedPropertyname = mySearchControl.SelectedPropertyName2
                    End If

                    ' Text boxes, and check boxes that don't refer to another control, take their
                    ' single value from the token's property, cleaned by CleanInjection; a
                    ' referring check box needs only its state.
                    If mySearchControl.ControlType = "Textbox" Or _
                    (mySearchControl.ControlType = "Checkbox" And _
                    mySearchControl.ReferencedControl = "") Then
                        HoldDump = HoldDump & "Property Name: " & myListPropertyName & vbNewLine
                        If myListPropertyName > "" Then
                            If Not GetControlPropertyValue(myControl, myListPropertyName, "S", _
                            myString, myAttribsFound) Then
                                HoldErrNumber = 594
                                ScanControls = 594
                                HoldErrDescription = "Property Error in Control: " & _
                                mySearchControl.Name & ": Can't get property value for Property: " & _
                                myListPropertyName & vbNewLine
                                Exit Function
                            End If
                            HoldDump = HoldDump & "Property Value: " & myString & vbNewLine
                            myString = CleanInjection(myString & "")
                            mySearchControl.Text = myString
                        End If
                    End If


                    ' List controls read items one index at a time until a read fails, at most
                    ' 1000 items (indices 0 to 999). Each item's text goes to TextItem and, when
                    ' the token names a selection word, its selected state goes to SelectedItem.
                    ' TextArraySize ends as the number of items read.
                    If mySearchControl.ControlType = "Listbox" And _
                    myListPropertyName > "" Then
                        ' The markers 3000 to 3006 appear as Source in the error text when the
                        ' Catch below runs, showing how far the list read got.
                        LineNum = 3000
                        myValue = 0

                        ' When the one word names the items to take (Checked, Selected), each item's
                        ' value is the item itself, or its ValueMember column when the items are rows.
                        If myListPropertyName = mySelectedPropertyname Then
                            GetControlPropertyValue(myControl, "ValueMember", "S", myString, myAttribsFound)
                            myListPropertyName = myString
                        End If

                        Do
                            LineNum = 3001

                            If GetControlArrayPropertyValue(myControl, myListPropertyName, _
                            myValue, "S", myString, myAttribsFound) = False Then
                                LineNum = 3002

                                If myValue = 0 Then
                                    HoldDump = HoldDump & "Property Array: " & myListPropertyName & " is empty, or property name is invalid" & vbNewLine
                                End If
                                Exit Do

                            End If
                            LineNum = 3003

                            mySearchControl.TextItem(myValue) = myString

                            LineNum = 3004

                            ' Each item starts unselected and keeps that state when the token
                            ' names no selection word; GenerateSQLPhrase then takes all items.
                            mySearchControl.SelectedItem(myValue) = False


                            LineNum = 3005

                            mySearchControl.TextArraySize = myValue + 1

                            LineNum = 3006

                            HoldDump = HoldDump & "Property Array: " & myListPropertyName & _
                            "(" & myValue & "): " & myString & vbNewLine

                            If mySelectedPropertyname > "" Then
                                If GetControlArrayPropertyValue(myControl, mySelectedPropertyname, _
                                myValue, "B", myString, myBoolean) Then

                                    mySearchControl.SelectedItem(myValue) = myBoolean

                                    HoldDump = HoldDump & "Selected Array: " & mySelectedPropertyname & _
                                 "(" & myValue & "): " & myBoolean & vbNewLine
                                Else
                                    ' A failed selection read ends the list at this item, whose
                                    ' text is already stored.
                                    Exit Do

                                End If
                            End If

                            myValue = myValue + 1

                            If myValue > 999 Then Exit Do

                        Loop

                        ' The read that ends the loop can report error 589; clearing it here keeps
                        ' the end of the list from counting as a failure of the scan.
                        HoldErrNumber = 0
                        HoldErrDescription = ""

                    End If

                    ' The control is added even when its property value was empty; a control whose
                    ' token has no value later adds no phrase, because ReplacePropertyTokens gives
                    ' "".
                    AddToCollection(mySearchControl, mySearchControl.Name)

                End If

                ' Child controls (HasControls on web forms, HasChildren otherwise) are scanned
                ' with the same settings, so a tagged control inside a container is found; a
                ' failure inside the child scan stops this scan too.
                If GetControlPropertyValue(myControl, ChildProperty, "B", myString, myBoolean) _
                    = True Then
                    If myBoolean = True Then
                        ScanControls(myControl)
                        If HoldErrNumber > 0 Then Return HoldErrNumber
                    End If
                End If

                ' Errors left by failed property reads on this control are cleared here, so one
                ' such control doesn't stop the scan of its siblings.
                HoldErrNumber = 0
                HoldErrDescription = ""

            Next myControl

            ScanControls = HoldErrNumber

            HoldDump = HoldDump & "End Scan of: " & myFormName & vbNewLine

        Catch
            ' An unexpected exception is reported as 531 unless an error is already set, with
            ' LineNum appended as Source.
            If HoldErrNumber = 0 Then
                HoldErrNumber = 531
                ScanControls = 531
            End If
            HoldErrDescription = HoldErrDescription & " ScanControls - Program Error: " _
            & Err.Number & " - " & Err.Description & " Source: " & LineNum

        End Try

    End Function
    ''' <summary>
    ''' Adds one search control from values the caller supplies instead of a live form control.
    ''' ControlTrue gives the state for TRUE/FALSE keywords, PropertyValue gives the text for a text
    ''' box or unreferenced check box, and PropertyValues gives the items of a list. Returns 0 or an
    ''' error number.
    ''' </summary>
    Public Function AddControl(ByVal ControlName As String, _
    ByVal TagParameter As String, _
    ByVal ControlTrue As Boolean, _
    ByVal PropertyValue As String, _
    ByRef PropertyValues() As String) As Long

        Dim myPropertyName As String
        Dim mySelectedPropertyname As String
        Dim myNewString As String
        Dim myNewArray() As String = Nothing
        Dim myNewControl As SearchControl
        Dim myValue As Long
        Dim myCount As Long
        Dim myArrayFlag As Boolean

        Try


            If HoldErrNumber > 0 Then Exit Function

            HoldDump = HoldDump & vbNewLine & "Add Control: " & vbNewLine

            HoldDump = HoldDump & "Control Name: " & ControlName & vbNewLine
            HoldDump = HoldDump & "Tag: " & TagParameter & vbNewLine


            ' Only an array whose GetArrayCount is above zero is used; a list control without one
            ' keeps no items and so adds no phrase.
            If IsArray(PropertyValues) And _
             GetArrayCount(PropertyValues) > 0 Then
                myArrayFlag = True
                myNewArray = PropertyValues
            End If

            myNewControl = CreateControl(ControlName, TagParameter)
            If HoldErrNumber > 0 Then
                Return PostControl
            End If

            ' Any TRUE/FALSE keyword makes the control a Checkbox here, even one that
            ' CreateControl typed as a Listbox, so the list block below is then skipped.
            If myNewControl.TrueFalseString > "" Or _
               myNewControl.TrueFalseString2 > "" Then
                myNewControl.TrueFalse = ControlTrue
                myNewControl.TrueFalse2 = ControlTrue
                myNewControl.Value = ControlTrue * -1  ' convert to short integer
                myNewControl.ControlType = "Checkbox"
                HoldDump = HoldDump & "Control True/False Value: " & myNewControl.TrueFalse & vbNewLine
            End If

            If myNewControl.PropertyName > "" Then
                myPropertyName = myNewControl.PropertyName
            ElseIf myNewControl.PropertyName2 > "" Then
                myPropertyName = myNewControl.PropertyName2
            End If

            If myNewControl.SelectedPropertyName > "" Then
                mySelectedPropertyname = myNewControl.SelectedPropertyName
            ElseIf myNewControl.SelectedPropertyName2 > "" Then
                mySelectedPropertyname = myNewControl.SelectedPropertyName2
            End If

            If myNewControl.ControlType = "Textbox" Or _
            (myNewControl.ControlType = "Checkbox" And _
            myNewControl.ReferencedControl = "") Then
                HoldDump = HoldDump & "Property Name: " & myPropertyName & vbNewLine
                If myPropertyName > "" Then
                    myNewString = PropertyValue & ""
                    HoldDump = HoldDump & "Property Value: " & myNewString & vbNewLine
                    myNewString = CleanInjection(myNewString & "")
                    myNewControl.Text = myNewString
                End If
            End If


            If myNewControl.ControlType = "Listbox" And _
            myPropertyName > "" And _
            myArrayFlag Then
                myValue = 0

                ' Items are copied from index 0 until GetArrayValue fails past the end of the
                ' array (error 590, cleared below) or until 1000 items have been read.
                Do

                    If GetArrayValue(myNewControl.Name, myNewArray, _
                    myValue, myNewString) = False Then
                        If myValue = 0 Then
                            HoldDump = HoldDump & "Property Array: " & myPropertyName & " is empty, or property name is invalid" & vbNewLine
                        End If
                        Exit Do

                    End If

                    ' Items added here stay unselected, so a token that names a selection word
                    ' takes none of them in GenerateSQLPhrase, while a token without one takes
                    ' them all.
                    myNewControl.TextItem(myValue) = myNewString

                    myNewControl.SelectedItem(myValue) = False

                    myNewControl.TextArraySize = myValue + 1

                    HoldDump = HoldDump & "Property Array: " & myPropertyName & _
                    "(" & myValue & "): " & myNewString & vbNewLine


                    myValue = myValue + 1
                    If myValue > 999 Then Exit Do
                Loop

                HoldErrNumber = 0
                HoldErrDescription = ""
            End If

            AddToCollection(myNewControl, myNewControl.Name)

            Return 0
        Catch
            ' An unexpected exception is reported as 571 unless an error is already set, and its
            ' text is appended to the description.
            If HoldErrNumber = 0 Then
                HoldErrNumber = 571
                AddControl = 571
            End If
            HoldErrDescription = HoldErrDescription & " GenerateSQL - Program Error: " _
            & Err.Number & " - " & Err.Description

        End Try

    End Function

#End Region

#Region "Private Functions"
    Private Function GenerateSQLPhrase(ByVal theSearchControl As sqlpopnet.SearchControl, _
                                       ByVal theNumber As Integer) As String

        ' The control's phrase for part theNumber with its property token replaced by the
        ' control's value; "" when the control gives no value. A list gives one phrase per taken
        ' item, joined with OR (ANY) or AND (ALL). Under ALL every item after the first reads its
        ' table through a new alias, so that one result row can match all the items.

        Dim myPhrase As String
        Dim myToken As String
        Dim myAllOrAny As String
        Dim myItemPhrase As String
        Dim myTable As String
        Dim myAlias As String
        Dim myResult As String = ""
        Dim myCount As Integer
        Dim myIndex As Long
        Dim myTakeAll As Boolean

        If theNumber = 1 Then
            myPhrase = theSearchControl.SQLPhrase
            myToken = theSearchControl.Token
            myAllOrAny = theSearchControl.AllOrAny
        Else
            myPhrase = theSearchControl.SQLPhrase2
            myToken = theSearchControl.Token2
            myAllOrAny = theSearchControl.AllOrAny2
        End If

        ' A phrase without a property token is used as written, so such a control contributes
        ' whenever its TRUE/FALSE test passes.
        If myToken = "" Then
            Return myPhrase
        End If

        ' For text and check box controls, the single Text value fills each token; an empty Text
        ' yields "" and drops the phrase.
        If myAllOrAny <> "ALL" And myAllOrAny <> "ANY" Then
            Return ReplacePropertyTokens(myPhrase, theSearchControl.Text)
        End If

        ' With no word naming which items to take, every listed item is taken.
        myTakeAll = (theSearchControl.SelectedPropertyName & theSearchControl.SelectedPropertyName2 = "")

        For myIndex = 0 To theSearchControl.TextArraySize - 1
            If myTakeAll OrElse theSearchControl.SelectedItem(myIndex) Then
                myItemPhrase = ReplacePropertyTokens(myPhrase, CleanInjection(theSearchControl.TextItem(myIndex) & ""))
                If myItemPhrase > "" Then
                    ' Under ALL, the second and later items need their own copy of the phrase's
                    ' first table. BuildJoinAlias declares a joined alias, and this item's table
                    ' qualifier is switched to it. An empty alias means the alias limit was hit or
                    ' no join path was found, and the whole phrase is dropped.
                    If myAllOrAny = "ALL" And myCount > 0 Then
                        myTable = ExtractTables(myPhrase, True)(0)
                        myAlias = BuildJoinAlias(myTable)
                        If myAlias = "" Then
                            Return ""
                        End If
                        ' A space is added in front so that a name at the very start matches when
                        ' the delimiter pair is blank, and Mid removes it again. For example,
                        ' "Orders.Qty = 5" with alias Orders_2 becomes " Orders_2.Qty = 5" and
                        ' then "Orders_2.Qty = 5".
                        myItemPhrase = Mid(Replace(" " & myItemPhrase, LeftDelimiter & myTable & RightDelimiter & ".", _
                        LeftDelimiter & myAlias & RightDelimiter & "."), 2)
                    End If

                    ' When the second item arrives, the first is wrapped in parentheses. Items A,
                    ' B and C under ANY give "A", then "(A) OR (B)", then "(A) OR (B) OR (C)",
                    ' where each letter stands for the phrase filled with one item's value.
                    If myCount = 1 Then
                        myResult = "(" & myResult & ")"
                    End If
                    If myCount > 0 Then
                        myResult = myResult & IIf(myAllOrAny = "ALL", " AND ", " OR ") & "(" & myItemPhrase & ")"
                    Else
                        myResult = myItemPhrase
                    End If
                    myCount = myCount + 1
                End If
            End If
        Next

        HoldDump = HoldDump & "Phrase for " & theSearchControl.Name & ": " & myResult & vbNewLine

        Return myResult

    End Function
    Private Function ReplacePropertyTokens(ByVal thePhrase As String, ByVal theValue As String) As String

        ' Every property token in the phrase replaced by theValue; "" when there is no value.
        ' Tokens are replaced from the last to the first so that the value can't be read as a
        ' token.

        Dim myPositions(,) As Integer
        Dim myResult As String = thePhrase
        Dim myIndex As Integer

        ' An empty value drops the phrase entirely rather than leaving a token or an empty
        ' comparison in the SQL.
        If theValue & "" = "" Then
            Return ""
        End If

        myPositions = pjGetKeywordPositionArray(thePhrase, HoldPropertyDelimiter, HoldPropertyDelimiter, True)
        If myPositions(0, 0) > 0 Then
            For myIndex = UBound(myPositions, 2) + 1 To 1 Step -1
                myResult = pjReplaceKeyword(myResult, theValue, HoldPropertyDelimiter, HoldPropertyDelimiter, myIndex, True)
            Next
        End If

        Return myResult

    End Function
    ''' <summary>
    ''' Parses a tag into a new SearchControl and checks it. A tag holds the prefix, an optional
    ''' "Name:" word naming a referenced control, and one or two parts split by ";". Each part is an
    ''' optional TRUE or FALSE with a property name, then a clause keyword and a phrase, as in "SQL
    ''' TRUE Checked WHERE [Orders].[Shipped] = 1; FALSE Checked WHERE [Orders].[Shipped] = 0". On
    ''' the first failed check it sets HoldErrNumber and PostControl and returns Nothing.
    ''' </summary>
    Private Function CreateControl(ByVal theName As String, _
                                   ByVal theTag As String) As sqlpopnet.SearchControl

        Dim myName As String
        Dim myTag As String
        Dim probeControl As SearchControl

        Dim myCleanTag As String
        Dim myLeftFirstWord As String

        Dim myLeftPhrase As String
        Dim myLeftCount As Long
        Dim myRightCount As Long
        Dim myPhraseCheck As String

        Dim myToken As String
        Dim myPhraseToken As String
        Dim myPhraseToken2 As String
        Dim thePhraseToken As String
        Dim thePhraseToken2 As String

        Dim theControl As New SearchControl

        myName = theName
        myTag = theTag

        myCleanTag = pjRemoveWhiteSpace(myTag & "")
        myCleanTag = InsertSpaces(myCleanTag)
        myLeftFirstWord = pjExtractString(myCleanTag, 2, " ")


        ' The word after the prefix names a referenced control when it ends in ":" and is longer
        ' than two characters, so "Chk1:" refers to Chk1, while "A:" is not taken as a reference.
        If Microsoft.VisualBasic.Right(myLeftFirstWord, 1) = ":" And _
            Len(myLeftFirstWord) > 2 Then
            theControl.ReferencedControl = Microsoft.VisualBasic.Left(myLeftFirstWord, Len(myLeftFirstWord) - 1)
        End If

        HoldDump = HoldDump & "Referenced Control: " & theControl.ReferencedControl & vbNewLine


        theControl.Name = myName

        ' The two parts are parsed separately, but only part 1 supplies the property for the
        ' TRUE/FALSE state, so both parts read their state from that one property.
        theControl.SQLClause = GetSQLClause(myCleanTag, "Clause", 1)
        theControl.SQLPhrase = GetSQLClause(myCleanTag, "Phrase", 1)
        theControl.TrueFalseString = GetSQLClause(myCleanTag, "TrueFalseString", 1)
        theControl.TruePropertyName = GetSQLClause(myCleanTag, "TruePropertyName", 1)

        theControl.SQLClause2 = GetSQLClause(myCleanTag, "Clause", 2)
        theControl.SQLPhrase2 = GetSQLClause(myCleanTag, "Phrase", 2)
        theControl.TrueFalseString2 = GetSQLClause(myCleanTag, "TrueFalseString", 2)

        HoldDump = HoldDump & "Clause 1: " & theControl.SQLClause & vbNewLine
        HoldDump = HoldDump & "Phrase 1: " & theControl.SQLPhrase & vbNewLine
        HoldDump = HoldDump & "True/False Property Name: " & theControl.TruePropertyName & vbNewLine
        HoldDump = HoldDump & "True/False Keyword 1: " & theControl.TrueFalseString & vbNewLine
        HoldDump = HoldDump & "Clause 2: " & theControl.SQLClause2 & vbNewLine
        HoldDump = HoldDump & "Phrase 2: " & theControl.SQLPhrase2 & vbNewLine
        HoldDump = HoldDump & "True/False Keyword 2: " & theControl.TrueFalseString2 & vbNewLine

        ' Check parsed values

        If Len(theControl.Name) < 1 Then
            HoldErrNumber = 508
            PostControl = 508
            HoldErrDescription = "Control Name Error: Control name is blank.  Tag is: " & myCleanTag
            Exit Function
        End If
        ' Names must be unique regardless of case, because FindControlByName and references
        ' compare them in upper case.
        probeControl = FindControlByName(theControl.Name)
        If Not probeControl Is Nothing Then
            HoldErrNumber = 509
            PostControl = 509
            HoldErrDescription = "Control Name Error: " & theControl.Name & ": There is another control with this name.  Each control must have a unique name."
            Exit Function
        End If
        If theControl.SQLClause = "" Then
            HoldErrNumber = 510
            PostControl = 510
            HoldErrDescription = "Clause Error in Control: " & theControl.Name & ": Missing or invalid first clause."
            Exit Function
        End If
        If theControl.SQLPhrase = "" Then
            HoldErrNumber = 510
            PostControl = 510
            HoldErrDescription = "Phrase Error in Control: " & theControl.Name & ": Missing first phrase."
            Exit Function
        End If
        ' A TRUE/FALSE keyword needs the following word as the property to read the state from.
        ' GetSQLClause blanks that word when it is a clause keyword, so "TRUE WHERE ..." fails
        ' here with 518.
        If theControl.TrueFalseString > "" AndAlso theControl.TruePropertyName = "" Then
            HoldErrNumber = 518
            PostControl = 518
            HoldErrDescription = "True/False Property Error in Control: " & theControl.Name & ": True/False keyword in first phrase does not have a following Property Name."
            Exit Function
        End If

        ' A second part needs both a clause and a phrase; having only one of them is error 511.
        If (theControl.SQLPhrase2 = "" And theControl.SQLClause2 > "") Or _
            (theControl.SQLPhrase2 > "" And theControl.SQLClause2 = "") Then
            HoldErrNumber = 511
            PostControl = 511
            HoldErrDescription = "Clause/Phrase Error in Control: " & theControl.Name & ": Missing or invalid second clause or phrase."
            Exit Function
        End If
        If theControl.SQLClause2 > "" Then
            ' With two parts, both or neither must carry TRUE/FALSE (512). Two parts with the same
            ' clause must have different keywords (513), such as TRUE and FALSE, so they never
            ' both feed the same clause.
            If theControl.TrueFalseString > "" And theControl.TrueFalseString2 = "" _
                Or theControl.TrueFalseString = "" And theControl.TrueFalseString2 > "" Then
                HoldErrNumber = 512
                PostControl = 512
                HoldErrDescription = "True/False Error in Control: " & theControl.Name & ": True/False keywords must be in pairs."
                Exit Function
            Else
                If theControl.SQLClause = theControl.SQLClause2 And theControl.TrueFalseString = theControl.TrueFalseString2 Then
                    HoldErrNumber = 513
                    PostControl = 513
                    HoldErrDescription = "True/False Error in Control: " & theControl.Name & ": True/False keywords must be present and different when the two Clause keywords are the same."
                    Exit Function
                End If
            End If
            ' A referencing control may have only one part, because GenerateSQL copies just part 1
            ' to the control it names.
            If theControl.ReferencedControl > "" Then
                HoldErrNumber = 514
                PostControl = 514
                HoldErrDescription = "Clause Error in Control: " & theControl.Name & ": Can't have two Clauses with a RefControl."
                Exit Function
            End If
        End If

        ' With brackets, the counts of [ and ] in the phrase must match: "[Orders].[Qty" gives 2
        ' against 1 and error 516. With double quotes, the count must be even (517).
        If HoldDelimiter = mySQLDelimiter.spSquareBrackets Then
            myLeftCount = pjCountString(theControl.SQLPhrase, LeftDelimiter)
            myRightCount = pjCountString(theControl.SQLPhrase, RightDelimiter)
            If myLeftCount <> myRightCount Then
                HoldErrNumber = 516
                PostControl = 516
                HoldErrDescription = "Phrase Error in Control: " & theControl.Name & ": Unbalanced open/close brackets for table/fieldnames"
                Exit Function
            End If
        End If

        If HoldDelimiter = mySQLDelimiter.spDoubleQuotes Then
            myLeftCount = pjCountString(theControl.SQLPhrase, LeftDelimiter)
            If myLeftCount Mod 2 <> 0 Then
                HoldErrNumber = 517
                PostControl = 517
                HoldErrDescription = "Phrase Error in Control: " & theControl.Name & ": Unbalanced open/close brackets for table/fieldnames"
            End If
        End If
        If theControl.SQLPhrase2 > "" Then
            If HoldDelimiter = mySQLDelimiter.spSquareBrackets Then
                myLeftCount = pjCountString(theControl.SQLPhrase2, LeftDelimiter)
                myRightCount = pjCountString(theControl.SQLPhrase2, RightDelimiter)
                If myLeftCount <> myRightCount Then
                    HoldErrNumber = 516
                    PostControl = 516
                    HoldErrDescription = "Phrase 2 Error in Control: " & theControl.Name & ": Unbalanced open/close brackets for table/fieldnames"
                    Exit Function
                End If
            End If

            If HoldDelimiter = mySQLDelimiter.spDoubleQuotes Then
                myLeftCount = pjCountString(theControl.SQLPhrase2, LeftDelimiter)
                If myLeftCount Mod 2 <> 0 Then
                    HoldErrNumber = 517
                    PostControl = 517
                    HoldErrDescription = "Phrase 2 Error in Control: " & theControl.Name & ": Unbalanced open/close brackets for table/fieldnames"
                End If
            End If
        End If

        ' A referencing control must carry TRUE/FALSE, since GenerateSQL uses that test to decide
        ' whether to hand its clause on.
        If theControl.ReferencedControl > "" And theControl.TrueFalseString = "" Then
            HoldErrNumber = 515
            PostControl = 515
            HoldErrDescription = "RefControl Error in Control: " & theControl.Name & ": When referencing another control, must use True/False keyword"
            Exit Function
        End If

        ' Parse @ operator from first phrase
        myPhraseToken = FindToken(theControl.SQLPhrase)

        ' FindToken returns a text starting with "Error" when a phrase holds two different tokens;
        ' throughout this method 501 marks part 1 and 502 marks part 2.
        If Microsoft.VisualBasic.Left(myPhraseToken, 5) = "Error" Then
            HoldErrNumber = 501
            PostControl = 501
            HoldErrDescription = "PropertyToken Error in Control: " & theControl.Name & ": " & myPhraseToken
            Exit Function
        End If

        ' Parse @ operator from second phrase 
        myPhraseToken2 = FindToken(theControl.SQLPhrase2)

        If Microsoft.VisualBasic.Left(myPhraseToken2, 5) = "Error" Then
            HoldErrNumber = 502
            PostControl = 502
            HoldErrDescription = "PropertyToken Error in Control: " & theControl.Name & ": " & myPhraseToken2
            Exit Function
        End If

        theControl.Token = myPhraseToken
        theControl.Token2 = myPhraseToken2

        HoldDump = HoldDump & "Token 1: " & myPhraseToken & vbNewLine & _
        "Token 2: " & myPhraseToken2 & vbNewLine


        ' Parse @Property

        thePhraseToken = FindTokenKeyword(theControl.Token, "Property")
        ' FindTokenKeyword splits the token into the property name, the selection word and
        ' ALL/ANY; a token of more than three words gives an "Error" text.
        If Microsoft.VisualBasic.Left(thePhraseToken, 5) = "Error" Then
            HoldErrNumber = 501
            PostControl = 501
            HoldErrDescription = "PropertyToken Error in Control: " & theControl.Name _
            & ": " & thePhraseToken
            Exit Function
        End If

        thePhraseToken2 = FindTokenKeyword(theControl.Token2, "Property")
        If Microsoft.VisualBasic.Left(thePhraseToken2, 5) = "Error" Then
            HoldErrNumber = 502
            PostControl = 502
            HoldErrDescription = "PropertyToken Error in Control: " & theControl.Name _
            & ": " & thePhraseToken2
            Exit Function
        End If

        theControl.PropertyName = thePhraseToken
        theControl.PropertyName2 = thePhraseToken2

        ' Parse @Selected

        thePhraseToken = FindTokenKeyword(theControl.Token, "Selected")
        If Microsoft.VisualBasic.Left(thePhraseToken, 5) = "Error" Then
            HoldErrNumber = 501
            PostControl = 501
            HoldErrDescription = "PropertyToken Error in Control: " & theControl.Name _
            & ": " & thePhraseToken
            Exit Function
        End If

        thePhraseToken2 = FindTokenKeyword(theControl.Token2, "Selected")
        If Microsoft.VisualBasic.Left(thePhraseToken2, 5) = "Error" Then
            HoldErrNumber = 502
            PostControl = 502
            HoldErrDescription = "PropertyToken Error in Control: " & theControl.Name _
            & ": " & thePhraseToken2
            Exit Function
        End If

        theControl.SelectedPropertyName = thePhraseToken
        theControl.SelectedPropertyName2 = thePhraseToken2

        ' Parse @AllOrAny

        thePhraseToken = FindTokenKeyword(theControl.Token, "AllOrAny")
        If Microsoft.VisualBasic.Left(thePhraseToken, 5) = "Error" Then
            HoldErrNumber = 501
            PostControl = 501
            HoldErrDescription = "PropertyToken Error in Control: " & theControl.Name _
            & ": " & thePhraseToken
            Exit Function
        End If

        thePhraseToken2 = FindTokenKeyword(theControl.Token2, "AllOrAny")
        If Microsoft.VisualBasic.Left(thePhraseToken2, 5) = "Error" Then
            HoldErrNumber = 502
            PostControl = 502
            HoldErrDescription = "PropertyToken Error in Control: " & theControl.Name _
            & ": " & thePhraseToken2
            Exit Function
        End If

        theControl.AllOrAny = thePhraseToken
        theControl.AllOrAny2 = thePhraseToken2

        ' Find Table Name and Field Name following Clause Keyword (Updeclared alias)

        theControl.TableField = FirstTableField(theControl.SQLPhrase)

        ' Find first operator
        theControl.Operator = GetFirstOperator(theControl.SQLPhrase)

        ' A control is a Listbox if either part has ALL or ANY, otherwise a Checkbox if either
        ' part has TRUE/FALSE, otherwise a Textbox. This type decides which values ScanControls
        ' and AddControl read for it.
        If theControl.AllOrAny = "ALL" Or theControl.AllOrAny = "ANY" Or _
        theControl.AllOrAny2 = "ALL" Or theControl.AllOrAny2 = "ANY" Then
            theControl.ControlType = "Listbox"
        Else
            If theControl.TrueFalseString > "" Or theControl.TrueFalseString2 > "" Then
                theControl.ControlType = "Checkbox"
            Else
                theControl.ControlType = "Textbox"
            End If
        End If

        HoldDump = HoldDump & "Sqlpop Type: " & theControl.ControlType & vbNewLine

        Return theControl

    End Function
    ''' <summary>
    ''' Insertion keeps the collection sorted by upper-cased name: the control goes before the first
    ''' control whose name sorts after it, or at the end. Adding "beta" to [Alpha, Gamma] gives
    ''' [Alpha, beta, Gamma]. Returns no explicit value.
    ''' </summary>
    Private Function AddToCollection(ByRef theControl As sqlpopnet.SearchControl, ByVal theControlName As String) As Boolean

        Dim myControlName As String
        Dim myIndex As Integer
        Dim mySpliced As Boolean

        myControlName = UCase(theControlName & "")

        For myIndex = 0 To mySearchCollection.Count - 1
            If myControlName < UCase(mySearchCollection.Item(myIndex).Name) Then
                mySearchCollection.Insert(myIndex, theControl)
                mySpliced = True
                Exit For
            End If
        Next

        If mySpliced = False Then
            mySearchCollection.Add(theControl)
        End If
    End Function
    ''' <summary>
    ''' Linear search that ignores case; it returns Nothing when no control has the name, which
    ''' GenerateSQL and CreateControl test for.
    ''' </summary>
    Private Function FindControlByName(ByVal theName As String) As sqlpopnet.SearchControl

        Dim myIndex As Integer
        For myIndex = 0 To mySearchCollection.Count - 1
            If UCase(mySearchCollection.Item(myIndex).Name) = UCase(theName) Then
                ' Pass control object to calling function
                FindControlByName = mySearchCollection.Item(myIndex)
                Exit For
            End If
        Next

    End Function
    ''' <summary>
    ''' Decides whether one part of a control applies. It is True when the part has no TRUE/FALSE
    ''' keyword, or when "TRUE" meets a True state or "FALSE" meets a False state, and False
    ''' otherwise. An unchecked box with part 1 "TRUE ..." and part 2 "FALSE ..." uses only part 2.
    ''' </summary>
    Private Function TestControlTruth(ByVal theSearchControl As sqlpopnet.SearchControl, _
                                      ByVal theNumber As Integer) As Boolean

        Dim myTrue As Boolean = True
        Dim myString As String
        Dim myBoolean As Boolean

        If theNumber = 1 Then
            myString = theSearchControl.TrueFalseString
            myBoolean = theSearchControl.TrueFalse
        Else
            myString = theSearchControl.TrueFalseString2
            myBoolean = theSearchControl.TrueFalse2
        End If

        If myString = "TRUE" And myBoolean = myTrue Then
            Return True
        End If

        If myString = "FALSE" And myBoolean = False Then
            Return True
        End If

        If myString = "" Then
            Return True
        End If

    End Function

    ''' <summary>
    ''' Copies the two table names of each join into the graph that NodeFunctions.FindPath searches,
    ''' one column per join, with a type letter in row 2. JoinDefArray must already have been
    ''' dimensioned by Clear or DeclareJoin.
    ''' </summary>
    Private Function BuildNodeSegments() As String(,)

        ' Build segments array
        Dim mySegments(2, UBound(JoinDefArray, 2)) As String
        Dim x, y As Integer

        For y = 0 To UBound(JoinDefArray, 2)
            mySegments(0, y) = JoinDefArray(0, y)
            mySegments(1, y) = JoinDefArray(1, y)

            If JoinDefArray(2, y) = "INNER JOIN" Then
                mySegments(2, y) = "B"
            Else
                mySegments(2, y) = "L"
            End If
            mySegments(2, y) = "B"
        Next

        Return mySegments

    End Function

    ''' <summary>
    ''' Returns one item of a tag part. theNumber picks part 1 (the text before the first ";") or
    ''' part 2 (the text after it, or "" when there is no ";"). theClauseOrPhrase picks
    ''' "TrueFalseString", "TruePropertyName", "Clause" or "Phrase". A part of fewer than two words
    ''' gives "" for each item.
    ''' </summary>
    Private Function GetSQLClause(ByVal theTagParameter As String, _
    ByVal theClauseOrPhrase As String, _
    ByVal theNumber As Long) As String

        Dim myText As String
        ' Find the logical start of the tag and find first blank after it.
        Dim myStart As Integer

        ' First working string contains text AFTER the tag end - and begins with Clause
        Dim myTempText As String

        ' Second working string contains only first or second clause
        Dim myTempText2 As String


        ' Variables returned by the operation
        ' Contains either first or second clause (SELECT/FROM/WHERE - determined by theNumber)

        Dim myKeywords As Microsoft.VisualBasic.Collection
        Dim myClauses As Microsoft.VisualBasic.Collection

        ' Any truefalsestring appearing at the beginning of the phrase
        Dim myTrueFalse As String
        ' May contain the true/false property name
        Dim myProperty As String


        ' Save the TagParameter
        myText = Trim(theTagParameter)

        ' Find the start of the tag, its any non-blank character.
        myStart = InStr(myText, " ")

        ' Now find end of the tag, the FIRST blank AFTER the start. Since any number of 
        ' blanks can occur between the leading tag and the start of the clauses in the 
        ' second phrase, we must remove the tag and the blanks between the tag and the clauses.

        If myStart > 0 Then
            ' Now we have a working string that starts with the word following the tag.
            myTempText = Trim(Mid(myText, myStart + 1))
        Else
            ' Without any space, the whole text is kept as it is.
            myTempText = myText
        End If

        ' remove any true/false identifier and property from start of phrase here

        myTempText2 = pjExtractString(myTempText, 1, " ")

        ' A "Name:" word marking a referenced control is dropped, using the same length rule as
        ' CreateControl.
        If Microsoft.VisualBasic.Right(myTempText2, 1) = ":" And _
            Len(myTempText2) > 2 Then
            myText = Mid(myTempText, Len(myTempText2) + 1)
        Else
            myText = myTempText
        End If

        myTempText = myText

        Dim myNumElements As Long
        myNumElements = pjCountString(myTempText, ";")


        If theNumber = 1 Then
            myTempText = Trim(pjExtractString(myTempText, 1, ";"))
        End If

        If theNumber = 2 Then
            If myNumElements > 0 Then
                myTempText = Trim(pjExtractString(myTempText, 2, ";"))
            Else
                myTempText = ""
            End If
        End If

        myClauses = pjExtractCollection(myTempText, " ")

        If myClauses.Count < 2 Then
            GetSQLClause = ""
        Else

            ' TRUE or FALSE counts only as the first word of the part; the match ignores case and
            ' the result is upper case.
            If UCase(myClauses.Item(1)) = "TRUE" Then
                myTrueFalse = "TRUE"
            End If

            If UCase(myClauses.Item(1)) = "FALSE" Then
                myTrueFalse = "FALSE"
            End If

            If theClauseOrPhrase = "TrueFalseString" Then
                GetSQLClause = myTrueFalse
                Return GetSQLClause
            End If

            If myTrueFalse = "TRUE" Or myTrueFalse = "FALSE" Then
                myProperty = myClauses.Item(2)
            End If

            ' The word after TRUE/FALSE is the state property unless it is a clause word, so "TRUE
            ' WHERE ..." yields no property.
            Select Case UCase(myProperty)
                Case "WHERE", "NOT", "SELECT", "ORDER", "GROUP"
                    myProperty = ""
            End Select


            If theClauseOrPhrase = "TruePropertyName" Then
                GetSQLClause = myProperty
            End If

            Dim myLocation As Integer
            Dim myResult1 As String
            Dim myResult2 As String

            myTempText = Trim(myTempText)

            ' Keywords are tested in a fixed order, and a later match overrides an earlier one, so
            ' "NOT WHERE x" first matches "WHERE " and is then taken as NOT WHERE. The phrase is
            ' the text after the keyword; each offset equals the keyword's length with its
            ' trailing space, for example 6 for "WHERE ".
            myLocation = InStr(UCase(myTempText), "WHERE ")
            If myLocation > 0 Then
                myResult1 = "WHERE"
                myResult2 = Mid(myTempText, myLocation + 6)
            End If

            myLocation = InStr(UCase(myTempText), "NOT WHERE ")
            If myLocation > 0 Then
                myResult1 = "NOT WHERE"
                myResult2 = Mid(myTempText, myLocation + 10)
            End If

            myLocation = InStr(UCase(myTempText), "SELECT ")
            If myLocation > 0 Then
                myResult1 = "SELECT"
                myResult2 = Mid(myTempText, myLocation + 7)
            End If

            myLocation = InStr(UCase(myTempText), "ORDER BY ")
            If myLocation > 0 Then
                myResult1 = "ORDER BY"
                myResult2 = Mid(myTempText, myLocation + 9)
            End If

            myLocation = InStr(UCase(myTempText), "GROUP BY ")
            If myLocation > 0 Then
                myResult1 = "GROUP BY"
                myResult2 = Mid(myTempText, myLocation + 9)
            End If

            ' Return clause or phrase based on theClauseOrPhraseArg
            If theClauseOrPhrase = "Clause" Then
                ' For "TRUE Checked WHERE [Orders].[Shipped] = 1", the clause is "WHERE" and the
                ' phrase is "[Orders].[Shipped] = 1".
                GetSQLClause = myResult1
            End If

            If theClauseOrPhrase = "Phrase" Then
                GetSQLClause = myResult2
            End If

        End If

    End Function
    ''' <summary>
    ''' Declares a new aliased copy of theTable joined into the query and returns the alias name, or
    ''' "" when the alias limit is hit or no join path is found. The alias name is a table name plus
    ''' "_" plus the next AliasNumber.
    ''' </summary>
    Private Function BuildJoinAlias(ByVal theTable As String) As String

        Dim myResult As String

        Dim myLeftDelimiter As String
        Dim myRightDelimiter As String

        ' With the blank pair, field names are built with no left text and a trailing space, as in
        ' "Orders.ID ".
        If LeftDelimiter = " " Then
            myLeftDelimiter = ""
            myRightDelimiter = " "
        Else
            myLeftDelimiter = LeftDelimiter
            myRightDelimiter = RightDelimiter
        End If

        ' Find one join path between the target table and theTable (no multiples unless restrictive)
        ' current main target table is currently either the primary table or the last table in the alias string
        ' Generate an Aliased join defintion from it to theTable

        If MainTargetTable = theTable Then
            ' base table - to - first level table simple join
            ' find field from JoinDefArray for base table
            Dim myRightField As String
            Dim myRightTable As String
            Dim myAliasedTable As String
            Dim myJoinDef As String

            ' When theTable is the main table, it is joined to itself on the first join field
            ' declared for it. With brackets, join field ID and alias number 1, this gives
            ' "[Orders] AS [Orders_1] ON [Orders].[ID] = [Orders_1].[ID]".
            myRightField = FindJoinFieldForTable(MainTargetTable)

            myRightTable = theTable

            AliasNumber = AliasNumber + 1

            ' Past the limit the error is set and the result stays empty, which makes
            ' GenerateSQLPhrase drop the phrase.
            If HoldAliasLimit < AliasNumber Then
                HoldErrNumber = 478
                HoldErrDescription = "GenerateSQL Error:  Number of required aliased tables exceeds current limit of " _
                & HoldAliasLimit & ".  Either raise the AliasLimit property or restrict user from selecting that many items from list boxes."
            Else

                myAliasedTable = myRightTable & "_" & AliasNumber

                myJoinDef = LeftDelimiter & myRightTable & RightDelimiter _
     & " AS " & LeftDelimiter & myAliasedTable & RightDelimiter _
     & " ON " & LeftDelimiter & myRightTable & RightDelimiter _
     & "." & myLeftDelimiter & myRightField & myRightDelimiter _
     & " = " & LeftDelimiter & myAliasedTable & RightDelimiter _
     & "." & myLeftDelimiter & myRightField & myRightDelimiter


                ' Stored as an INNER JOIN so that BuildFromClause can reach the alias through the
                ' join graph like any declared table.
                DeclareJoin("INNER JOIN", myJoinDef)

                myResult = myAliasedTable
            End If

        Else

            ' Build ReDimensionJoinDef Array
            ReDim MainTargetArray(0)
            ReDim MainTargetPath(0, 0)
            MainTargetArray(0) = MainTargetTable
            MainTargetSegments = BuildNodeSegments()

            ' Otherwise a join path from the main table to theTable is looked up. The first hop's
            ' other table is aliased on its join field, and each later hop's join text is copied
            ' with its table names suffixed by the same number. With path Orders to Items to Parts
            ' and AliasNumber 2, this gives Items_2 and Parts_2 and returns Parts_2.
            MainTargetPath = NodeFunctions.FindPath(MainTargetArray, MainTargetSegments, theTable, 5)

            If MainTargetPath(0, 0) = "" Then
                HoldErrNumber = 421
                HoldErrDescription = "GenerateSQL Error:  Unable to determine a complete join path from '" _
                    & MainTargetTable & "' to '" & theTable & _
                    "'.  Review the DeclareJoin statements for completeness and accuracy."
                Exit Function
            End If

            ' MainTargetPath(0,0)- boundary two tables 
            ' MainTargetTable - could be in either position

            Dim myJoinDefinition As String
            Dim myJoinTables() As String
            Dim myJoinFields() As String
            Dim x, y As Integer

            myJoinDefinition = FindJoinDefinition(MainTargetPath(0, 0), MainTargetPath(1, 0), False)

            myJoinTables = ExtractTables(myJoinDefinition, False)
            myJoinFields = ExtractFields(myJoinDefinition, False)

            Dim myLeftTable As String = ""
            Dim myRightTable As String = ""
            Dim myLeftField As String = ""
            Dim myRightField As String = ""

            ' In the first hop, the table that isn't the main table is the one aliased, and the
            ' field at the same position is its join field.
            For x = 0 To UBound(myJoinTables)
                If myJoinTables(x) <> MainTargetTable Then
                    myRightTable = myJoinTables(x)
                    myRightField = myJoinFields(x)
                End If
            Next

            If myRightTable = "" Then
                HoldErrNumber = 403
                HoldErrDescription = "GenerateSQL Error:  Unable to determine join table from '" _
                    & MainTargetTable & "' to '" & MainTargetPath(1, 0) & _
                    "'.  Review the DeclareJoin statements for completeness and accuracy."
                Exit Function
            End If

            ' use next entry in join definition to generate an aliased table name
            AliasNumber = AliasNumber + 1

            If HoldAliasLimit < AliasNumber Then
                HoldErrNumber = 479
                HoldErrDescription = "GenerateSQL Error:  Number of required aliased tables exceeds current limit of " _
                & HoldAliasLimit & ".  Either raise the AliasLimit property or restrict user from selecting that many items from list boxes."
            Else

                Dim myAliasedJoin As String
                Dim myAliasedTable As String
                Dim myOldStatement As String
                Dim myNewStatement As String
                Dim myJoinDef As String

                myAliasedTable = myRightTable & "_" & AliasNumber

                myJoinDef = LeftDelimiter & myRightTable & RightDelimiter _
     & " AS " & LeftDelimiter & myAliasedTable & RightDelimiter _
     & " ON " & LeftDelimiter & myRightTable & RightDelimiter _
     & "." & myLeftDelimiter & myRightField & myRightDelimiter _
     & " = " & LeftDelimiter & myAliasedTable & RightDelimiter _
     & "." & myLeftDelimiter & myRightField & myRightDelimiter

                DeclareJoin("INNER JOIN", myJoinDef)

                ' declare aliased joins for the rest of the intermediate tables along the way
                For x = 1 To UBound(MainTargetPath, 2)
                    myJoinDefinition = FindJoinDefinition(MainTargetPath(0, x), MainTargetPath(1, x), False)
                    myJoinTables = ExtractTables(myJoinDefinition, True)

                    ' The first field in the join definition always corresponds to the first table, if inner join
                    myRightTable = MainTargetPath(1, x)
                    myOldStatement = myJoinDefinition

                    ' create an aliased join statement for this intermediate table
                    For y = 0 To UBound(myJoinTables)
                        ' Replace changes each occurrence of the table name in the join text, not
                        ' only whole names.
                        myNewStatement = Replace(myOldStatement, myJoinTables(y), myJoinTables(y) & "_" & AliasNumber)
                        myOldStatement = myNewStatement
                    Next

                    myJoinDef = LeftDelimiter & myRightTable & RightDelimiter & " AS " & LeftDelimiter & myRightTable & "_" & AliasNumber & RightDelimiter & " ON " & myOldStatement
                    myOldStatement = myJoinDef

                    DeclareJoin("INNER JOIN", myJoinDef)

                Next
                myAliasedTable = theTable & "_" & AliasNumber
                myResult = myAliasedTable
            End If

        End If

        Return myResult

    End Function
    ''' <summary>
    ''' Builds the NOT IN condition for the NOT WHERE phrases: the main table's join field must not
    ''' appear among the neighbouring table's join field values from rows that meet those phrases.
    ''' theNotNeededTables(0) is the table the path search aims at.
    ''' </summary>
    Private Function BuildSubQuery(ByRef theNotNeededTables() As String, _
                                   ByVal theWhereClause As String) As String
        Dim mySubQuery As String
        Dim myNotInClause As String
        Dim myLeftDelimiter As String
        Dim myRightDelimiter As String
        Dim myUniqueTables() As String
        Dim myIndex As Integer
        Dim myTables() As String
        Dim myFields() As String
        Dim myString As String

        Dim myLeftTable As String
        Dim myLeftField As String
        Dim myRightTable As String
        Dim myRightField As String

        If LeftDelimiter = " " Then
            myLeftDelimiter = ""
            myRightDelimiter = " "
        Else
            myLeftDelimiter = LeftDelimiter
            myRightDelimiter = RightDelimiter
        End If

        ' Find one join path between the primary target table and the first NOT IN table.
        ' Generate an Aliased join defintion from it to theTable

        Dim myNotIn As String
        myNotIn = theNotNeededTables(0)

        ' The NOT WHERE target must differ from the main table, otherwise the subquery has no
        ' neighbour to join through (error 412).
        If MainTargetTable = myNotIn Then
            HoldErrNumber = 412
            HoldErrDescription = "GenerateSQL Error:  Cannot use NOT WHERE because primary Select table '" _
                & MainTargetTable & "' is the same as the NOT WHERE table '" & myNotIn & _
                "'.   Adjust the SELECT fieldnames or their order to have another table's fieldname appear first.  Controls are processed alphabetically."
            Exit Function
        End If

        ' Build ReDimensionJoinDef Array
        ReDim MainTargetArray(0)
        ReDim MainTargetPath(0, 0)
        MainTargetArray(0) = MainTargetTable
        MainTargetSegments = BuildNodeSegments()
        MainTargetPath = NodeFunctions.FindPath(MainTargetArray, MainTargetSegments, myNotIn, 5)

        If MainTargetPath(0, 0) = "" Then
            HoldErrNumber = 402
            HoldErrDescription = "GenerateSQL Error:  Unable to determine a complete join path from '" _
                & MainTargetTable & "' to '" & myNotIn & _
                "'.  Review the DeclareJoin statements for completeness and accuracy."
            Exit Function
        End If

        ' MainTargetPath(0,0)- boundary two tables 
        ' MainTargetTable - could be in either position


        myString = FindJoinDefinition(MainTargetPath(0, 0), MainTargetPath(1, 0), False)

        myTables = ExtractTables(myString, False)
        myFields = ExtractFields(myString, False)

        ' The first hop of the path from the main table gives both sides of the test: the main
        ' table's join field for the outer test and the neighbour's field for the inner SELECT.
        For myIndex = 0 To UBound(myTables)
            If myTables(myIndex) <> MainTargetTable Then
                myRightTable = myTables(myIndex)
                myRightField = myFields(myIndex)
            Else
                myLeftTable = myTables(myIndex)
                myLeftField = myFields(myIndex)
            End If
        Next

        If myRightTable = "" Then
            HoldErrNumber = 403
            HoldErrDescription = "GenerateSQL Error:  Unable to determine join table from '" _
                & MainTargetTable & "' to '" & MainTargetPath(1, 0) & _
                "'.  Review the DeclareJoin statements for completeness and accuracy."
            Exit Function
        End If

        ' Build the Subquery
        Dim myJoinDef As String



        ' Create new array, concatnating the left-hand myRightTable with the remainder of the theNotNeededTables array.
        Dim myAllTables(UBound(theNotNeededTables) + 1) As String
        ' The neighbour is placed first so that it starts the subquery's FROM clause, followed by
        ' the NOT WHERE tables; repeats are removed before joining.
        myAllTables(0) = myRightTable
        Dim i As Integer

        For i = 0 To UBound(theNotNeededTables)
            myAllTables(i + 1) = theNotNeededTables(i)
        Next

        ' Remove duplicates from myAllTables

        myUniqueTables = pjRemoveDuplicatesInArray(myAllTables)

        ' With brackets, and main table Customers joined to Orders on CustomerID, the result reads
        ' " ([Customers].[CustomerID] NOT IN  ( SELECT [Orders].[CustomerID] FROM ... WHERE (...)
        ' )  ) ".
        mySubQuery = " ( SELECT " & LeftDelimiter & myRightTable & _
        RightDelimiter & "." & myLeftDelimiter & myRightField & myRightDelimiter

        mySubQuery = mySubQuery & BuildFromClause(myUniqueTables) & theWhereClause & " ) "

        myNotInClause = " (" & LeftDelimiter & myLeftTable & RightDelimiter & "." _
         & myLeftDelimiter & myLeftField & myRightDelimiter

        myNotInClause = myNotInClause & " NOT IN " & mySubQuery & " ) "

        BuildSubQuery = myNotInClause

    End Function
    ''' <summary>
    ''' Returns the distinct table names qualifying fields in a join text, so "[Orders].[CustID] =
    ''' [Customers].[ID]" gives Orders and Customers. CleanString first turns "=", "," and "&gt;"
    ''' into spaces, so that a name directly after "=" still starts after a delimiter.
    ''' </summary>
    Private Function ParseJoinDefinitionTables(ByVal JoinDefinition As String) As String()


        Dim myCleanJoinDef As String
        Dim myUniqueTables() As String


        ' Parentheses are left in the string
        myCleanJoinDef = CleanString(JoinDefinition)

        ' Extract all table names, whether single table or fully qualified, unique or not
        Dim myKeywordArray() As String = pjGetKeywordArray(myCleanJoinDef, LeftDelimiter, RightDelimiter & ".", False)
        myUniqueTables = pjRemoveDuplicatesInArray(myKeywordArray)


        ParseJoinDefinitionTables = myUniqueTables
    End Function
    ''' <summary>
    ''' Returns the field that the first declared join naming theTable uses on that table's side. It
    ''' sets error 620 when no join names the table, and 621 when the table isn't found in that
    ''' join's text.
    ''' </summary>
    Private Function FindJoinFieldForTable(ByVal theTable As String) As String
        ' Iterate through JoinDefinitionArray to find a definition containing theTable and return the join field for it.
        ' We don't need any other parameters because at front end, we only need to return the other table name and Field_X alias.

        Dim myJoinDef As String
        Dim myJoinTables() As String
        Dim myJoinFields() As String
        Dim myTableIndex As Integer
        Dim myJoinDefIndex As Integer
        Dim myDefExists As Boolean
        For myJoinDefIndex = 0 To UBound(JoinDefArray, 2)
            If JoinDefArray(0, myJoinDefIndex) = theTable Or JoinDefArray(1, myJoinDefIndex) = theTable Then
                myDefExists = True
                myJoinDef = JoinDefArray(3, myJoinDefIndex)
                Exit For
            End If
        Next

        If myDefExists = False Then
            HoldErrNumber = 620
            HoldErrDescription = "Unable to find Join Definition for table " & theTable
            Exit Function
        End If

        myJoinTables = ExtractTables(myJoinDef, False)
        myJoinFields = ExtractFields(myJoinDef, False)

        For myTableIndex = 0 To UBound(myJoinTables)
            If myJoinTables(myTableIndex) = theTable Then
                FindJoinFieldForTable = myJoinFields(myTableIndex)
                Exit Function
            End If
        Next
        HoldErrNumber = 621
        HoldErrDescription = "Unable to find Join Field for table " & theTable

    End Function
    ''' <summary>
    ''' Returns the stored join text for the table pair, declared in either order, or no value when
    ''' none matches. With IncludeType False, the text is returned as stored. With True, it gets the
    ''' join type in front, plus the right table and " ON " unless it already holds " AS ", and a
    ''' trailing " ) " that closes the "( " opened by BuildFromClause. Asked in the reverse of the
    ''' declared order, LEFT becomes RIGHT and RIGHT becomes LEFT.
    ''' </summary>
    Private Function FindJoinDefinition(ByVal theLeftTable As String, _
                                        ByVal theRightTable As String, _
                                        ByVal IncludeType As Boolean) As String

        Dim myJoin As String
        Dim myJoinDef As String
        Dim phraseExists As Boolean = False
        Dim myPhraseIndex As Integer
        Dim myTrue As Boolean = True
        Dim myInnerJoinType As String = "INNER JOIN"

        Dim myLeftJoinType As String
        Dim myReverseJoinedBuiltAlready As Boolean
        Dim myAliasExistsAlready As Boolean
        Dim myFinishedJoinDef As String
        Dim myTempJoinDef As String

        ' Find existing join definition to return.

        ' We need to check for a LEFT JOIN type and determine whether to return a 
        ' LEFT JOIN, or a RIGHT JOIN as either supplied or REVERSED order of Tables.
        ' If the tables are in reverse order, use existing JoinTable Name before alias.

        For myPhraseIndex = 0 To UBound(JoinDefArray, 2)
            myLeftJoinType = JoinDefArray(2, myPhraseIndex)
            ' And binds tighter than Or, so this matches the pair as (left, right) or as (right,
            ' left).
            If JoinDefArray(0, myPhraseIndex) = theLeftTable And _
               JoinDefArray(1, myPhraseIndex) = theRightTable Or _
               JoinDefArray(0, myPhraseIndex) = theRightTable And _
               JoinDefArray(1, myPhraseIndex) = theLeftTable Then
                phraseExists = True
                myJoin = JoinDefArray(3, myPhraseIndex)
            End If
            If JoinDefArray(0, myPhraseIndex) = theRightTable And _
                JoinDefArray(1, myPhraseIndex) = theLeftTable Then
                myReverseJoinedBuiltAlready = True
                If InStr(JoinDefArray(2, myPhraseIndex), "LEFT") > 0 Then
                    myLeftJoinType = Replace(JoinDefArray(2, myPhraseIndex), "LEFT", "RIGHT")
                Else
                    If InStr(JoinDefArray(2, myPhraseIndex), "RIGHT") > 0 Then
                        myLeftJoinType = Replace(JoinDefArray(2, myPhraseIndex), "RIGHT", "LEFT")
                    End If
                End If
            End If
            If InStr(UCase(myJoin), " AS ") > 0 Then
                myAliasExistsAlready = True
            End If
            If phraseExists = True Then
                If IncludeType = False Then
                    FindJoinDefinition = myJoin
                    Exit Function
                End If
                ' Prepend LEFT JOIN or RIGHT JOIN Type to Join Definition as necessary
                If myAliasExistsAlready = True Then
                    myTempJoinDef = myLeftJoinType & " " & myJoin
                Else
                    myTempJoinDef = myLeftJoinType & " " & LeftDelimiter _
                    & theRightTable & RightDelimiter _
                    & " ON " & myJoin
                End If
                FindJoinDefinition = myTempJoinDef & " ) "
                Exit Function
            End If

        Next


    End Function


    ''' <summary>
    ''' Pads the string with spaces and turns "=", "," and "&gt;" into spaces, so "a.b=c.d" gives "
    ''' a.b c.d " and each name sits between spaces.
    ''' </summary>
    Private Function CleanString(ByVal theString As String) As String

        Dim myString As String
        Dim myCleanString As String
        Dim myString2 As String

        myString = " " & theString & " "
        myString2 = Replace(myString, "=", " ")
        myString = Replace(myString2, ",", " ")
        myString2 = Replace(myString, ">", " ")

        CleanString = myString2

    End Function
    Private Function FindToken(ByVal theString As String) As String
        Dim myKeywordArray() As String = pjGetKeywordArray(theString, HoldPropertyDelimiter, HoldPropertyDelimiter, False)
        Dim myUniqueKeywords() As String
        Dim myCompareMe, myHoldCompare As String

        myHoldCompare = myKeywordArray(0)

        If myHoldCompare = "" Then
            Return ""
        End If

        myUniqueKeywords = pjRemoveDuplicatesInArray(myKeywordArray)

        If UBound(myUniqueKeywords) > 0 Then
            Return "Error: found multiple different property tokens - all tokens in a phrase must be identical."
        Else
            Return myHoldCompare
        End If

    End Function

    ''' <summary>
    ''' Splits a token of up to three words into ALL/ANY, the property name and the selection word,
    ''' all returned in upper case. "ANY Items Selected" gives ANY, ITEMS and SELECTED. "ANY
    ''' Checked" gives CHECKED as both the property and the selection word. "Text" gives property
    ''' TEXT and no selection word.
    ''' </summary>
    Private Function FindTokenKeyword(ByVal theString As String, ByVal WhichWord As String) As String

        ' extract the keyword from the full property token returned from the FindToken function

        Dim theSplitArray As Microsoft.VisualBasic.Collection
        Dim thePropertyName, theAllOrAnyString, theSelectedProperty As String

        If theString & "" = "" Then
            Return ""
        End If


        theSplitArray = pjExtractCollection(theString, " ")

        If theSplitArray.Count > 3 Then
            Return "Error: Too many elements in the token"
        End If


        Dim theOrder1 As String = UCase(theSplitArray.Item(1))
        Dim theOrder2 As String

        If theSplitArray.Count > 1 Then
            theOrder2 = UCase(theSplitArray.Item(2))
        End If

        Dim theOrder3 As String

        If theSplitArray.Count > 2 Then
            theOrder3 = UCase(theSplitArray.Item(3))
        End If

        If theOrder1 = "ALL" Or theOrder1 = "ANY" Then
            theAllOrAnyString = theOrder1
            thePropertyName = theOrder2
            theSelectedProperty = theOrder3
            ' A single word that names a selection (Checked, Selected) also says which items to take
            If theSelectedProperty = "" And (thePropertyName = "CHECKED" Or thePropertyName = "SELECTED") Then
                theSelectedProperty = thePropertyName
            End If
        Else
            thePropertyName = theOrder1
            theSelectedProperty = theOrder2
        End If

        If WhichWord = "AllOrAny" Then
            Return theAllOrAnyString
        ElseIf WhichWord = "Property" Then
            Return thePropertyName
        ElseIf WhichWord = "Selected" Then
            Return theSelectedProperty
        End If


    End Function

    ''' <summary>
    ''' Returns the first table.field in a phrase, rewrapped in the delimiter pair, so
    ''' "[Orders].[Qty] &gt; 5" gives "[Orders].[Qty]"; returns "" when none is found.
    ''' </summary>
    Private Function FirstTableField(ByVal theString As String) As String

        Dim myTables() As String
        Dim myFields() As String
        Dim myLeftDelimiter As String

        myTables = ExtractTables(theString, False)
        myFields = ExtractFields(theString, False)

        If myTables(0) = "" Or myFields(0) = "" Then
            FirstTableField = ""
        Else
            myLeftDelimiter = LeftDelimiter
            If LeftDelimiter = " " Then
                myLeftDelimiter = ""
            End If
            FirstTableField = myLeftDelimiter & myTables(0) & RightDelimiter & "." & myLeftDelimiter & myFields(0) & RightDelimiter
        End If

    End Function
    ''' <summary>
    ''' Returns, in order, the table names that qualify fields in a phrase, so "[Orders].[Qty] =
    ''' [Items].[Qty]" gives Orders and Items. Only identifiers with exactly one "." count. Without
    ''' RemoveDuplicates, callers rely on the result lining up with ExtractFields when they pair
    ''' tables with fields.
    ''' </summary>
    Private Function ExtractTables(ByVal theString As String, _
                                   ByVal RemoveDuplicates As Boolean) As String()

        Dim mySqlLiteral As String
        Dim mySqlStrings() As String
        Dim myKeywordArray() As String
        Dim myUniqueArray() As String

        mySqlStrings = pjGetSQLIdentifiers(CleanString(theString), LeftDelimiter, RightDelimiter)

        For x As Integer = 0 To UBound(mySqlStrings)
            If pjCountString(mySqlStrings(x) & "", ".") <> 1 Then
                mySqlStrings(x) = ""
            End If
            mySqlLiteral = mySqlLiteral & " " & mySqlStrings(x)
        Next

        myKeywordArray = pjGetKeywordArray(mySqlLiteral, LeftDelimiter, RightDelimiter & ".", False)
        If RemoveDuplicates Then
            myUniqueArray = pjRemoveDuplicatesInArray(myKeywordArray)
        Else
            myUniqueArray = myKeywordArray
        End If

        Return myUniqueArray


    End Function
    ''' <summary>
    ''' Field-side counterpart of ExtractTables: it returns the text after the "." of each
    ''' table.field, so the example above gives Qty and Qty.
    ''' </summary>
    Private Function ExtractFields(ByVal theString As String, _
                                   ByVal RemoveDuplicates As Boolean) As String()
        Dim mySqlLiteral As String
        Dim mySqlStrings() As String
        Dim myKeywordArray() As String
        Dim myUniqueArray() As String
        Dim myLeftDelimiter As String
        Dim myRightDelimiter As String

        If LeftDelimiter = " " Then
            myLeftDelimiter = ""
            myRightDelimiter = " "
        Else
            myLeftDelimiter = LeftDelimiter
            myRightDelimiter = RightDelimiter
        End If

        Dim mycleanstring As String

        mycleanstring = CleanString(theString)

        mySqlStrings = pjGetSQLIdentifiers(mycleanstring, LeftDelimiter, RightDelimiter)

        For x As Integer = 0 To UBound(mySqlStrings)
            If pjCountString(mySqlStrings(x) & "", ".") <> 1 Then
                mySqlStrings(x) = ""
            End If
            mySqlLiteral = mySqlLiteral & " " & mySqlStrings(x)
        Next
        myKeywordArray = pjGetKeywordArray(mySqlLiteral, "." & myLeftDelimiter, myRightDelimiter, False)

        If RemoveDuplicates Then
            myUniqueArray = pjRemoveDuplicatesInArray(myKeywordArray)
        Else
            myUniqueArray = myKeywordArray
        End If

        Return myUniqueArray

    End Function
    ''' <summary>
    ''' When InjectionCheck is on, doubles single quotes, turns ";" into a space and removes "--",
    ''' so "O'Brien; --x" becomes "O''Brien  x"; when it is off, the value passes through unchanged.
    ''' </summary>
    Private Function CleanInjection(ByVal theString As Object) As String

        Dim myAltString As String

        If HoldInjectionCheck = False Then
            CleanInjection = theString
        Else
            myAltString = Replace(theString, "'", "''")
            myAltString = Replace(myAltString, ";", " ")
            myAltString = Replace(myAltString, "--", "")
            CleanInjection = myAltString
        End If


    End Function
    ''' <summary>
    ''' Groups controls that share their first table.field with controls later in the collection,
    ''' and sets NeedAlias on the ones whose operator isn't "=" when the group contains an "=".
    ''' </summary>
    Private Function CheckAliasOperators() As Boolean

        ' for each operator from a single column we must possibly invalidate
        ' any preceding or following operators one of which might be equality
        ' we set a flag in the control NeedAlias property if either case applies

        Dim myIndex1, myIndex2, mySubIndex As Integer
        Dim myHold As Integer
        Dim myControl As SearchControl
        Dim myOperatorArray(,) As String
        Dim myEqualityFlag As Boolean
        Const myTrue As Boolean = True


        ' must be a dimensional array
        For myIndex1 = 0 To mySearchCollection.Count - 1
            myControl = mySearchCollection.Item(myIndex1)
            ReDim myOperatorArray(2, mySearchCollection.Count)
            myHold = 0
            myEqualityFlag = False

            If myControl.TableField > "" Then
                myOperatorArray(0, myHold) = myControl.TableField
                myOperatorArray(1, myHold) = myControl.Operator
                myOperatorArray(2, myHold) = myControl.Name
            End If

            For mySubIndex = myIndex1 To mySearchCollection.Count - 1
                myControl = mySearchCollection.Item(mySubIndex)
                If myControl.TableField = myOperatorArray(0, myHold) Then
                    myHold = myHold + 1
                    myOperatorArray(0, myHold) = myControl.TableField
                    myOperatorArray(1, myHold) = myControl.Operator
                    myOperatorArray(2, myHold) = myControl.Name
                End If
            Next

            If myHold > 0 Then
                For myIndex2 = 0 To UBound(myOperatorArray, 2)
                    If myOperatorArray(1, myIndex2) = "=" Then
                        myEqualityFlag = True
                    End If
                Next
            End If

            If myEqualityFlag = myTrue Then
                For myIndex2 = 0 To myHold
                    If myOperatorArray(1, myIndex2) <> "=" Then
                        myControl = FindControlByName(myOperatorArray(2, myIndex2))
                        myControl.NeedAlias = True
                    End If
                Next
            End If
        Next
    End Function
    ''' <summary>
    ''' Builds " FROM ..." starting with the first table, and joins each other table through a path
    ''' found in the join graph from the tables already joined. Each hop wraps the text so far, so
    ''' Orders then Customers gives " FROM ( [Orders] INNER JOIN [Customers] ON [Orders].[CustID] =
    ''' [Customers].[ID] ) ".
    ''' </summary>
    Private Function BuildFromClause(ByRef theNeededTables() As String) As String

        Dim myFrom, myJoinDefinition As String
        Dim x, y, myPathCount As Integer
        Dim myPath(,) As String
        Dim myNodeSegments(,) As String
        Dim myArray(0) As String

        If HoldErrNumber > 0 Then
            Exit Function
        End If

        myArray(0) = theNeededTables(0)


        myFrom = LeftDelimiter & myArray(0) & RightDelimiter

        If UBound(theNeededTables) > 0 Then
            myNodeSegments = BuildNodeSegments()
        End If

        For x = 1 To UBound(theNeededTables)

            ' A table already reached by an earlier path is skipped, and each table on a new path
            ' joins the set so that later paths can start from it.
            If pjInArray(theNeededTables(x), myArray) Then
                ' already have this table - check next item in our list
            Else
                myPath = NodeFunctions.FindPath(myArray, myNodeSegments, theNeededTables(x), 5L)
                If myPath(0, 0) > "" Then
                    For y = 0 To UBound(myPath, 2)
                        myPathCount = myPathCount + 1

                        ReDim Preserve myArray(myPathCount)
                        myArray(myPathCount) = myPath(1, y)

                        myJoinDefinition = FindJoinDefinition(myPath(0, y), myPath(1, y), True)
                        myFrom = "( " & myFrom & " " & myJoinDefinition
                    Next
                Else
                    ' A needed table that no declared join reaches stops the build with error 601.
                    HoldErrNumber = 601
                    HoldErrDescription = "GenerateSQL Error:  Unable to discover JOIN path to " & theNeededTables(x) & ".  Please review the DeclareJoin statements for accuracy and completeness."
                    Exit Function
                End If
            End If

        Next

        myFrom = " FROM " & myFrom

        Return myFrom


    End Function

    ''' <summary>
    ''' Reads one property by late binding: "S" fills theStringValue and "B" fills theBooleanValue.
    ''' On web forms, "Tag" is read from the Attributes collection. Returns True on success; on
    ''' failure it clears both outputs, sets error 588 and returns False.
    ''' </summary>
    Private Function GetControlPropertyValue(ByRef theControl As Object, _
    ByVal theProperty As String, ByVal StringOrBoolean As String, ByRef theStringValue As String, _
    ByRef theBooleanValue As Boolean) As Boolean

        ' Function returning boolean true when successful
        ' and containing the value (string or boolean) of the 
        ' property of theControl in the field theProperty

        Dim myResponse As Object

        Try

            If HoldUseAttributes And theProperty = "Tag" Then
                Dim myTagAttrib As Object
                myTagAttrib = CallByName(theControl, "Attributes", CallType.Get)
                HoldDump = HoldDump & "Attribute: " & theProperty & vbNewLine
                myResponse = CallByName(myTagAttrib, "Item", CallType.Get, theProperty)
                theStringValue = myResponse
                HoldDump = HoldDump & "Attribute Value: " & myResponse & vbNewLine
            Else
                HoldDump = HoldDump & "Property: " & theProperty & vbNewLine

                If StringOrBoolean = "S" Then
                    ' Appending "" turns a Nothing property value into an empty string.
                    theStringValue = CallByName(theControl, _
                    theProperty, CallType.Get) & ""
                    HoldDump = HoldDump & "Property Value: " & theStringValue & vbNewLine
                ElseIf StringOrBoolean = "B" Then
                    theBooleanValue = CallByName(theControl, _
                    theProperty, CallType.Get)
                    HoldDump = HoldDump & "Property Value: " & theBooleanValue & vbNewLine
                End If
            End If

            ' Say that we succeeded

            GetControlPropertyValue = True


        Catch

            theStringValue = ""
            theBooleanValue = False

            HoldErrNumber = 588
            HoldErrDescription = "Control Error in Control: Unable to get value of the control's '" _
            & theProperty & "' property.  Returned error description is: " _
            & Err.Description

        End Try


    End Function

    ''' <summary>
    ''' Reads item theIndex of a list control: "S" fills theStringValue with the item's value, and
    ''' "B" fills theBooleanValue with whether the index is in the named index set. A failed read
    ''' sets error 589 and returns False, which ScanControls treats as the end of the list.
    ''' </summary>
    Private Function GetControlArrayPropertyValue(ByRef theControl As Object, _
    ByRef theProperty As String, ByRef theIndex As Long, ByVal StringOrBoolean As String, _
    ByRef theStringValue As String, _
    ByRef theBooleanValue As Boolean) As Boolean

        Dim myResponse As Object
        Dim myDataView As DataRowView
        Dim Resp() As String  ' scratch array for control's Post Values array
        Dim myArravNames() As String
        Dim myArray()

        ' Function added v1.1 to process listbox controls that may have items with various types of values
        ' ListBox Item can be string, but may also be structure, integer, or database record of complex values (DataRowView)
        ' If string, just change to string of trimmed value
        ' If reference, obtain specific property value.  Use propertyname to identify property name in case of DataRowView, or 
        ' control name if results to be stored in control's currentpostvalues array.

        Try

            If HoldUseAttributes Then

                Dim myResult As Object
                Dim ListBoxItems As Object
                Dim ListboxItemString As String


                ' On web forms the item is fetched from Items by index and its named property is
                ' read; an empty string is treated as the end of the list without setting an
                ' error.
                ListBoxItems = CallByName(theControl, "Items", CallType.Get, theIndex)

                GetControlArrayPropertyValue = False


                If StringOrBoolean = "S" Then
                    theStringValue = CallByName(ListBoxItems, theProperty, CallType.Get)
                Else
                    theBooleanValue = CallByName(ListBoxItems, theProperty, CallType.Get)
                End If

                If theStringValue = "" Then
                    GetControlArrayPropertyValue = False
                    Exit Function
                End If

                GetControlArrayPropertyValue = True
                Exit Function

            End If


            If StringOrBoolean = "S" Then

                ' Items is read before it is indexed: a CheckedListBox hides ListBox.Items with its
                ' own, and the late binder can't index the two at once.
                If theControl.items.item(theIndex).GetType Is GetType(DataRowView) Then
                    ' A row-bound item gives the value of the column named theProperty, such as
                    ' the ValueMember column; any other item gives its own string form.
                    myDataView = theControl.items.item(theIndex)
                    theStringValue = myDataView(theProperty)
                Else
                    theStringValue = theControl.items.item(theIndex) & ""
                End If

            End If

            If StringOrBoolean = "B" Then

                ' The word names the list's index set: Selected reads SelectedIndices, Checked
                ' reads CheckedIndices.
                If CallByName(theControl, theProperty & "Indices", CallType.Get).Contains(theIndex) Then

                    theBooleanValue = True
                Else
                    theBooleanValue = False
                End If

            End If

            GetControlArrayPropertyValue = True

        Catch
            theStringValue = ""
            theBooleanValue = False

            HoldErrNumber = 589
            HoldErrDescription = "Control Error in Control: Unable to get indexed value of the control's '" _
            & theProperty & "' property at index " & theIndex _
            & ".  Confirm that the form control is a member of the ListBox class.  Returned error description is: " _
            & Err.Description

        End Try

    End Function

    ''' <summary>
    ''' Copies theArray(theIndex) into theStringValue, turning a Nothing element into "". An index
    ''' past the end raises an error handled at Err1, which sets 590 and returns False, ending
    ''' AddControl's loop.
    ''' </summary>
    Private Function GetArrayValue(ByRef theControlName As String, _
                                   ByRef theArray() As String, _
                                   ByRef theIndex As Long, _
                                   ByRef theStringValue As String) As Boolean

        ' Function added v1.1 to process arrays of list box items for addcontrol property arrays

        On Error GoTo Err1
        GetArrayValue = False
        theStringValue = vbNullString & theArray(theIndex)
        GetArrayValue = True

ExitHere:
        Exit Function

Err1:
        theStringValue = ""

        HoldErrNumber = 590
        HoldErrDescription = "Control Error in Control: " & theControlName & _
        ": Unable to get indexed value of the control's value at index " & theIndex _
                             & ".  Returned error description is: " _
                             & Err.Description
        Err.Clear()
        Resume ExitHere
    End Function

#End Region



End Class
