Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The Lookup tab: names and activity looked up through the tab's criteria, every report previewed
''' on the results, export, merge, e-mail and the lookup flag, each through the form's own
''' controls on a database of a few names, codes and activities.
''' </summary>
Public Class LookupTests

    ''' <summary>
    ''' Names 1-4 (Ann Adams and Bob Baker in Boston, Carl Clark inactive, Dana Davis with no
    ''' membership and no activity) and activities 1-5 of the codes HIKE, FUND, GALA.
    ''' </summary>
    Private Shared Function LookupDatabase() As String
        ' Builds the fixture every test starts from, and the assertions expect IDs in insert
        ' order: names 1-4 and activities 1-5 as listed below. Adding or reordering rows here
        ' shifts those expected IDs.
        Dim db As String = NewDatabase()
        ' Each row serves a criterion. Carl's name is Inactive but his GOLD membership is Active,
        ' Bob's membership is Expired, Dana has NULL membership fields and no activity, and Carl
        ' has no e-mail. The activities are 1 Ann HIKE, 2 Ann FUND 250, 3 Bob HIKE, 4 Carl GALA
        ' 100 and 5 Bob FUND 25 in 2002. Batch B2 is on activities 2 and 5, and the lookup flag is
        ' Y on 1, 2 and 4.
        Sql(db, "insert into CategoryType values ('Membership', 'Membership'); insert into CategoryType values ('EVT', 'Events'); insert into CategoryType values ('DON', 'Donations');" &
            "insert into Category (Category, Description, CategoryType, Status) values ('GOLD', 'Gold member', 'Membership', 'A'), ('SILV', 'Silver member', 'Membership', 'A'), ('FUND', 'Annual fund', 'DON', 'A');" &
            "insert into Category (Category, Description, CategoryType, Status, StartDate) values ('HIKE', 'Spring hike', 'EVT', 'A', '2005-04-10 00:00:00'), ('GALA', 'Autumn gala', 'EVT', 'A', '2005-10-20 00:00:00');" &
            "insert into Participation values ('ATT', 'Attended', '', 'A'), ('DON', 'Donated', '', 'A');" &
            "insert into Name (NameStatus, FirstName, LastName, Title, StreetAddress, City, State, ZIP, MainEmail, MembershipStatus, MembershipCategory, JoinDate, MasterNameID) values " &
            "('Active', 'Ann', 'Adams', 'Director', '1 Oak St', 'Boston', 'MA', '02118', 'ann@example.org', 'Active', 'GOLD', '2001-02-03 00:00:00', 0)," &
            "('Active', 'Bob', 'Baker', '', '2 Elm St', 'Boston', 'MA', '02110-1234', 'bob@example.org', 'Expired', 'SILV', '2002-05-06 00:00:00', 0)," &
            "('Inactive', 'Carl', 'Clark', '', '3 Pine Rd', 'Cambridge', 'MA', '02139', '', 'Active', 'GOLD', '2003-07-08 00:00:00', 0)," &
            "('Active', 'Dana', 'Davis', '', '4 Maple Ave', 'Portland', 'ME', '04101', 'dana@example.org', NULL, NULL, NULL, 0);" &
            "insert into Activity (NameKey, ActivityDate, ActivityCategory, Participation, Amount, ActivityBatch, LookupFlag) values " &
            "(1, '2005-04-10 00:00:00', 'HIKE', 'ATT', 0, 'B1', 'Y'), (1, '2005-06-15 00:00:00', 'FUND', 'DON', 250, 'B2', 'Y'), (2, '2005-04-10 00:00:00', 'HIKE', 'ATT', 0, '', 'N')," &
            "(3, '2005-10-20 00:00:00', 'GALA', 'ATT', 100, '', 'Y'), (2, '2002-03-03 00:00:00', 'FUND', 'DON', 25, 'B2', 'N')")
        Return db
    End Function

    ''' <summary>Presses Lookup and gives the IDs in the results grid, in its order.</summary>
    Private Shared Function Found(ByVal form As MainForm) As String
        ' Each call reruns the lookup with whatever criteria the form holds at that moment, so the
        ' tests clear each criterion before the next one. The IDs read are name IDs after a name
        ' lookup and activity IDs after an activity lookup. They are joined by single spaces in
        ' grid order, so the sort option decides the string, and an empty grid gives "".
        Raise(form.LookupButton, "Click")
        Return String.Join(" ", form.LookupResultsGrid.Rows.Select(Function(r) CStr(r.Cells("ID").Value)))
    End Function

    ''' <summary>
    ''' Checks or unchecks each item whose value column equals the code. The items are DataRowViews,
    ''' so ValueMember names the code column of the bound rows. A code not in the list changes
    ''' nothing and raises no error, so a misspelt code silently leaves the criterion off.
    ''' </summary>
    Private Shared Sub Check(ByVal list As DataCheckedListbox.DataCheckedLBV, ByVal code As String, Optional ByVal checked As Boolean = True)
        For i As Integer = 0 To list.Items.Count - 1
            If CStr(CType(list.Items(i), DataRowView)(list.ValueMember)) = code Then list.SetItemChecked(i, checked)
        Next
    End Sub

    ''' <summary>
    ''' Each criterion is set, looked up against the four names and then cleared, so every assertion
    ''' sees that criterion on its own.
    ''' </summary>
    <Fact>
    Public Sub LookupNames_ByEachCriterion_TheRightNamesCountAndSort()
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(LookupDatabase())
            Try
                ' With no criteria all four names come back, and the count appears both in the
                ' label and in the form's gLookupCount field.
                Assert.Equal("1 2 3 4", Found(form))
                Assert.Equal("4 names found", form.LookupResultsLabel.Text)
                Assert.Equal(4, Field(form, "gLookupCount"))
                ' The lowercase "cl" still finds Clark, so the last-name match ignores case.
                form.MainLookupLastNameBox.Text = "cl"
                Assert.Equal("3", Found(form))
                form.MainLookupLastNameBox.Text = ""

                form.LookupCityBox.Text = "Boston"
                Assert.Equal("1 2", Found(form))
                ' Option "Z" orders the Boston pair 2 1, where ID order gives 1 2. The sort is set
                ' back to ID afterwards so that later results read in ID order.
                form.SortOptionSet.Value = "Z"
                Assert.Equal("2 1", Found(form))
                ' The description holds only the criterion that is set, written as "Label: value "
                ' with a trailing space; the next test shows several criteria following one
                ' another this way.
                Assert.Equal("City: Boston ", Field(form, "gReportDescription"))
                form.LookupCityBox.Text = ""
                form.SortOptionSet.Value = "ID"

                ' With bounds of 02111-02139, Ann's 02118 is inside and Carl's 02139 sits on the
                ' upper bound and is kept. Bob's 02110-1234 is below the range and Dana's 04101 is
                ' above it.
                form.LookupZipFromBox.Text = "02111"
                form.LookupZipToBox.Text = "02139"
                Assert.Equal("1 3", Found(form))
                form.LookupZipFromBox.Text = ""
                form.LookupZipToBox.Text = ""

                ' Bob joined on 2002-05-06 and Carl on 2003-07-08, both inside the range. Ann's
                ' 2001 date falls before it, and Dana's NULL join date matches no range.
                form.JoinDateFrom.Value = #1/1/2002#
                form.JoinDateTo.Value = #12/31/2003#
                Assert.Equal("2 3", Found(form))
                ' Setting DBNull.Value empties a date box, which removes that bound from the
                ' lookup.
                form.JoinDateFrom.Value = DBNull.Value
                form.JoinDateTo.Value = DBNull.Value

                ' GOLD is held by Ann and Carl. Carl's Inactive name status does not exclude him,
                ' because the status option is still at its default, which earlier returned all
                ' four names.
                Check(form.MembershipCategoryListbox, "GOLD")
                Assert.Equal("1 3", Found(form))
                Check(form.MembershipCategoryListbox, "GOLD", False)

                ' Option "I" keeps only Carl and option "A" keeps the other three. Dana's missing
                ' membership has no effect on her name status.
                form.NameStatusOptionSet.Value = "I"
                Assert.Equal("3", Found(form))
                form.NameStatusOptionSet.Value = "A"
                Assert.Equal("1 2 4", Found(form))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The criteria combine (all must hold), a checked list takes any of its codes, the option sets
    ''' and the Other box add their conditions, and activity criteria find each name once.
    ''' </summary>
    <Fact>
    Public Sub LookupNames_CriteriaCombine_ListsTakeAnyCode_OptionsAndOtherAddConditions()
        ' Criteria accumulate on the one form throughout this test, so each block clears what it
        ' set before the next block runs.
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(LookupDatabase())
            Try
                form.SortOptionSet.Value = "ID"
                Check(form.MembershipCategoryListbox, "GOLD")
                Check(form.MembershipCategoryListbox, "SILV")
                ' GOLD (Ann, Carl) or SILV (Bob) gives 1 2 3. Dana has no category and is the only
                ' name left out.
                Assert.Equal("1 2 3", Found(form))
                form.LookupCityBox.Text = "Boston"
                form.NameStatusOptionSet.Value = "A"
                ' Adding the Boston and Active conditions removes Carl, who lives in Cambridge and
                ' is Inactive.
                Assert.Equal("1 2", Found(form))
                ' The parts appear in the order City, Membership, Status. The checked codes are
                ' joined by ", " and each part ends in a space.
                Assert.Equal("City: Boston Membership: GOLD, SILV Status: Active ", Field(form, "gReportDescription"))
                form.LookupCityBox.Text = ""
                form.NameStatusOptionSet.Value = "All"
                Check(form.MembershipCategoryListbox, "GOLD", False)
                Check(form.MembershipCategoryListbox, "SILV", False)

                ' Members are those whose membership is Active; the others include names with none.
                form.MembershipOptionSet.Value = "M"
                ' "M" finds Ann and Carl, whose MembershipStatus is Active. "N" finds Bob
                ' (Expired) and Dana (NULL), so a NULL status counts as not Active.
                Assert.Equal("1 3", Found(form))
                form.MembershipOptionSet.Value = "N"
                Assert.Equal("2 4", Found(form))
                ' The option stays at "E" for the rest of the test, and each lookup below still
                ' returns the names it expects with that option set.
                form.MembershipOptionSet.Value = "E"

                ' A name with no activity at all has had none since any date.
                form.NoTransactionDateFrom.Value = #1/1/2005#
                ' Ann, Bob and Carl each have an activity dated in 2005, so Dana is the only name
                ' left.
                Assert.Equal("4", Found(form))
                form.NoTransactionDateFrom.Value = DBNull.Value

                ' "Dir" finds Ann's title "Director", so the Other box matches part of a value.
                form.OtherLookupCombo.Value = "Title"
                form.OtherLookupBox.Text = "Dir"
                Assert.Equal("1", Found(form))
                ' Only the combo is cleared, and "Dir" stays in the box. The lookup at the end
                ' still finds Bob and Carl, whose titles are empty, so an empty combo drops the
                ' Other condition.
                form.OtherLookupCombo.Value = ""

                ' Ann has two such activities and is listed once.
                Check(form.ParticipationCheckedListbox, "ATT")
                ' Ann (1, 2), Bob (3, 5) and Carl (4) each have an activity with one of these
                ' codes, while Dana has none and is left out. Bob also has two matching activities
                ' and, like Ann, appears once.
                Check(form.ParticipationCheckedListbox, "DON")
                Assert.Equal("1 2 3", Found(form))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Lookup option "A" lists activities, so the grid IDs are activity IDs and the label counts
    ''' activities.
    ''' </summary>
    <Fact>
    Public Sub LookupActivity_ByDatesCodesParticipationAmountsAndOther()
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(LookupDatabase())
            Try
                form.LookupOptionSet.Value = "A"
                form.SortOptionSet.Value = "ID"
                Assert.Equal("1 2 3 4 5", Found(form))
                Assert.Equal("5 activities found", form.LookupResultsLabel.Text)
                ' April to June 2005 takes activities 1 and 3 (April 10) and activity 2 (June 15).
                ' Activity 4 is in October and activity 5 is in 2002.
                form.TransactionDateFrom.Value = #4/1/2005#
                form.TransactionDateTo.Value = #6/30/2005#
                Assert.Equal("1 2 3", Found(form))
                form.TransactionDateFrom.Value = DBNull.Value
                form.TransactionDateTo.Value = DBNull.Value

                ' FUND is on activities 2 and 5. ATT, checked next, is on activities 1, 3 and 4.
                Check(form.ActivityCheckedListbox, "FUND")
                Assert.Equal("2 5", Found(form))
                Check(form.ActivityCheckedListbox, "FUND", False)
                Check(form.ParticipationCheckedListbox, "ATT")
                Assert.Equal("1 3 4", Found(form))
                Check(form.ParticipationCheckedListbox, "ATT", False)

                ' The amounts of activities 1-5 are 0, 250, 0, 100 and 25. A lower bound of 100
                ' keeps 2 and 4, so the bound itself is included. An upper bound of 50 keeps 1, 3
                ' and 5.
                form.AmountFrom.Text = "100"
                Assert.Equal("2 4", Found(form))
                form.AmountFrom.Text = ""
                form.AmountTo.Text = "50"
                Assert.Equal("1 3 5", Found(form))
                form.AmountTo.Text = ""

                ' The activity type and the event date are the activity code's.
                Check(form.ActivityTypeCheckedListbox, "EVT")
                Assert.Equal("1 3 4", Found(form))
                ' HIKE starts on 2005-04-10 and GALA on 2005-10-20, so a from-date of October 1
                ' leaves only activity 4.
                form.ActivityDateFrom.Value = #10/1/2005#
                Assert.Equal("4", Found(form))
                Check(form.ActivityTypeCheckedListbox, "EVT", False)
                form.ActivityDateFrom.Value = DBNull.Value

                ' The Other activity combo names the column to match. Batch B2 is on activities 2
                ' and 5.
                form.OtherActivityLookupCombo.Value = "ActivityBatch"
                form.OtherActivityLookupBox.Text = "B2"
                Assert.Equal("2 5", Found(form))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>The texts a report window shows (title, formula fields, "table (n rows)").</summary>
    Private Shared Function Shown(ByVal c As Control) As String
        ' Walks the control tree depth first, taking a parent before its children, and keeps only
        ' Label texts, each ending in a line feed. Controls that are not labels add nothing of
        ' their own, but their child labels are still read.
        Dim text As String = If(TypeOf c Is Label, c.Text & vbLf, "")
        For Each child As Control In c.Controls
            text &= Shown(child)
        Next
        Return text
    End Function

    ''' <summary>Previews each report of the combo; gives what each window showed.</summary>
    Private Shared Function PreviewEach(ByVal form As MainForm) As List(Of String)
        ' Each preview must open exactly one ReportForm, because Single throws if none or more
        ' than one is open; a window left open by one report therefore fails the next. Each entry
        ' starts with the combo's Value and ": ", which the tests use as the report key. The list
        ' keeps the combo's order, which the tests index into.
        Dim seen As New List(Of String)
        For i As Integer = 0 To form.ReportCombo.Items.Count - 1
            form.ReportCombo.SelectedItem = form.ReportCombo.Items(i)
            Raise(form.PreviewButton, "Click")
            Dim report As Form = Application.OpenForms.OfType(Of ReportForm)().Single()
            seen.Add(form.ReportCombo.Value & ": " & Shown(report))
            ' After the close, DoEvents lets pending window messages run before the next report is
            ' selected and previewed.
            report.Close()
            Application.DoEvents()
        Next
        Return seen
    End Function

    <Fact>
    Public Sub Preview_EachReportOfEachLookupType_ShowsItsData_AndTheGuards()
        ' The first assertion compares Said whole. Later ones use EndsWith, since Said then also
        ' holds the earlier messages.
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenMainForm(LookupDatabase())
            Try
                ' Before any lookup there are no results, so Preview only warns.
                Raise(form.PreviewButton, "Click")
                Assert.Equal("Report Preview: There is nothing to print", dialogs.Said)

                form.LookupCityBox.Text = "Boston"
                Found(form)
                ' When there are results but no report is chosen, Preview asks for a report
                ' instead of opening one.
                form.ReportCombo.Value = ""
                Raise(form.PreviewButton, "Click")
                Assert.EndsWith("Report Preview: After Lookup, select a report from the list and then click the Preview button", dialogs.Said)

                Dim names As List(Of String) = PreviewEach(form)
                ' A name lookup offers eight reports. For each of the four name-list reports, the
                ' window's first label is the key itself, the description carries the City
                ' criterion, and the Name table holds the two Boston names.
                Assert.Equal(8, names.Count)
                For Each key As String In {"AddressList", "NameZipSummary", "NameReport", "MembershipSummary"}
                    Dim seen As String = names.Single(Function(s) s.StartsWith(key & ":"))
                    Assert.StartsWith(key & ": " & key & vbLf, seen)
                    Assert.Contains("ReportDescription: City: Boston", seen)
                    Assert.Contains("Name (2 rows)", seen)
                Next
                ' Index 2 is the third report in the combo. Its activity subreport's table has 5
                ' rows while the lookup found 2 names, and it also shows the notes and associates
                ' subreports.
                Assert.Contains("ActivitySubreport" & vbLf & "SearchTable (5 rows)", names(2))
                Assert.Contains("NotesSubreport", names(2))
                Assert.Contains("AssociatesSubreport", names(2))
                ' The suspected duplicates are looked for in the whole database.
                Assert.StartsWith("SuspectedDuplicatesFA: SuspectedDuplicates" & vbLf, names(4))
                ' Indexes 4 and 7 are two suspected-duplicate reports, told apart by their
                ' descriptions. Reordering the combo breaks these index-based checks.
                Assert.Contains("ReportDescription: Similar First Name and Address", names(4))
                Assert.Contains("ReportDescription: Similar Last Name" & vbLf, names(7))

                ' An activity lookup for FUND finds activities 2 and 5 and offers nine reports.
                ' Each report's title, description and SearchTable row count are checked in the
                ' same way.
                form.LookupCityBox.Text = ""
                form.LookupOptionSet.Value = "A"
                Check(form.ActivityCheckedListbox, "FUND")
                Found(form)
                Dim activity As List(Of String) = PreviewEach(form)
                Assert.Equal(9, activity.Count)
                For Each seen As String In activity
                    Dim key As String = seen.Substring(0, seen.IndexOf(":"))
                    Assert.StartsWith(key & ": " & key & vbLf, seen)
                    Assert.Contains("ReportDescription: Activity: FUND", seen)
                    Assert.Contains("SearchTable (2 rows)", seen)
                Next
                ' No dialog shown during any of the previews contains "MARS Error".
                Assert.DoesNotContain("MARS Error", dialogs.Said)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Export_WritesTheResults_WithEachFieldChoice()
        Dim db As String = LookupDatabase()
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                form.LookupCityBox.Text = "Boston"
                Found(form)
                Dim lines As New Dictionary(Of String, String())
                For Each choice As String In {"A", "M", "E"}
                    ' Each field choice writes its own file in the database's folder, so one
                    ' export does not overwrite another.
                    Dim file As String = Path.Combine(Path.GetDirectoryName(db), "export " & choice & ".txt")
                    form.ExportFieldsOptionSet.Value = choice
                    ' The save dialog is answered with this path for this one Export click.
                    Using New FileDialogAnswer(form.SaveFileDialog1, file)
                        Raise(form.ExportButton, "Click")
                    End Using
                    lines(choice) = IO.File.ReadAllLines(file)
                    ' Each export reports two records, Ann and Bob, along with the path it wrote.
                    Assert.EndsWith("Export: Export complete - exported 2 records to " & file, dialogs.Said)
                Next
                ' Choice "A" starts with NameID and NameStatus and ends with
                ' MembershipDescription, and Ann's row leads with her ID and status.
                Assert.StartsWith("NameID" & vbTab & "NameStatus" & vbTab, lines("A")(0))
                Assert.EndsWith(vbTab & "MembershipDescription", lines("A")(0))
                Assert.StartsWith("1" & vbTab & "Active" & vbTab, lines("A")(1))
                ' Choice "M" gives twelve tab-separated columns. Empty fields (Honorific, Company,
                ' Country, both greetings and Bob's title) still keep their tabs, so every row has
                ' the same number of columns.
                Assert.Equal({"Honorific" & vbTab & "FirstName" & vbTab & "LastName" & vbTab & "Title" & vbTab & "Company" & vbTab & "StreetAddress" & vbTab & "City" & vbTab & "State" & vbTab & "ZIP" & vbTab & "Country" & vbTab & "FormalGreeting" & vbTab & "InformalGreeting",
                              vbTab & "Ann" & vbTab & "Adams" & vbTab & "Director" & vbTab & vbTab & "1 Oak St" & vbTab & "Boston" & vbTab & "MA" & vbTab & "02118" & vbTab & vbTab & vbTab,
                              vbTab & "Bob" & vbTab & "Baker" & vbTab & vbTab & vbTab & "2 Elm St" & vbTab & "Boston" & vbTab & "MA" & vbTab & "02110-1234" & vbTab & vbTab & vbTab}, lines("M"))
                ' Choice "E" has four columns. Neither name has an AltEmail, so each data row ends
                ' with a tab.
                Assert.Equal({"FirstName" & vbTab & "LastName" & vbTab & "MainEmail" & vbTab & "AltEmail",
                              "Ann" & vbTab & "Adams" & vbTab & "ann@example.org" & vbTab, "Bob" & vbTab & "Baker" & vbTab & "bob@example.org" & vbTab}, lines("E"))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The merge data lands in the merge data folder, after an empty record for each label to skip,
    ''' and the chosen document is handed on to be opened. The document here is a script that notes
    ''' it was opened.
    ''' </summary>
    <Fact>
    Public Sub Merge_WritesTheMergeData_FromTheLabelNumber_AndOpensTheDocument()
        Dim db As String = LookupDatabase()
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                form.LookupCityBox.Text = "Boston"
                Found(form)
                ' With label number 3, 3 - 1 = 2 empty records come between the header and the
                ' data, giving 1 + 2 + 2 = 5 lines.
                form.LabelNumberBox.Text = "3"
                Dim data() As String = Merge(form, db, form.MergeButton)
                Assert.Equal(5, data.Length)
                Assert.StartsWith("NameID" & vbTab, data(0))
                ' A row made only of tabs, one fewer than the header's field count, is a record
                ' with every field empty.
                Assert.Equal(New String(ControlChars.Tab, data(0).Split(ControlChars.Tab).Length - 1), data(1))
                Assert.Equal(data(1), data(2))
                Assert.StartsWith("1" & vbTab, data(3))
                Assert.StartsWith("2" & vbTab, data(4))
                ' The document was handed on and run, and the merge itself showed no message.
                Assert.True(DocumentOpened(db))
                Assert.Equal("", dialogs.Said)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A local SMTP server on the port the test's configuration gives the mail settings: it takes
    ''' every message and keeps each conversation.
    ''' </summary>
    Private Class SmtpSink
        Implements IDisposable

        ''' <summary>
        ''' The listener is bound to the loopback address, so only connections from this machine
        ''' reach the sink.
        ''' </summary>
        Private ReadOnly _Listener As New TcpListener(IPAddress.Loopback, 2526)
        ''' <summary>
        ''' Holds one entry per connection, in the order the connections were accepted. Serve adds
        ''' to it from its own thread, under a lock on the list.
        ''' </summary>
        Public ReadOnly Messages As New List(Of String)

        Public Sub New()
            ' The listener starts before the thread, so a client that connects before Serve
            ' reaches AcceptTcpClient waits in the backlog instead of being refused. The thread is
            ' a background thread, so it does not keep the test process alive.
            _Listener.Start()
            Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
            t.Start()
        End Sub

        ''' <summary>
        ''' Serves one connection at a time. It greets with 220, answers 250 to each command and 354
        ''' to DATA, reads the body up to the lone "." line and answers 250 for it; QUIT gets 221
        ''' and ends the conversation. Every line the client sent, commands and body alike, goes
        ''' into the stored transcript.
        ''' </summary>
        Private Sub Serve()
            Try
                Do
                    Using client As TcpClient = _Listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                        Dim reader As New StreamReader(stream)
                        Dim writer As New StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
                        Dim text As New StringBuilder
                        writer.WriteLine("220 sink")
                        Dim line As String = reader.ReadLine()
                        While line IsNot Nothing
                            text.AppendLine(line)
                            If line = "DATA" Then
                                writer.WriteLine("354 go on")
                                Do
                                    line = reader.ReadLine()
                                    text.AppendLine(line)
                                Loop Until line Is Nothing OrElse line = "."
                            End If
                            ' After a DATA block, line is "." (or Nothing), so the message body is
                            ' acknowledged with 250.
                            writer.WriteLine(If(line IsNot Nothing AndAlso line.StartsWith("QUIT"), "221 bye", "250 ok"))
                            ' A closed stream (Nothing) also ends the conversation, and the
                            ' transcript is still stored afterwards.
                            If line Is Nothing OrElse line.StartsWith("QUIT") Then Exit While
                            line = reader.ReadLine()
                        End While
                        SyncLock Messages
                            Messages.Add(text.ToString())
                        End SyncLock
                    End Using
                Loop
            Catch
                ' The listener was stopped.
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping the listener makes the pending AcceptTcpClient throw, and the Catch in
            ' Serve then ends the thread.
            _Listener.Stop()
        End Sub
    End Class

    <Fact>
    Public Sub Email_SendsOneMessagePerNameWithAnAddress_AsTextOrAttachment()
        Using sink As New SmtpSink, dialogs As New Dialogs
            Dim form As MainForm = OpenMainForm(LookupDatabase())
            Try
                ' The server box points at the loopback address where SmtpSink listens.
                form.SMTPServerBox.Text = "127.0.0.1"
                form.MyEmailAddressBox.Text = "The Office <office@example.org>"
                form.SubjectBox.Text = "Spring news"
                Directory.CreateDirectory(gMergeDocumentsDirectory)
                Dim message As String = Path.Combine(gMergeDocumentsDirectory, "news.html")
                File.WriteAllText(message, "<html><body>The hike is on.</body></html>")

                form.SortOptionSet.Value = "ID"
                ' The position-based checks below expect the messages in ID order: Ann, Bob, then
                ' Dana.
                Found(form)
                Using New FileDialogAnswer(form.OpenFileDialog1, message)
                    Raise(form.LookupEmailButton, "Click")
                End Using
                ' Four names are found but Carl has no e-mail address, so three messages are sent.
                Assert.Equal("Email: Email complete - sent 3 messages.", dialogs.Said)
                Assert.Equal(3, sink.Messages.Count)
                Assert.Contains("RCPT TO:<ann@example.org>", sink.Messages(0))
                ' The recipient's display name is built from the first and last names, and the
                ' HTML file is sent as a text/html body.
                Assert.Contains("To: ""Ann Adams"" <ann@example.org>", sink.Messages(0))
                Assert.Contains("Subject: Spring news", sink.Messages(0))
                Assert.Contains("Content-Type: text/html", sink.Messages(0))
                Assert.Contains("The hike is on.", sink.Messages(0))
                Assert.Contains("RCPT TO:<dana@example.org>", sink.Messages(2))

                ' Activity lookups find Ann and Bob twice each; each gets one message, here with the
                ' document attached.
                form.LookupOptionSet.Value = "A"
                ' The five activities belong to Ann (1, 2), Bob (3, 5) and Carl (4). Carl has no
                ' address, so two messages go out and the sink's count rises from 3 to 5, with
                ' index 3 the first message of this batch.
                form.EmailAttachmentCheckbox.Checked = True
                Found(form)
                Using New FileDialogAnswer(form.OpenFileDialog1, message)
                    Raise(form.LookupEmailButton, "Click")
                End Using
                Assert.EndsWith("Email: Email complete - sent 2 messages.", dialogs.Said)
                Assert.Equal(5, sink.Messages.Count)
                Assert.Contains("filename=news.html", sink.Messages(3))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SetLookupFlag_OnTheActivityFound_ThenLookupByTheFlag()
        Dim db As String = LookupDatabase()
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                ' Names are not activities: nothing is set.
                Found(form)
                Raise(form.SetLookupNoButton, "Click")
                Assert.Equal("Set Lookup Flag: Lookup activity first: the lookup flag is set on the activities found.", dialogs.Said)
                ' The refusal leaves the flags as seeded: Y on activities 1, 2 and 4.
                Assert.Equal(3L, Sql(db, "select count(*) from Activity where LookupFlag = 'Y'"))

                form.LookupOptionSet.Value = "A"
                form.SortOptionSet.Value = "ID"
                Check(form.ActivityCheckedListbox, "FUND")
                Assert.Equal("2 5", Found(form))
                ' Only the activities found, 2 and 5, are set to N. Activity 5 was already N, yet
                ' the message counts both.
                Raise(form.SetLookupNoButton, "Click")
                Assert.EndsWith("Set Lookup Flag: The lookup flag is now 'N' on 2 activities.", dialogs.Said)
                ' Reads each activity's flag with one query per ID; Y remains only on activities 1
                ' and 4.
                Assert.Equal("1 4", String.Join(" ", From id In {1, 2, 3, 4, 5} Where CStr(Sql(db, "select LookupFlag from Activity where ActivityID = " & id)) = "Y" Select CStr(id)))
                Check(form.ActivityCheckedListbox, "FUND", False)

                ' Flag N now matches activities 2 and 5, plus activity 3, which was seeded N.
                form.LookupFlagOptionSet.Value = "N"
                Assert.Equal("2 3 5", Found(form))
                ' Setting Y on those three activities leaves none with N, and the Y lookup then
                ' finds all five.
                Raise(form.SetLookupYesButton, "Click")
                Assert.Equal("", Found(form))
                form.LookupFlagOptionSet.Value = "Y"
                Assert.Equal("1 2 3 4 5", Found(form))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub
End Class
