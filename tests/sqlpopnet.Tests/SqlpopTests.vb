Imports System.Windows.Forms
Imports Xunit
Imports sqlpopnet
Imports DataCheckedListbox

''' <summary>
''' Each test builds WinForms controls whose Tag holds a prefixed clause, runs sqlpop over them,
''' then compares a clause property or the error number with an exact string, so the spaces and
''' parentheses in the expected values are part of what is tested.
''' </summary>
Public Class SqlpopTests

    ''' <summary>
    ''' This select tag names only [Name], which is why the expected FROM is " FROM [Name]" wherever
    ''' no join is declared.
    ''' </summary>
    Private Const SelectName As String = "sql select [Name].[NameID]"

    ''' <summary>
    ''' Every instance made here gets square-bracket delimiters, and Clear is called after the
    ''' delimiter is set; the settings test keeps the same order of setting properties first, then
    ''' Clear.
    ''' </summary>
    Private Shared Function NewSqlpop() As sqlpop
        Dim pop As New sqlpop With {.TableDelimiter = sqlpop.TableDelimiters.spSquareBrackets}
        pop.Clear()
        Return pop
    End Function

    Private Shared Function Box(name As String, text As String, tag As String) As TextBox
        Return New TextBox With {.Name = name, .Text = text, .Tag = tag}
    End Function

    Private Shared Function Gate(name As String, checked As Boolean, tag As String) As CheckBox
        Return New CheckBox With {.Name = name, .Checked = checked, .Tag = tag}
    End Function

    ''' <summary>
    ''' The items are MA, NH and VT at indexes 0, 1 and 2, and the indexes passed in pick the
    ''' selected ones, so StateList(tag, 0, 1) selects MA and NH. MultiSimple is needed because in
    ''' single-selection mode each SetSelected call would drop the item selected before it.
    ''' </summary>
    Private Shared Function StateList(tag As String, ParamArray selected As Integer()) As ListBox
        Dim list As New ListBox With {.Name = "StateList", .SelectionMode = SelectionMode.MultiSimple, .Tag = tag}
        list.Items.AddRange(New Object() {"MA", "NH", "VT"})
        For Each i As Integer In selected
            list.SetSelected(i, True)
        Next
        Return list
    End Function

    ''' <summary>
    ''' Controls go straight onto the form; a nested layout is built by the caller and passed in as
    ''' its outermost container.
    ''' </summary>
    Private Shared Function FormWith(ParamArray controls As Control()) As Form
        Dim f As New Form With {.Name = "TestForm"}
        f.Controls.AddRange(controls)
        Return f
    End Function

    ' Scans the controls with a SELECT on [Name] and generates; fails on any error.
    Private Shared Function Generate(pop As sqlpop, ParamArray controls As Control()) As sqlpop
        ' The select box is added after the caller's controls, so a call with no controls still
        ' yields a full statement, as DeclaredJoinAndAddedControl relies on.
        Dim f As Form = FormWith(controls)
        f.Controls.Add(Box("AColumns", "", SelectName))
        ' Both calls return 0 on success; ErrNumber is checked as well, with ErrDescription as the
        ' failure message so a failing test shows the text.
        Assert.Equal(0L, pop.ScanControls(f))
        Assert.Equal(0L, pop.GenerateSQL())
        Assert.True(pop.ErrNumber = 0, pop.ErrDescription)
        Return pop
    End Function

    ' Controls inside nested containers are found; Clear lets the same form be scanned again.
    <Fact>
    Public Sub ScanFindsNestedControlsAndClearAllowsRescan()
        ' The city box ends up three levels below the form: Form, Panel, GroupBox, TextBox.
        Dim inner As New GroupBox With {.Name = "Inner"}
        inner.Controls.Add(Box("CityBox", "Boston", "sql where [Name].[City] = '@Text@'"))
        Dim outer As New Panel With {.Name = "Outer"}
        outer.Controls.Add(inner)
        Dim f As Form = FormWith(outer, Box("Columns", "", SelectName))
        Dim pop As sqlpop = NewSqlpop()

        ' Return values are not checked on this pass; only the WHERE assertion shows that the
        ' nested box was reached.
        pop.ScanControls(f)
        pop.GenerateSQL()
        Assert.Equal(" WHERE ([Name].[City] = 'Boston')", pop.SQLWhere)

        ' Scanning the same form twice without Clear returns 509, as
        ' ErrorsAreReportedByNumberDescriptionAndLog shows, so this rescan passing proves Clear
        ' reset the scan.
        pop.Clear()
        Assert.Equal(0L, pop.ScanControls(f))
        Assert.Equal(0L, pop.GenerateSQL())
        Assert.Equal(" WHERE ([Name].[City] = 'Boston')", pop.SQLWhere)
    End Sub

    ' Every clause property and the whole statement.
    <Fact>
    Public Sub GenerateFillsEveryClauseAndTheStatement()
        ' A semicolon splits one tag into two parts, here a where phrase using @Text@ and a group
        ' by.
        Dim pop As sqlpop = Generate(NewSqlpop(),
            Box("CityBox", "Boston", "sql where [Name].[City] = '@Text@'; group by [Name].[City]"),
            Box("SortBox", "", "sql order by [Name].[LastName]"))

        ' SELECT has no leading space while every later clause starts with one, so SQL equals the
        ' clauses joined with nothing between them.
        Assert.Equal("SELECT [Name].[NameID]", pop.SQLSelect)
        Assert.Equal(" FROM [Name]", pop.SQLFrom)
        Assert.Equal(" WHERE ([Name].[City] = 'Boston')", pop.SQLWhere)
        Assert.Equal(" GROUP BY [Name].[City]", pop.SQLGroupBy)
        Assert.Equal(" ORDER BY [Name].[LastName]", pop.SQLOrderBy)
        Assert.Equal("SELECT [Name].[NameID] FROM [Name] WHERE ([Name].[City] = 'Boston') GROUP BY [Name].[City] ORDER BY [Name].[LastName]", pop.SQL)
    End Sub

    ' @Text@ and @Value@, TRUE and FALSE gates, a reference control and a second part.
    <Fact>
    Public Sub SingleValuesGatesReferenceAndSecondPart()
        ' @Value@ takes the NumericUpDown's Value, 30, and the tag leaves it unquoted.
        Dim age As New NumericUpDown With {.Name = "AgeBox", .Value = 30, .Tag = "sql where [Name].[Age] >= @Value@"}
        ' ExactBox names LastNameBox and is checked, so the expected WHERE holds ExactBox's '='
        ' phrase filled with LastNameBox's text and not the LIKE phrase. The ORDER BY from
        ' LastNameBox's second part stays. NoMailBox is checked but gated on FALSE, so its phrase
        ' is absent.
        Dim pop As sqlpop = Generate(NewSqlpop(), age,
            Box("LastNameBox", "Smith", "sql where [Name].[LastName] LIKE '@Text@%'; order by [Name].[LastName]"),
            Gate("ExactBox", True, "sql LastNameBox: TRUE Checked where [Name].[LastName] = '@Text@'"),
            Gate("MembersBox", True, "sql TRUE Checked where [Name].[Member] = 1"),
            Gate("NoMailBox", True, "sql FALSE Checked where [Name].[NoMail] = 0"))

        ' Each kept phrase is wrapped in parentheses and the phrases are joined with AND: Age 30,
        ' LastName 'Smith', Member 1.
        Assert.Equal(" WHERE ([Name].[Age] >= 30) AND ([Name].[LastName] = 'Smith') AND ([Name].[Member] = 1)", pop.SQLWhere)
        Assert.Equal(" ORDER BY [Name].[LastName]", pop.SQLOrderBy)
    End Sub

    ' As MARS uses it: '@ANY Checked@' on a DataCheckedLBV takes the checked rows' keys.
    <Fact>
    Public Sub AnyCheckedTakesTheCheckedItemsOfADataCheckedList()
        Dim codes As New DataTable("Category")
        codes.Columns.Add("Category", GetType(String))
        codes.Columns.Add("CatDescription", GetType(String))
        codes.Rows.Add("BD", "Board")
        codes.Rows.Add("DN", "Donor")
        codes.Rows.Add("VL", "Volunteer")
        Dim list As New DataCheckedLBV With {.Name = "MembershipCategoryListbox", .ListDataView = New DataView(codes),
            .ListPrimaryKeyField = "Category", .DisplayMember = "CatDescription", .ValueMember = "Category",
            .Tag = "sql where [Name].[MembershipCategory] = '@ANY Checked@'"}
        ' LoadList fills the items from the view in row order: BD at 0, DN at 1, VL at 2.
        list.LoadList()
        list.SetItemChecked(0, True)
        list.SetItemChecked(2, True)
        ' DN is selected but not checked, and the expected WHERE holds only BD and VL, so the
        ' Checked token follows the check marks, not the selection.
        list.SetSelected(1, True)

        Dim pop As sqlpop = Generate(NewSqlpop(), list)

        ' Two values give two phrases joined by OR, and the whole group is wrapped in one more
        ' pair of parentheses.
        Assert.Equal(" WHERE (([Name].[MembershipCategory] = 'BD') OR ([Name].[MembershipCategory] = 'VL'))", pop.SQLWhere)
    End Sub

    ' ANY joins the selected items with OR. ALL, here switched on by a CheckBox that refers
    ' to the list, joins them with AND, each further item on its own alias of the table so that
    ' one row can match them all.
    <Fact>
    Public Sub AnyJoinsWithOrAndAllJoinsAliasedWithAnd()
        ' The same setup runs with the gate off and then on: results(0) is the ANY-only case and
        ' results(1) the ALL case.
        Dim results As New List(Of sqlpop)
        For Each useAll As Boolean In {False, True}
            Dim pop As sqlpop = NewSqlpop()
            ' Each fresh instance gets the join; AllWithoutJoinOrPastTheAliasLimitRaises shows the
            ' ALL case raising 421 or 620 when no join is declared.
            pop.DeclareJoin("INNER JOIN", "[Name].[NameID] = [Activity].[NameKey]")
            results.Add(Generate(pop, StateList("sql where [Activity].[Category] = '@ANY Selected@'", 0, 1),
                Gate("AllBox", useAll, "sql StateList: TRUE Checked where [Activity].[Category] = '@ALL Selected@'")))
        Next

        Assert.Equal(" WHERE (([Activity].[Category] = 'MA') OR ([Activity].[Category] = 'NH'))", results(0).SQLWhere)
        ' With the gate checked, the gate's ALL phrase takes the place of the list's ANY phrase:
        ' MA stays on [Activity], and NH moves to the alias [Activity_1].
        Assert.Equal(" WHERE (([Activity].[Category] = 'MA') AND ([Activity_1].[Category] = 'NH'))", results(1).SQLWhere)
        ' The alias is joined on [Activity].[NameKey], the Activity side of the declared ON
        ' condition, and each join adds a layer of parentheses; the doubled spaces are part of the
        ' expected text.
        Assert.Equal(" FROM ( ( [Name] INNER JOIN [Activity] ON [Name].[NameID] = [Activity].[NameKey] )  INNER JOIN [Activity] AS [Activity_1] ON [Activity].[NameKey] = [Activity_1].[NameKey] ) ", results(1).SQLFrom)
    End Sub

    ' A declared join builds the FROM; a control added in code takes part like a scanned one.
    <Fact>
    Public Sub DeclaredJoinAndAddedControl()
        Dim pop As sqlpop = NewSqlpop()
        ' DeclareJoin returns 0 on success, the same as the other calls.
        Assert.Equal(0L, pop.DeclareJoin("LEFT JOIN", "[Name].[NameID] = [Activity].[NameKey]"))
        ' The value "25" passed here is what fills @Value@, as the expected WHERE shows.
        Assert.Equal(0L, pop.AddControl("Amount", "sql where [Activity].[Amount] >= @Value@", True, "25", Nothing))
        Generate(pop)

        ' The join keyword is kept exactly as passed to DeclareJoin.
        Assert.Equal(" FROM ( [Name] LEFT JOIN [Activity] ON [Name].[NameID] = [Activity].[NameKey] ) ", pop.SQLFrom)
        Assert.Equal(" WHERE ([Activity].[Amount] >= 25)", pop.SQLWhere)
    End Sub

    ' Table delimiter, tag prefix, property delimiter and injection check.
    <Fact>
    Public Sub SettingsChangeDelimitersPrefixAndInjectionCheck()
        ' With the prefix "sp", OtherBox's "sql" tag is ignored and its phrase is missing from
        ' SQL. "~" replaces "@" around property names. With the injection check off, O'Fallon
        ' keeps a single quote, whereas EmptyValueIsSkippedAndQuotesAreDoubled, using the default
        ' setting, doubles it.
        Dim pop As New sqlpop With {.TableDelimiter = sqlpop.TableDelimiters.spDoubleQuotes, .TagPrefix = "sp",
            .PropertyDelimiter = "~", .InjectionCheck = False}
        pop.Clear()
        Dim f As Form = FormWith(Box("Columns", "", "sp select ""Name"".""NameID"""),
            Box("CityBox", "O'Fallon", "sp where ""Name"".""City"" = '~Text~'"),
            Box("OtherBox", "x", "sql where ""Name"".""Other"" = '~Text~'"))
        pop.ScanControls(f)
        pop.GenerateSQL()

        ' The double-quote table delimiter also shapes the generated FROM: "Name".
        Assert.Equal("SELECT ""Name"".""NameID"" FROM ""Name"" WHERE (""Name"".""City"" = 'O'Fallon')", pop.SQL)
    End Sub

    ' Errors come back as numbers with a description, and the log records the scan.
    <Fact>
    Public Sub ErrorsAreReportedByNumberDescriptionAndLog()
        Dim pop As sqlpop = NewSqlpop()
        Dim f As Form = FormWith(Box("CityBox", "Boston", "sql where [Name].[City] = '@Text@'"))
        pop.ScanControls(f)
        ' There is no select box on this form, so GenerateSQL returns 401.
        Assert.Equal(401L, pop.GenerateSQL())
        Assert.Contains("No Select Clause", pop.ErrDescription)
        ' The log names the scanned controls, so CityBox appears in it.
        Assert.Contains("CityBox", pop.Log)

        pop = NewSqlpop()
        pop.ScanControls(f)
        ' A second scan of the same form by the same instance, without Clear, returns 509 and also
        ' sets ErrNumber.
        Assert.Equal(509L, pop.ScanControls(f))
        Assert.Equal(509L, pop.ErrNumber)

        pop = NewSqlpop()
        ' Here the error comes back from ScanControls itself, before GenerateSQL is ever called.
        Assert.Equal(594L, pop.ScanControls(FormWith(Box("AmountBox", "5", "sql where [Activity].[Amount] = @Value@"))))
    End Sub

    ' An empty value leaves its phrase out; a quote in a value is doubled, in a box or a list item.
    <Fact>
    Public Sub EmptyValueIsSkippedAndQuotesAreDoubled()
        Dim list As ListBox = StateList("sql where [Name].[State] = '@ANY Selected@'")
        ' The added item lands at index 3, after VT.
        list.Items.Add("O'Neil")
        list.SetSelected(3, True)
        ' CityBox has empty text, so its phrase is dropped. The expected WHERE puts the box's
        ' phrase before the list's, even though the list is passed first.
        Dim pop As sqlpop = Generate(NewSqlpop(), list,
            Box("CityBox", "", "sql where [Name].[City] = '@Text@'"),
            Box("LastNameBox", "O'Brien", "sql where [Name].[LastName] = '@Text@'"))

        Assert.Equal(" WHERE ([Name].[LastName] = 'O''Brien') AND ([Name].[State] = 'O''Neil')", pop.SQLWhere)
    End Sub

    ' A second part has its own gate and may hold the list token.
    <Fact>
    Public Sub SecondPartHasItsOwnGateAndListToken()
        ' Both parts are gated on Checked, one on TRUE and one on FALSE, so exactly one of them
        ' applies for either state of the box.
        Dim pairTag As String = "sql TRUE Checked where [Name].[Member] = 1; FALSE Checked where [Name].[Member] = 0"
        Assert.Equal(" WHERE ([Name].[Member] = 1)", Generate(NewSqlpop(), Gate("MemberBox", True, pairTag)).SQLWhere)
        Assert.Equal(" WHERE ([Name].[Member] = 0)", Generate(NewSqlpop(), Gate("MemberBox", False, pairTag)).SQLWhere)

        ' The list token sits in the second part, behind an order by; only NH (index 1) is
        ' selected, and a single value gets no extra OR parentheses.
        Dim pop As sqlpop = Generate(NewSqlpop(), StateList("sql order by [Name].[State]; where [Name].[State] = '@ANY Selected@'", 1))
        Assert.Equal(" WHERE ([Name].[State] = 'NH')", pop.SQLWhere)
    End Sub

    ' A second part's OR stays inside its own parentheses when joined to the other conditions.
    <Fact>
    Public Sub SecondPartIsParenthesizedLikeTheFirst()
        Dim pop As sqlpop = Generate(NewSqlpop(), Box("CityBox", "Boston", "sql where [Name].[City] = '@Text@'"),
            StateList("sql order by [Name].[State]; where [Name].[State] = '@ANY Selected@'", 0, 1))
        ' The two-value OR group keeps its outer parentheses when it is ANDed with the city
        ' phrase.
        Assert.Equal(" WHERE ([Name].[City] = 'Boston') AND (([Name].[State] = 'MA') OR ([Name].[State] = 'NH'))", pop.SQLWhere)
    End Sub

    ' An error in a control inside a container stops the scan as it does at the top level.
    <Fact>
    Public Sub ErrorInANestedControlStopsTheScan()
        Dim inner As New Panel With {.Name = "Inner"}
        ' The nested box has an empty name, which the first BadTagsRaiseTheirErrors row shows
        ' raising 508.
        inner.Controls.Add(Box("", "x", "sql where [Name].[A] = 1"))
        Dim pop As sqlpop = NewSqlpop()
        ' The nested control's error is what the top-level scan returns.
        Assert.Equal(508L, pop.ScanControls(FormWith(inner, Box("Columns", "", SelectName))))
        pop.GenerateSQL()
        ' GenerateSQL after the failed scan leaves ErrNumber at the scan's 508.
        Assert.Equal(508L, pop.ErrNumber)
    End Sub

    ' Without delimiters a one-character name ends where it ends: "2*Name.Qty" names table Name.
    <Fact>
    Public Sub OneCharacterNameWithoutDelimiters()
        ' No delimiter is set here, so names appear in tags without brackets.
        Dim pop As New sqlpop
        pop.Clear()
        ' QtyBox has empty text, but its phrase has no property token, so the phrase is kept.
        pop.ScanControls(FormWith(Box("Columns", "", "sql select Name.NameID"), Box("QtyBox", "", "sql where Name.Total >= 2*Name.Qty")))
        Assert.Equal(0L, pop.GenerateSQL())
        Assert.Equal(" WHERE (Name.Total >= 2*Name.Qty)", pop.SQLWhere)
    End Sub

    ' Each error the code raises for a bad tag.
    <Theory>
    <InlineData("sql where [Name].[A] = 1", "", 508L)>
    <InlineData("sql [Name].[A] = 1", "Ctl", 510L)>
    <InlineData("sql TRUE Checked where [Name].[A] = 1; order by [Name].[A]", "Ctl", 512L)>
    <InlineData("sql TRUE Checked where [Name].[A] = 1; TRUE Checked where [Name].[B] = 1", "Ctl", 513L)>
    <InlineData("sql Other: TRUE Checked where [Name].[A] = 1; FALSE Checked where [Name].[B] = 1", "Ctl", 514L)>
    <InlineData("sql Other: where [Name].[A] = 1", "Ctl", 515L)>
    <InlineData("sql where [Name].[A = 1", "Ctl", 516L)>
    <InlineData("sql TRUE where [Name].[A] = 1", "Ctl", 518L)>
    <InlineData("sql where [Name].[A] = '@Text@' OR [Name].[B] = '@Value@'", "Ctl", 501L)>
    <InlineData("sql where [Name].[A] = 1; group by @Text@, @Value@", "Ctl", 502L)>
    Public Sub BadTagsRaiseTheirErrors(tag As String, name As String, expected As Long)
        Dim pop As sqlpop = NewSqlpop()
        ' AddControl checks the tag itself, with no form: it returns the error number, and
        ' ErrNumber is set to match.
        Assert.Equal(expected, pop.AddControl(name, tag, True, "x", Nothing))
        Assert.Equal(expected, pop.ErrNumber)
    End Sub

    <Fact>
    Public Sub UnbalancedDoubleQuotesRaise517()
        ' With double-quote delimiters, an unclosed quoted name raises 517, where an unclosed
        ' bracket raises 516.
        Dim pop As New sqlpop With {.TableDelimiter = sqlpop.TableDelimiters.spDoubleQuotes}
        pop.Clear()
        Assert.Equal(517L, pop.AddControl("Ctl", "sql where ""Name"".""A = 1", True, "", Nothing))
    End Sub

    ' Each error DeclareJoin raises for a bad join.
    <Theory>
    <InlineData("", "[Name].[NameID] = [Activity].[NameKey]", 201L)>
    <InlineData("CROSS JOIN", "[Name].[NameID] = [Activity].[NameKey]", 202L)>
    <InlineData("INNER JOIN", "", 203L)>
    <InlineData("INNER JOIN", "[Name].[NameID] = [Activity].[NameKey] AND [Name].[A] = [Category].[B]", 204L)>
    Public Sub BadJoinsRaiseTheirErrors(joinType As String, joinOn As String, expected As Long)
        Dim pop As sqlpop = NewSqlpop()
        Assert.Equal(expected, pop.DeclareJoin(joinType, joinOn))
        Assert.Equal(expected, pop.ErrNumber)
    End Sub

    ' Each error GenerateSQL and the scan raise for controls that can't make a statement.
    <Theory>
    <InlineData("sql select 1", "", 402L)>
    <InlineData("sql Missing: TRUE Checked where [Name].[A] = 1", "", 305L)>
    <InlineData("sql not where [Name].[A] = '@Text@'", SelectName, 412L)>
    <InlineData("sql where [Activity].[A] = '@Text@'", SelectName, 601L)>
    <InlineData("sql TRUE Ticked where [Name].[A] = 1", SelectName, 588L)>
    Public Sub ControlsThatCannotMakeAStatementRaiseTheirErrors(tag As String, selectTag As String, expected As Long)
        ' A CheckBox is used so that the Checked gates in the tags have a real state to test.
        Dim pop As sqlpop = NewSqlpop()
        Dim f As Form = FormWith(Gate("Ctl", True, tag))
        ' The non-empty text gives @Text@ a value, so its phrase is not dropped as empty before
        ' the error can arise.
        f.Controls(0).Text = "x"
        ' The string comparison is true for any non-empty selectTag, so only the first two rows
        ' run with no select box.
        If selectTag > "" Then f.Controls.Add(Box("Columns", "", selectTag))
        pop.ScanControls(f)
        pop.GenerateSQL()
        Assert.Equal(expected, pop.ErrNumber)
    End Sub

    ' ALL needs a join path and one alias per further item: each way that fails raises its error.
    <Theory>
    <InlineData("[Activity]", 1L, True, 479L)>
    <InlineData("[Name]", 1L, True, 478L)>
    <InlineData("[Activity]", 6L, False, 421L)>
    <InlineData("[Name]", 6L, False, 620L)>
    Public Sub AllWithoutJoinOrPastTheAliasLimitRaises(table As String, aliasLimit As Long, join As Boolean, expected As Long)
        Dim pop As sqlpop = NewSqlpop()
        ' AliasLimit is set before the scan; with three items selected, ALL needs two aliases, one
        ' more than a limit of 1 allows.
        pop.AliasLimit = aliasLimit
        If join Then pop.DeclareJoin("INNER JOIN", "[Name].[NameID] = [Activity].[NameKey]")
        ' The table name from the data is concatenated into the tag, so the same list is tested on
        ' [Name] and on [Activity].
        pop.ScanControls(FormWith(Box("Columns", "", SelectName), StateList("sql where " & table & ".[State] = '@ALL Selected@'", 0, 1, 2)))
        pop.GenerateSQL()
        Assert.Equal(expected, pop.ErrNumber)
    End Sub
End Class
