' Runs the Lookup tab. A lookup builds SQL from the tab's criteria and option sets through
' sqlpop1, fills the results grid, and leaves its state in form fields: LookupDS, gLookupCount,
' gLastLookupType, gSqlOrderBy, gReportDescription and the generated WHERE. The export, merge,
' e-mail, lookup-flag and preview handlers all read that state, and each checks gLookupCount
' first. LookupRecordsDS turns the found IDs into full records and caches them in ReportDS while
' gReportMatchTable is True, and the report routines read that cache. Previews show a Crystal
' report in a new ReportForm, and the Print buttons preview Setup grids through one shared grid
' print document.
Imports sqlpopnet
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Text
Imports Infragistics.Win.UltraWinGrid
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    ' Newly created class for the Name Record
    'Dataset to hold a good form of a read name record

    ' Newly created class for Activity handling

    'Used to hold Lookup Results


    ''' <summary>
    ''' The lookup: sqlpop1 scans the tab's tagged criteria, with the columns, joins and option sets
    ''' added here, and the names or activities found fill the results grid. Preview, export, merge,
    ''' e-mail and the lookup flag then work on what it leaves: LookupDS, gLookupCount,
    ''' gLastLookupType ("N" names, "A" activity), gSqlOrderBy, gReportDescription and
    ''' sqlpop1.SQLWhere.
    ''' </summary>
    Private Sub LookupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LookupButton.Click
        ' sStatus and sMembers carry the chosen option both into the SQL and into the report
        ' description built at the end; an empty value means that filter is off.
        Dim sStatus As String = ""
        Dim sMembers As String = ""
        Dim sDescription As String = ""

        Try
            LookupResultsLabel.Text = "Looking up, please wait..."
            ' Refresh repaints the label now, because the UI thread stays busy in the query until
            ' the handler returns.
            LookupResultsLabel.Refresh()

            ' Only the exact value "A" gives an activity lookup; any other value, unset included,
            ' gives a names lookup.
            gLastLookupType = IIf(LookupOptionSet.Value = "A", "A", "N")
            ' Square brackets match the bracketed table and column names written in every fragment
            ' below.
            sqlpop1.TableDelimiter = sqlpop.TableDelimiters.spSquareBrackets
            sqlpop1.Clear()

            ' The grid's hidden ID column is the NameID or ActivityID that the reports match on.
            If gLastLookupType = "A" Then
                sqlpop1.AddControl("LookupColumns", "sql select [Activity].[ActivityID] AS ID, [Activity].[ActivityDate], [Activity].[ActivityCategory], [Activity].[Participation], [Activity].[Amount], [Name].[LastName], [Name].[FirstName]", True, "", Nothing)
                ' LEFT JOINs keep an activity in the results even when its NameKey or category has
                ' no matching row; those columns are then null.
                sqlpop1.DeclareJoin("LEFT JOIN", "[Activity].[NameKey] = [Name].[NameID]")
                sqlpop1.DeclareJoin("LEFT JOIN", "[Activity].[ActivityCategory] = [Category].[Category]")
                gSqlOrderBy = " ORDER BY [Activity].[ActivityID]"
            Else
                ' Activity criteria find the names that have such activity; each name is listed once.
                sqlpop1.AddControl("LookupColumns", "sql select DISTINCT [Name].[NameID] AS ID, [Name].[LastName], [Name].[FirstName], [Name].[City], [Name].[ZIP]", True, "", Nothing)
                sqlpop1.DeclareJoin("INNER JOIN", "[Name].[NameID] = [Activity].[NameKey]")
                sqlpop1.DeclareJoin("INNER JOIN", "[Activity].[ActivityCategory] = [Category].[Category]")
                gSqlOrderBy = " ORDER BY [Name].[NameID]"
            End If
            ' A name with no activity at all has no LastActivity row, so it has had none since any date.
            sqlpop1.DeclareJoin("LEFT JOIN", "[Name].[NameID] = [LastActivity].[NameKey]")

            ' "ID" keeps the ID order set above, "Z" sorts by ZIP then name, and anything else
            ' sorts by name. For example, "Z" on an activity lookup replaces ORDER BY ActivityID
            ' with the ZIP order.
            Select Case SortOptionSet.Value
                Case "ID"
                Case "Z"
                    gSqlOrderBy = " ORDER BY [Name].[ZIP], [Name].[LastName], [Name].[FirstName]"
                Case Else
                    gSqlOrderBy = " ORDER BY [Name].[LastName], [Name].[FirstName]"
            End Select

            Select Case NameStatusOptionSet.Value
                Case "A" : sStatus = "Active"
                Case "I" : sStatus = "Inactive"
            End Select
            If sStatus > "" Then sqlpop1.AddControl("NameStatus", "sql where [Name].[NameStatus] = '@Value@'", True, sStatus, Nothing)

            Select Case MembershipOptionSet.Value
                Case "M"
                    sMembers = "Members"
                    sqlpop1.AddControl("Members", "sql where [Name].[MembershipStatus] = 'Active'", True, "", Nothing)
                Case "N"
                    sMembers = "Non-Members"
                    ' The IS NULL test is needed because a NULL MembershipStatus fails <> 'Active'
                    ' in SQL, so names with no status would otherwise fall out of Non-Members.
                    sqlpop1.AddControl("Members", "sql where [Name].[MembershipStatus] <> 'Active' or [Name].[MembershipStatus] IS NULL", True, "", Nothing)
            End Select

            ' Only Y or N filter on the flag; any other value leaves flagged and unflagged
            ' activity alike.
            If LookupFlagOptionSet.Value = "Y" Or LookupFlagOptionSet.Value = "N" Then
                sqlpop1.AddControl("LookupFlag", "sql where [Activity].[LookupFlag] = '@Value@'", True, LookupFlagOptionSet.Value, Nothing)
            End If

            ' Each Other box searches the field its combo names.
            OtherLookupBox.Tag = ""
            ' The Tag is cleared first so an empty combo leaves the box with no fragment.
            ' Appending "" turns an unset combo value into "". The trailing % makes a prefix
            ' match: combo Phone with text 555 finds phones starting 555.
            If OtherLookupCombo.Value & "" > "" Then OtherLookupBox.Tag = "sql where [Name].[" & OtherLookupCombo.Value & "] LIKE '@Value@%'"
            OtherActivityLookupBox.Tag = ""
            If OtherActivityLookupCombo.Value & "" > "" Then OtherActivityLookupBox.Tag = "sql where [Activity].[" & OtherActivityLookupCombo.Value & "] LIKE '@Value@%'"

            ' ScanControls runs after every AddControl, DeclareJoin and Tag above so that all of
            ' them reach GenerateSQL.
            sqlpop1.ScanControls(UltraTabPageControl1)
            sqlpop1.GenerateSQL()
            ' On a build error the grid, LookupDS and gLookupCount keep the previous lookup's
            ' results.
            If sqlpop1.ErrNumber > 0 Then
                PostErrorLog("M960", "Unable to build the lookup: " & sqlpop1.ErrDescription, "MainForm", "LookupButton")
                Exit Sub
            End If

            ' The ORDER BY is appended after the generated SQL. The grid binds to the table named
            ' SearchTable, and the count comes from the first table, e.g. 12 rows gives "12 names
            ' found".
            LookupDS = theName.SearchNames(sqlpop1.SQL & gSqlOrderBy)
            LookupResultsGrid.SetDataBinding(LookupDS, "SearchTable")
            gLookupCount = LookupDS.Tables(0).Rows.Count
            LookupResultsLabel.Text = gLookupCount & IIf(gLastLookupType = "A", " activities found", " names found")

            ' The report description lists each criterion given.
            Dim criteria(,) As Object = {{"First Name", MainLookupFirstNameBox}, {"Last Name", MainLookupLastNameBox}, _
                {"Company", LookupCompanyBox}, {"City", LookupCityBox}, {"State", LookupStateBox}, {"Zip From", LookupZipFromBox}, _
                {"Zip To", LookupZipToBox}, {"Type", LookupNameTypeBox}, {OtherLookupCombo.Text, OtherLookupBox}, _
                {"No Activity Since", NoTransactionDateFrom}, {"Membership", MembershipCategoryListbox}, _
                {"Membership Date From", MembershipDateFrom}, {"Membership Date To", MembershipDateTo}, _
                {"Join Date From", JoinDateFrom}, {"Join Date To", JoinDateTo}, {"Expiration Date From", ExpirationDateFrom}, _
                {"Expiration Date To", ExpirationDateTo}, {"Activity", ActivityCheckedListbox}, {"Activity Type", ActivityTypeCheckedListbox}, _
                {"Participation", ParticipationCheckedListbox}, {"Activity Date From", TransactionDateFrom}, _
                {"Activity Date To", TransactionDateTo}, {"Event Date From", ActivityDateFrom}, {"Event Date To", ActivityDateTo}, _
                {"Amount From", AmountFrom}, {"Amount To", AmountTo}, {OtherActivityLookupCombo.Text, OtherActivityLookupBox}}
            ' Checked list boxes add their checked codes, and only when the array is not Nothing;
            ' every other control adds its Text. The Other rows use the combo's Text as the
            ' caption.
            For i As Integer = 0 To criteria.GetUpperBound(0)
                If TypeOf criteria(i, 1) Is DataCheckedListbox.DataCheckedLBV Then
                    Dim theCodes() As String = criteria(i, 1).GetCheckedItemsArray()
                    If theCodes IsNot Nothing Then sDescription = ReportAddArray(sDescription, criteria(i, 0), theCodes)
                Else
                    sDescription = ReportAddItem(sDescription, criteria(i, 0), criteria(i, 1).Text)
                End If
            Next
            ' The option-set criteria go after the control criteria, in the same order the filters
            ' were added.
            sDescription = ReportAddItem(sDescription, "Status", sStatus)
            sDescription = ReportAddItem(sDescription, "Members", sMembers)
            If LookupFlagOptionSet.Value = "Y" Or LookupFlagOptionSet.Value = "N" Then sDescription = ReportAddItem(sDescription, "Lookup Flag", LookupFlagOptionSet.Value)
            gReportDescription = sDescription

            ResetReportCombo()
        Catch ex As Exception
            PostErrorLog("M961", "Unable to look up: " & ex.Message, "MainForm", "LookupButton")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the lookup results to a tab-delimited file (the form ImportNames reads), with the
    ''' fields ExportFieldsOptionSet picks: all of them, the mailing address or the e-mail address.
    ''' </summary>
    Private Sub ExportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        ' Fields stays Nothing for any option other than M or E, and WriteDelimitedFile then
        ' writes every column.
        Dim Fields() As String = Nothing

        Try
            If gLookupCount < 1 Then
                MsgBox("There is nothing to export", MsgBoxStyle.Information, "Export")
                Exit Sub
            End If

            Select Case ExportFieldsOptionSet.Value
                Case "M"
                    Fields = New String() {"Honorific", "FirstName", "LastName", "Title", "Company", "StreetAddress", "City", "State", "ZIP", "Country", "FormalGreeting", "InformalGreeting"}
                Case "E"
                    Fields = New String() {"FirstName", "LastName", "MainEmail", "AltEmail"}
            End Select

            SaveFileDialog1.DefaultExt = "txt"
            SaveFileDialog1.Filter = "MARS Export File|*.txt"
            SaveFileDialog1.FileName = "MARS Export.txt"
            SaveFileDialog1.Title = "Export the lookup results to..."
            If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' The export reads the full records, not the grid's few columns, so the M and E field
            ' names exist even after an activity lookup, whose rows include Name.*.
            ExportDS = LookupRecordsDS()
            WriteDelimitedFile(SaveFileDialog1.FileName, ExportDS.Tables(0), Fields, 0)
            MsgBox("Export complete - exported " & ExportDS.Tables(0).Rows.Count & " records to " & SaveFileDialog1.FileName, MsgBoxStyle.Information, "Export")
        Catch ex As Exception
            PostErrorLog("M962", "Unable to export the lookup results: " & ex.Message, "MainForm", "ExportButton")
        End Try
    End Sub

    Private Sub MergeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeButton.Click
        If gLookupCount < 1 Then
            MsgBox("There is nothing to merge", MsgBoxStyle.Information, "Merge")
            Exit Sub
        End If
        ' Val gives 0 for an empty or non-numeric box, which MergeRecords treats like label 1.
        MergeRecords(LookupRecordsDS().Tables(0), Val(LabelNumberBox.Text))
    End Sub

    ''' <summary>
    ''' The merge of the Lookup, Name and Activity tabs: the rows become the merge data file
    ''' (MergeData.txt in gMergeDataDirectory, tab-delimited with the field names on its first line,
    ''' an empty record first for each label before LabelNumber), and the merge document chosen
    ''' from gMergeDocumentsDirectory is handed to the desktop to open and merge with it.
    ''' </summary>
    Private Sub MergeRecords(ByVal MergeTable As DataTable, ByVal LabelNumber As Integer)
        Try
            Dim Document As String = ChooseMergeDocument("Merge Documents|*.*", "Select the merge document to open...")
            If Document = "" Then Exit Sub

            ' CreateDirectory does nothing when the folder already exists, so the merge file can
            ' always be written.
            Directory.CreateDirectory(gMergeDataDirectory)
            ' LabelNumber 3 writes 2 empty records, so the first record lands on the third label.
            ' LabelNumber 0 or 1 gives -1 or 0 blank rows, and the loop then writes none.
            WriteDelimitedFile(Path.Combine(gMergeDataDirectory, "MergeData.txt"), MergeTable, Nothing, LabelNumber - 1)
            ' Process.Start with a document path opens it in the program the desktop associates
            ' with its type.
            Process.Start(Document)
        Catch ex As Exception
            PostErrorLog("M963", "Unable to merge: " & ex.Message, "MainForm", "MergeRecords")
        End Try
    End Sub

    ''' <summary>A document the user chooses from the merge documents folder, or "" when cancelled.</summary>
    Private Function ChooseMergeDocument(ByVal Filter As String, ByVal Title As String) As String
        ' Merge and e-mail share OpenFileDialog1, so each call resets every setting. Clearing
        ' FileName stops the previous choice from being preselected, and CheckFileExists makes any
        ' returned path an existing file.
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.InitialDirectory = gMergeDocumentsDirectory
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.Filter = Filter
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = Title
        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Return ""
        Return OpenFileDialog1.FileName
    End Function

    ''' <summary>
    ''' Writes the field names (every column when Fields is Nothing) on the first line, BlankRows
    ''' empty records, then one line per row, tab between fields.
    ''' </summary>
    Private Sub WriteDelimitedFile(ByVal FileName As String, ByVal theTable As DataTable, ByVal Fields() As String, ByVal BlankRows As Integer)
        ' The writer is created before the Try, so a bad path throws to the caller's handler. Once
        ' it is open, the Finally closes it even when a row fails.
        Dim sw As New StreamWriter(FileName)
        Dim theValues As New List(Of String)

        Try
            If Fields Is Nothing Then
                Dim theColumns As New List(Of String)
                For Each c As DataColumn In theTable.Columns
                    theColumns.Add(c.ColumnName)
                Next
                Fields = theColumns.ToArray
            End If

            sw.WriteLine(String.Join(vbTab, Fields))
            For i As Integer = 1 To BlankRows
                ' A blank record has one tab fewer than there are fields, keeping the field count;
                ' 4 fields give 3 tabs.
                sw.WriteLine(New String(ControlChars.Tab, Fields.Length - 1))
            Next
            ' Each named field must be a column of theTable, because r(f) looks it up by name.
            ' Concatenating "" turns a DBNull into an empty field.
            For Each r As DataRow In theTable.Rows
                theValues.Clear()
                For Each f As String In Fields
                    ' A tab or line break inside a value would split the record.
                    theValues.Add(Replace(Replace(Replace(r(f) & "", vbTab, " "), vbCr, " "), vbLf, " "))
                Next
                sw.WriteLine(String.Join(vbTab, theValues.ToArray))
            Next
        Finally
            sw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' E-mails the document chosen from the merge documents folder to each name found that has a
    ''' main e-mail address, one message per name through SendEmailAsynch: the document is the
    ''' message text, or its attachment when EmailAttachmentCheckbox is ticked.
    ''' </summary>
    Private Sub LookupEmailButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LookupEmailButton.Click
        Dim theBody As String = ""
        Dim theAttachment As String = ""
        Dim theAddress As String
        Dim Sent, NotSent As Integer
        ' NamesDone holds the NameIDs already mailed, as strings.
        Dim NamesDone As New List(Of String)

        Try
            If gLookupCount < 1 Then
                MsgBox("There is no one to e-mail", MsgBoxStyle.Information, "Email")
                Exit Sub
            End If

            Dim Message As String = ChooseMergeDocument("Email Message (text or HTML)|*.*", "Select the message to e-mail...")
            If Message = "" Then Exit Sub

            ' Only one of theBody and theAttachment gets set; the other is passed to
            ' SendEmailAsynch as "".
            If EmailAttachmentCheckbox.Checked Then
                theAttachment = Message
            Else
                ' The whole file becomes the message text, so a text or HTML file works here.
                theBody = File.ReadAllText(Message)
            End If

            LookupResultsLabel.Text = "Sending email, please wait..."
            LookupResultsLabel.Refresh()
            ' An activity lookup can find one name several times; each name gets one message.
            For Each r As DataRow In LookupRecordsDS().Tables(0).Rows
                theAddress = r("MainEmail") & ""
                ' A row with no MainEmail is skipped and not recorded, so a later row for the same
                ' name still gets its chance.
                If theAddress > "" And Not NamesDone.Contains(r("NameID") & "") Then
                    NamesDone.Add(r("NameID") & "")
                    ' Trim drops the space left by a missing first name: an empty first name and
                    ' Smith give "Smith".
                    If SendEmailAsynch(Trim(r("FirstName") & " " & r("LastName")), theAddress, theBody, theAttachment) Then
                        Sent += 1
                    Else
                        NotSent += 1
                    End If
                End If
            Next
            LookupResultsLabel.Text = ""

            MsgBox("Email complete - sent " & Sent & " messages." & IIf(NotSent > 0, "  " & NotSent & " messages could not be sent: check the email settings on the Setup tab.", ""), MsgBoxStyle.Information, "Email")
        Catch ex As Exception
            PostErrorLog("M964", "Unable to e-mail the lookup results: " & ex.Message, "MainForm", "LookupEmailButton")
        End Try
    End Sub

    Private Sub SetLookupYesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetLookupYesButton.Click
        SetLookupFlag("Y")
    End Sub

    Private Sub SetLookupNoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetLookupNoButton.Click
        SetLookupFlag("N")
    End Sub

    ''' <summary>
    ''' Sets Activity.LookupFlag to Flag on each activity the last activity lookup found.
    ''' </summary>
    Private Sub SetLookupFlag(ByVal Flag As String)
        Dim conn As New OleDbConnection(MARSConnectionString)
        ' OleDb binds ? parameters by position, not by name, so the flag must be added before the
        ' ID.
        Dim cmd As New OleDbCommand("UPDATE Activity SET LookupFlag = ? WHERE ActivityID = ?", conn)
        Dim theID As OleDbParameter
        Dim Updated As Integer

        Try
            ' A names lookup finds names, not activities, and its ID column holds NameIDs, so only
            ' an activity lookup may set flags.
            If gLastLookupType <> "A" Or gLookupCount < 1 Then
                MsgBox("Lookup activity first: the lookup flag is set on the activities found.", MsgBoxStyle.Information, "Set Lookup Flag")
                Exit Sub
            End If

            cmd.Parameters.AddWithValue("@LookupFlag", Flag)
            ' One command is reused for every row; only the ID parameter's value changes.
            theID = cmd.Parameters.AddWithValue("@ActivityID", 0)
            conn.Open()
            ' LookupDS's ID column holds the ActivityID for activity lookups. Updated sums the
            ' rows each UPDATE touched, so an activity deleted since the lookup is not counted.
            For Each r As DataRow In LookupDS.Tables(0).Rows
                theID.Value = r("ID")
                Updated += cmd.ExecuteNonQuery()
            Next
            ' The report data read before this no longer shows the flags.
            gReportMatchTable = False
            MsgBox("The lookup flag is now '" & Flag & "' on " & Updated & " activities.", MsgBoxStyle.Information, "Set Lookup Flag")
        Catch ex As Exception
            PostErrorLog("M965", "Unable to set the lookup flag: " & ex.Message, "MainForm", "SetLookupFlag")
        Finally
            ' Close is harmless on the early exit, where the connection was never opened.
            conn.Close()
        End Try
    End Sub

    Private Sub PreviewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewButton.Click
        Try


            If gLookupCount < 1 Then
                MsgBox("There is nothing to print", MsgBoxStyle.Information, "Report Preview")
                Exit Sub
            End If

            ' An unset value compares equal to "" here, so an empty selection is caught as well.
            If ReportCombo.Value = "" Then
                MsgBox("After Lookup, select a report from the list and then click the Preview button", MsgBoxStyle.Information, "Report Preview")
                Exit Sub
            End If

            LookupResultsLabel.Text = "Preparing report, please wait..."
            LookupResultsLabel.Refresh()

            ' The returned dataset is not used; the call fills ReportDS, which DoTheReport and
            ' DoNameReport read.
            LookupRecordsDS()

            LookupResultsLabel.Text = "Preparing report..."
            LookupResultsLabel.Refresh()

            Select Case ReportCombo.Value.ToString
                Case "AddressList"
                    DoTheReport(New AddressList)

                Case "NameZipSummary"
                    DoTheReport(New NameZipSummary)

                Case "MembershipSummary"
                    DoTheReport(New MembershipSummary)

                Case "NameReport"
                    DoNameReport(ReportDS)

                Case "SuspectedDuplicatesFA"
                    ' The first argument picks first name (True) or last name (False); the second
                    ' adds address matching. The four cases use the four combinations, and the
                    ' description names each one.
                    SuspectedDupsDS = theName.SuspectedDuplicates(True, True)
                    gSuspectedDuplicateReportDescription = "Similar First Name and Address"
                    DoTheSuspectReport(New SuspectedDuplicates)

                Case "SuspectedDuplicatesLA"
                    SuspectedDupsDS = theName.SuspectedDuplicates(False, True)
                    gSuspectedDuplicateReportDescription = "Similar Last Name and Address"
                    DoTheSuspectReport(New SuspectedDuplicates)

                Case "SuspectedDuplicatesF"
                    SuspectedDupsDS = theName.SuspectedDuplicates(True, False)
                    gSuspectedDuplicateReportDescription = "Similar First Name"
                    DoTheSuspectReport(New SuspectedDuplicates)

                Case "SuspectedDuplicatesL"
                    SuspectedDupsDS = theName.SuspectedDuplicates(False, False)
                    gSuspectedDuplicateReportDescription = "Similar Last Name"
                    DoTheSuspectReport(New SuspectedDuplicates)


                Case "ActivityDetail"
                    DoTheReport(New ActivityDetail)

                Case "ActivitySummary"
                    DoTheReport(New ActivitySummary)

                Case "ActivityNameDetail"
                    DoTheReport(New ActivityNameDetail)

                Case "ActivityNameSummary"
                    DoTheReport(New ActivityNameSummary)

                Case "ActivityParticipationDetail"
                    DoTheReport(New ActivityParticipationDetail)

                Case "ActivityParticipationSummary"
                    DoTheReport(New ActivityParticipationSummary)

                Case "BatchDetail"
                    DoTheReport(New BatchDetail)

                Case "AccountDetail"
                    DoTheReport(New AccountDetail)

                Case "AccountSummary"
                    DoTheReport(New AccountSummary)

                ' An unrecognised value is only logged, and no report opens.
                Case Else
                    Utility.PostErrorLog("MN960", "Unknown report: " & ReportCombo.Value, "MainForm", "PreviewButton_click")

            End Select


        Catch ex As Exception
            Utility.PostErrorLog("M944", "Unable to prepare report preview: " & ex.Message, "MainForm", "PreviewButton")
        End Try
    End Sub

    ''' <summary>
    ''' The full records of the last lookup, for the reports, export, merge and e-mail: the names
    ''' found, or the activities found with their names. Built once after each lookup and kept in
    ''' ReportDS.
    ''' </summary>
    Private Function LookupRecordsDS() As DataSet
        Dim sqlNameStatement As String
        Dim sqlActivityStatement As String

        ' The activity statement stays empty for a names lookup and is used only in the "A" case.
        sqlActivityStatement = ""
        Select Case gLastLookupType
            Case "A"
                ' Lookup for Activity
                sqlActivityStatement = "SELECT Activity.*, Name.*, AccountNumber.Description AS AccountDescription, Participation.Description AS ParticipationDescription, CategoryType.Description AS ActivityTypeDescription, Category.Description as CategoryDescription, Category.StartDate, Category.MaximumCapacity, Category.Comments FROM ((((Activity LEFT JOIN AccountNumber ON Activity.AccountNumber = AccountNumber.AccountNumber) LEFT JOIN Name ON Activity.NameKey = Name.NameID) LEFT JOIN Category ON Activity.ActivityCategory = Category.Category) LEFT JOIN Participation ON Activity.Participation = Participation.Participation) LEFT JOIN CategoryType ON Category.CategoryType = CategoryType.CategoryType "
                ' The lookup's own WHERE and sort are reused here with a fuller column list, so
                ' this returns the same activities in the same order.
                sqlActivityStatement = sqlActivityStatement & sqlpop1.SQLWhere & gSqlOrderBy
        End Select

        ' The names statement has no WHERE; the found names are picked by matching its NameID
        ' against the ID column of LookupDS.
        sqlNameStatement = "Select Name.*, Category.Description as MembershipDescription  FROM Name LEFT JOIN Category ON Name.MembershipCategory = Category.Category"


        ' The records are rebuilt only while gReportMatchTable is False; afterwards every call
        ' returns the cached ReportDS. If the lookup type is neither N nor A, ReportDS is left as
        ' it was but the flag is still set.
        If gReportMatchTable = False Then
            Select Case gLastLookupType
                Case "N"
                    ReportDS = theName.GetMatchingSearchRecordsDS(LookupDS, sqlNameStatement, "NameID", "ID", "Name")
                Case "A"
                    ReportDS = theName.SearchNames(sqlActivityStatement)
            End Select
            gReportMatchTable = True

        End If
        Return ReportDS
    End Function

    ''' <summary>
    ''' The duplicates report uses SuspectedDupsDS and its own description rather than the lookup's
    ''' ReportDS and gReportDescription.
    ''' </summary>
    Private Sub DoTheSuspectReport(ByVal myreport As CrystalDecisions.CrystalReports.Engine.ReportClass)

        Try


            LookupResultsLabel.Text = "Opening report..."
            LookupResultsLabel.Refresh()

            myreport.SetDataSource(SuspectedDupsDS)
            ' Each formula field gets formula text that returns a quoted string; an organisation
            ' named Friends Club gives formula = "Friends Club".
            myreport.DataDefinition.FormulaFields("OrganizationName").Text = "formula = """ & theLocalSetting.OrgName & """"
            myreport.DataDefinition.FormulaFields("ReportDescription").Text = "formula = """ & gSuspectedDuplicateReportDescription & """"
            myreport.DataDefinition.FormulaFields("MARSVersion").Text = "formula = ""MARS " & MARSVersion & """"

            ' Each preview opens a new form with the non-modal Show, so several previews can stay
            ' open at once.
            Dim aForm As New ReportForm

            aForm.CrystalReportViewer1.ReportSource = myreport
            aForm.CrystalReportViewer1.Zoom(100)
            aForm.Show()
            aForm.WindowState = FormWindowState.Maximized

            LookupResultsLabel.Text = ""
            LookupResultsLabel.Refresh()


        Catch ex As Exception
            Utility.PostErrorLog("M945", "Unable to prepare Suspected Duplicates Report: " & ex.Message, "MainForm", "DoTheSuspectReport")
        End Try
    End Sub
    Private Sub DoTheReport(ByVal myreport As CrystalDecisions.CrystalReports.Engine.ReportClass)


        Try
            LookupResultsLabel.Text = "Opening report..."
            LookupResultsLabel.Refresh()

            ' ReportDS must already hold the lookup's records, which PreviewButton_Click ensures
            ' by calling LookupRecordsDS first.
            myreport.SetDataSource(ReportDS)
            myreport.DataDefinition.FormulaFields("OrganizationName").Text = "formula = """ & theLocalSetting.OrgName & """"
            myreport.DataDefinition.FormulaFields("ReportDescription").Text = "formula = """ & gReportDescription & """"
            myreport.DataDefinition.FormulaFields("MARSVersion").Text = "formula = ""MARS " & MARSVersion & """"

            Dim aForm As New ReportForm

            aForm.CrystalReportViewer1.ReportSource = myreport
            aForm.CrystalReportViewer1.Zoom(100)
            aForm.Show()
            aForm.WindowState = FormWindowState.Maximized

            LookupResultsLabel.Text = ""
            LookupResultsLabel.Refresh()


        Catch ex As Exception
            Utility.PostErrorLog("M946", "Unable to prepare report: " & ex.Message, "MainForm", "DoTheReport")
        End Try

    End Sub

    Private Sub DoNameReport(ByRef NameDS As DataSet)
        Dim nvForm As ReportForm

        Try
            LookupResultsLabel.Text = "Opening report..."
            LookupResultsLabel.Refresh()

            ' The bar counts five steps: main data, the three subreports, and the shown form.
            LookupProgressBar.Minimum = 0
            LookupProgressBar.Maximum = 5

            Dim myreport As New NameReport
            Dim mySubReport As CrystalDecisions.CrystalReports.Engine.ReportDocument

            myreport.SetDataSource(NameDS)
            myreport.DataDefinition.FormulaFields("OrganizationName").Text = "formula = """ & theLocalSetting.OrgName & """"
            myreport.DataDefinition.FormulaFields("ReportDescription").Text = "formula = """ & gReportDescription & """"
            myreport.DataDefinition.FormulaFields("MARSVersion").Text = "formula = ""MARS " & MARSVersion & """"

            LookupProgressBar.Value = 1
            LookupProgressBar.Refresh()

            ' OpenSubreport finds a subreport by name, so these names must match the subreports
            ' inside NameReport.
            mySubReport = myreport.OpenSubreport("AssociatesSubreport")
            mySubReport.SetDataSource(theName.AssociatesDS)
            LookupProgressBar.Value = 2
            LookupProgressBar.Refresh()

            mySubReport = myreport.OpenSubreport("ActivitySubreport")
            mySubReport.SetDataSource(theActivity.ActivityExpandedDS)
            LookupProgressBar.Value = 3
            LookupProgressBar.Refresh()

            mySubReport = myreport.OpenSubreport("NotesSubreport")
            mySubReport.SetDataSource(theNotes.NotesDS)
            LookupProgressBar.Value = 4
            LookupProgressBar.Refresh()

            nvForm = New ReportForm

            nvForm.CrystalReportViewer1.ReportSource = myreport
            nvForm.CrystalReportViewer1.Zoom(100)
            nvForm.Show()
            nvForm.WindowState = FormWindowState.Maximized

            LookupProgressBar.Value = 5
            LookupProgressBar.Refresh()

            LookupResultsLabel.Text = ""
            LookupResultsLabel.Refresh()

        Catch ex As Exception
            Utility.PostErrorLog("M947", "Unable to prepare Name Report: " & ex.Message, "MainForm", "DoNameReport")
        End Try
    End Sub

    Private Sub NameReportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameReportButton.Click

        Try

            ' A gNameID of 0 means no name is open, so there is nothing to report.
            If 0 = gNameID Then
                Exit Sub
            End If

            UpdateName()

            Dim myreport As New NameReport
            Dim mySubReport As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim nvForm As ReportForm
            Dim myReportDescription As String = ""
            Dim myds As DataSet

            'Make sure the list has the non-formatted data.
            myds = myName.Copy
            ' The copy's table is renamed Name so that it matches the table name the report reads.
            myds.Tables(0).TableName = "Name"

            myreport.SetDataSource(myds)
            myreport.DataDefinition.FormulaFields("OrganizationName").Text = "formula = """ & theLocalSetting.OrgName & """"
            myreport.DataDefinition.FormulaFields("ReportDescription").Text = "formula = """ & myReportDescription & """"
            myreport.DataDefinition.FormulaFields("MARSVersion").Text = "formula = ""MARS " & MARSVersion & """"

            mySubReport = myreport.OpenSubreport("AssociatesSubreport")
            ' The subreports are filtered to this one name through gNameID, unlike DoNameReport,
            ' which uses the lookup-wide datasets.
            mySubReport.SetDataSource(theName.GetAssociatesDS(gNameID))

            mySubReport = myreport.OpenSubreport("ActivitySubreport")
            mySubReport.SetDataSource(theActivity.NameActivityExpandedDS(gNameID))

            mySubReport = myreport.OpenSubreport("NotesSubreport")
            mySubReport.SetDataSource(theNotes.NameNoteDS(gNameID))

            nvForm = New ReportForm

            nvForm.CrystalReportViewer1.ReportSource = myreport
            nvForm.Show()
            nvForm.WindowState = FormWindowState.Maximized


        Catch ex As Exception
            Utility.PostErrorLog("M948", "Unable to prepare single Name Report: " & ex.Message, "MainForm", "NameReportButton")
        End Try

    End Sub

    ''' <summary>
    ''' The caller must set UltraGridPrintDocument1.Grid first, because this routine prints
    ''' whichever grid it holds.
    ''' </summary>
    Private Sub PrintTheGrid(ByVal HeaderDescription As String)
        ' The left footer shows the date and time of printing, and the [Page #] token becomes the
        ' page number.
        UltraGridPrintDocument1.Footer.TextLeft = Now
        UltraGridPrintDocument1.Footer.TextCenter = "MARS " & MARSVersion
        UltraGridPrintDocument1.Footer.TextRight = "Page [Page #]"
        UltraGridPrintDocument1.Header.TextLeft = theLocalSetting.OrgName
        UltraGridPrintDocument1.Header.TextRight = HeaderDescription
        UltraGridPrintDocument1.RowProperties = RowPropertyCategories.Appearances
        UltraGridPrintDocument1.DefaultPageSettings.Landscape = True
        UltraPrintPreviewDialog1.Document = UltraGridPrintDocument1
        ' The preview is modal and returns once the user closes it.
        UltraPrintPreviewDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Each Print button sets the shared document's grid, then previews it with its own header
    ''' text.
    ''' </summary>
    Private Sub PrintActivityCodesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintActivityCodesButton.Click
        UltraGridPrintDocument1.Grid = SetupActivityOnlyGrid
        PrintTheGrid("Activity Codes")
    End Sub

    Private Sub PrintActivityTypesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintActivityTypesButton.Click
        UltraGridPrintDocument1.Grid = SetupActivityTypeOnlyGrid
        PrintTheGrid("Activity Types")
    End Sub

    Private Sub PrintAccountNumbersButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintAccountNumbersButton.Click
        UltraGridPrintDocument1.Grid = AccountGrid
        PrintTheGrid("Account Numbers")
    End Sub

    Private Sub PrintParticipationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintParticipationButton.Click
        UltraGridPrintDocument1.Grid = ParticipationGrid
        PrintTheGrid("Participation Codes")
    End Sub

    Private Sub PrintRelationshipsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintRelationshipsButton.Click
        UltraGridPrintDocument1.Grid = RelationshipGrid
        PrintTheGrid("Relationships")
    End Sub


    Private Sub PrintUsersButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintUsersButton.Click
        UltraGridPrintDocument1.Grid = UserGrid
        PrintTheGrid("MARS Users")
    End Sub
End Class
