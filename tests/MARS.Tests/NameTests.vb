Imports System.Reflection
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports Xunit

''' <summary>
''' The Name tab: a name opened, made, edited with its activity, notes and associates, dropped
''' edits, deleted, copied and reported, through the main form's own controls and handlers.
''' </summary>
Public Class NameTests

    ''' <summary>Codes, a master name with activity and a note, its associate, and a second name.</summary>
    Private Shared Function NamesDatabase() As String
        ' NewDatabase gives each test its own file in a fresh temporary folder, so the three names
        ' inserted below get NameIDs 1, 2 and 3 in order, and a name made later gets 4.
        Dim db As String = NewDatabase()
        ' Jane's MasterNameID of 1 makes her John's associate, and her relationship is set by the
        ' update after the insert. Mary has no master, no greetings and no address, so tests that
        ' open her see greetings built. The one activity row and the one note both belong to John.
        Sql(db, "insert into CategoryType values ('EVT', 'Events');" &
                "insert into Category (Category, Description, CategoryType, Status) values ('HIKE', 'Spring hike', 'EVT', 'A');" &
                "insert into Participation values ('ATT', 'Attended', '', 'A'); insert into Relationship values ('Spouse', 'Spouse');" &
                "insert into [Name] (NameStatus, Honorific, FirstName, LastName, Company, StreetAddress, City, State, ZIP, FormalGreeting, InformalGreeting, MasterNameID, MembershipCategory, JoinDate) values " &
                "('Active', 'Mr.', 'John', 'Smith', 'Acme', '12 Oak St', 'Springfield', 'IL', '62701', 'Mr. John Smith', 'John', 0, 'HIKE', '2020-01-15 00:00:00')," &
                "('Active', 'Mrs.', 'Jane', 'Smith', NULL, NULL, NULL, NULL, NULL, 'Mrs. Jane Smith', 'Jane', 1, NULL, NULL)," &
                "('Active', 'Ms.', 'Mary', 'Jones', NULL, NULL, NULL, NULL, NULL, NULL, NULL, 0, NULL, NULL);" &
                "update [Name] set MasterRelationship = 'Spouse' where NameID = 2;" &
                "insert into Activity (NameKey, ActivityDate, ActivityCategory, Participation, [Count], Hours, Amount, LookupFlag) values (1, '2023-05-01 00:00:00', 'HIKE', 'ATT', 1, 3, 0, 'Y');" &
                "insert into Notes (NameID, PostedDate, Notes) values (1, '2023-06-01 10:00:00', 'Called')")
        Return db
    End Function

    ''' <summary>
    ''' Types the ID into the quick lookup box and sends an Enter key press through the box's
    ''' OnKeyPress. Raise pumps messages afterwards, so the name has loaded by the time this
    ''' returns.
    ''' </summary>
    Private Shared Sub QuickLookup(ByVal form As MainForm, ByVal id As String)
        form.QuickLookupBox.Text = id
        Raise(form.QuickLookupBox, "KeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
    End Sub

    ''' <summary>
    ''' The Name tab's save runs when the tab is left, so switching to Lookup and back writes the
    ''' open name. Each DoEvents lets the tab-change handlers finish before the test reads the
    ''' database.
    ''' </summary>
    Private Shared Sub LeaveTab(ByVal form As MainForm)
        form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Lookup")
        Application.DoEvents()
        form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Name")
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub QuickLookup_OpensTheName_WithItsGrids_AndRefusesAnIdWithNoName()
        Dim db As String = NamesDatabase()
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                ' The Name tab is made active first, as it would be for a user looking names up
                ' there.
                form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Name")
                QuickLookup(form, "1")
                ' gNameID is not public, so Field reads it by reflection, and it holds a Long,
                ' hence 1L.
                Assert.Equal(1L, Field(form, "gNameID"))
                Assert.Equal("1", form.NameIDBox.Text)
                Assert.Equal("Smith", form.LastNameBox.Text)
                Assert.Equal("12 Oak St", form.AddressBox.Text)
                Assert.Equal("HIKE", form.MemberCategoryCombo.Value)
                ' JoinDate is stored as the text '2020-01-15 00:00:00' and comes back into the
                ' combo as a date value.
                Assert.Equal(#1/15/2020#, form.JoinDateCombo.Value)
                ' Single() also checks that the grid shows exactly one activity row.
                Assert.Equal("HIKE", form.NameActivityGrid.Rows.Single().Cells("ActivityCategory").Value)
                Assert.Equal(1, form.NameNoteGrid.Rows.Count)
                ' Jane is listed only because her MasterNameID is 1.
                Assert.Equal("Jane", form.NameAssociateGrid.Rows(0).Cells("FirstName").Value)
                QuickLookup(form, "2")
                ' Opening Jane shows her master's first and last names joined by a space.
                Assert.Equal("John Smith", form.MasterNameBox.Text)

                ' An ID with no name gives one message and leaves the open name as it was: gNameID
                ' is still 2.
                QuickLookup(form, "99")
                Assert.Equal("Name ID Lookup: There is no name with the ID '99'.", dialogs.Said)
                Assert.Equal(2L, Field(form, "gNameID"))

                ' A name only looked at is not written back: its modified date stays empty.
                LeaveTab(form)
                ' ExecuteScalar returns DBNull for a null column in an existing row, so the row is
                ' there but was never written back.
                Assert.Equal(DBNull.Value, Sql(db, "select DateModified from [Name] where NameID = 2"))
            Finally
                ' Hiding and disposing, rather than closing, lets the next test open a fresh main
                ' form in the same run.
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub NewName_FilledIn_IsSavedOnLeavingTheTab_WithBuiltGreetings()
        Dim db As String = NamesDatabase()
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Name")
                ' The new name gets ID 4, the next after the three seeded names, with Active as
                ' its status before any field is typed.
                Raise(form.NewNameButton, "Click")
                Assert.Equal(4L, Field(form, "gNameID"))
                Assert.Equal("Active", form.NameStatusCombo.Value)
                form.HonorificBox.Text = "Dr."
                form.FirstNameBox.Text = "Ann"
                form.LastNameBox.Text = "Lee"
                form.CityBox.Text = "Salem"
                ' The assertion below shows the date stored as 'yyyy-MM-dd HH:mm:ss' text.
                form.ExpirationDateCombo.Value = #12/31/2025#
                LeaveTab(form)
                ' LocalOptions is left unchanged here, so the greetings come out as follows:
                ' formal is honorific, first and last name ("Dr." + "Ann" + "Lee" gives "Dr. Ann
                ' Lee"), and informal is just the first name, "Ann".
                Assert.Equal("Ann|Lee|Salem|Dr. Ann Lee|Ann|2025-12-31 00:00:00", Sql(db, "select FirstName || '|' || LastName || '|' || City || '|' || FormalGreeting || '|' || InformalGreeting || '|' || ExpirationDate from [Name] where NameID = 4"))
                ' After the save, the form shows the greeting it built.
                Assert.Equal("Dr. Ann Lee", form.FormalBox.Text)
                Assert.Equal(#12/31/2025#, form.ExpirationDateCombo.Value)
                ' An empty Said means no message box appeared during the whole save.
                Assert.Equal("", dialogs.Said)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Blank greetings are built with the informal-salutation option (honorific and last name when
    ''' set); a greeting the user typed stays. Associates' greetings follow the same option.
    ''' </summary>
    <Fact>
    Public Sub Greetings_FollowTheInformalSalutationOption_AndTypedOnesStay()
        Dim db As String = NamesDatabase()
        ' Setting LocalOptions to 64 switches on that informal-salutation option alone and clears
        ' every other option bit.
        Sql(db, "update LocalSetting set LocalOptions = 64")
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Name")
                ' Mary has no greetings, so both are built on save: informal "Ms." + "Jones", and
                ' formal from her first and last name unless typed.
                QuickLookup(form, "3")
                ' A formal greeting typed by the user must survive the save unchanged.
                form.FormalBox.Text = "Dr. M. Jones"
                ' The associate row goes straight into the grid's DataTable, as an edit in the
                ' grid would put it.
                Table(form.NameAssociateGrid).Rows.Add(Table(form.NameAssociateGrid).NewRow())
                Table(form.NameAssociateGrid).Rows(0)("Honorific") = "Mr."
                Table(form.NameAssociateGrid).Rows(0)("FirstName") = "Tom"
                Table(form.NameAssociateGrid).Rows(0)("LastName") = "Jones"
                LeaveTab(form)
                Assert.Equal("Ms. Jones|Dr. M. Jones", Sql(db, "select InformalGreeting || '|' || FormalGreeting from [Name] where NameID = 3"))
                ' The associate's greetings follow the same option ("Mr. Jones", "Mr. Tom Jones"),
                ' and the save fills in its MasterNameID (3) and an Active status, which were
                ' never typed.
                Assert.Equal("Mr. Jones|Mr. Tom Jones|3|Active", Sql(db, "select InformalGreeting || '|' || FormalGreeting || '|' || MasterNameID || '|' || NameStatus from [Name] where FirstName = 'Tom'"))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SubGrids_NewActivityNoteAndAssociate_AreSavedAndComeBack()
        Dim db As String = NamesDatabase()
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Name")
                QuickLookup(form, "3")
                ' Values go in the table's column order, and the Nothing entries are left for the
                ' save to fill; the NameKey check further down shows the open name's ID 3 filled
                ' in.
                Table(form.NameActivityGrid).Rows.Add(Nothing, Nothing, #6/15/2024#, "HIKE", "ATT", Nothing, 1, 2)
                ' PostedDate is left as DBNull, and the count below shows that the save stamps it.
                Table(form.NameNoteGrid).Rows.Add(Nothing, Nothing, DBNull.Value, "Met at the hike")
                ' NewRow lets the associate's columns be set by name before the row joins the
                ' table.
                Dim associate As DataRow = Table(form.NameAssociateGrid).NewRow()
                associate("FirstName") = "Tom"
                associate("MasterRelationship") = "Spouse"
                Table(form.NameAssociateGrid).Rows.Add(associate)
                LeaveTab(form)
                Assert.Equal("", dialogs.Said)
                Assert.Equal("2024-06-15 00:00:00|HIKE|ATT", Sql(db, "select ActivityDate || '|' || ActivityCategory || '|' || Participation from Activity where NameKey = 3"))
                Assert.Equal(1L, Sql(db, "select count(*) from Notes where NameID = 3 and PostedDate is not null"))
                ' The save fills in the associate's MasterNameID with the open name's ID and keeps
                ' the relationship chosen in the grid.
                Assert.Equal("Spouse|3", Sql(db, "select MasterRelationship || '|' || MasterNameID from [Name] where FirstName = 'Tom'"))
                ' After the save the three grids are reloaded, and each shows the row it was
                ' given.
                Assert.Equal("HIKE", form.NameActivityGrid.Rows.Single().Cells("ActivityCategory").Value)
                Assert.Equal("Met at the hike", form.NameNoteGrid.Rows(0).Cells("Notes").Value)
                Assert.Equal("Tom", form.NameAssociateGrid.Rows(0).Cells("FirstName").Value)
                ' An associate deleted from the grid is deleted with the rest of the save.
                Table(form.NameAssociateGrid).Rows(0).Delete()
                LeaveTab(form)
                Assert.Equal("", dialogs.Said)
                ' The count of 0 shows that the associate's own Name row is gone, not merely
                ' unlinked from Mary.
                Assert.Equal(0L, Sql(db, "select count(*) from [Name] where FirstName = 'Tom'"))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>Esc reloads the open name, its grids included; with no name open it does nothing.</summary>
    <Fact>
    Public Sub Esc_DropsUnsavedEdits()
        Dim db As String = NamesDatabase()
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Name")
                ' The args object is kept so that the test can read the Handled value the form's
                ' handler left on it.
                Dim esc As New KeyPressEventArgs(ChrW(Keys.Escape))
                Raise(form, "KeyPress", esc)
                ' With no name open, Handled stays False.
                Assert.False(esc.Handled)

                QuickLookup(form, "1")
                form.FirstNameBox.Text = "Johnny"
                ' Both a field and a grid are edited, so the reload has to drop edits of each
                ' kind.
                Table(form.NameNoteGrid).Rows.Add(Nothing, Nothing, DBNull.Value, "Draft")
                esc = New KeyPressEventArgs(ChrW(Keys.Escape))
                Raise(form, "KeyPress", esc)
                ' Handled set to True shows the form took the Esc itself.
                Assert.True(esc.Handled)
                Assert.Equal("John", form.FirstNameBox.Text)
                ' The draft note is dropped, leaving the one saved note.
                Assert.Equal(1, form.NameNoteGrid.Rows.Count)
                LeaveTab(form)
                ' Leaving the tab after Esc writes nothing new: the stored first name is still
                ' John.
                Assert.Equal("John", Sql(db, "select FirstName from [Name] where NameID = 1"))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Delete asks first; a Trans To ID must be another existing name, which takes over the activity
    ''' before the name and its notes go. Without one the activity goes too.
    ''' </summary>
    <Fact>
    Public Sub Delete_AsksFirst_TransfersActivityToAnotherName_OrDeletesIt()
        Dim db As String = NamesDatabase()
        ' Mary gets an activity of her own, so after John's is transferred she holds 2, and
        ' deleting her afterwards shows that both go.
        Sql(db, "insert into Activity (NameKey, ActivityDate, ActivityCategory, Participation) values (3, '2024-01-01 00:00:00', 'HIKE', 'ATT')")
        ' The first answer is No, so the confirmation is refused and nothing is deleted.
        Using dialogs As New Dialogs(DialogResult.No)
            Dim form As MainForm = OpenMainForm(db)
            Try
                form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Name")
                QuickLookup(form, "1")
                Raise(form.DeleteNameButton, "Click")
                ' The question names the ID and the first and last name of the name being deleted.
                Assert.Equal("Delete Name: Delete name ID 1 (John Smith) with its activity and notes?", dialogs.Said)
                Assert.Equal(3L, Sql(db, "select count(*) from [Name]"))

                ' Clearing Seen makes the count below cover only the three refused Trans To IDs.
                dialogs.Seen.Clear()
                ' The three IDs are refused in turn: "1" is the open name itself, "99" has no
                ' name, and "x" is not a number. Each gives one message and asks nothing further,
                ' so Seen(2) holds the refusal of "x".
                For Each bad As String In {"1", "99", "x"}
                    form.TransferToBox.Text = bad
                    Raise(form.DeleteNameButton, "Click")
                Next
                Assert.Equal(3, dialogs.Seen.Count)
                Assert.StartsWith("Delete Name: The Trans To ID 'x' is not another name.", dialogs.Seen(2))
                Assert.Equal(3L, Sql(db, "select count(*) from [Name]"))

                dialogs.Answer = DialogResult.Yes
                form.TransferToBox.Text = "3"
                Raise(form.DeleteNameButton, "Click")
                ' Worked through: John goes and Jane and Mary stay, giving 2 names. John held the
                ' only note, giving 0 notes. Mary holds her own activity plus John's, giving 2.
                Assert.Equal("2|0|2", Sql(db, "select count(*) || '|' || (select count(*) from Notes) || '|' || (select count(*) from Activity where NameKey = 3) from [Name]"))
                ' After a delete the form is cleared: no open name (gNameID 0), empty fields and
                ' an empty associate grid.
                Assert.Equal(0L, Field(form, "gNameID"))
                Assert.Equal("", form.LastNameBox.Text)
                Assert.Equal(0, form.NameAssociateGrid.Rows.Count)

                QuickLookup(form, "3")
                form.TransferToBox.Text = ""
                ' A blank Trans To ID deletes the activity with the name, leaving only Jane and no
                ' activity at all.
                Raise(form.DeleteNameButton, "Click")
                Assert.Equal("1|0", Sql(db, "select count(*) || '|' || (select count(*) from Activity) from [Name]"))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Copy_PutsGreetingAndMailingAddressOnTheClipboard_AndMasterIdShowsItsName()
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(NamesDatabase())
            Try
                form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Name")
                QuickLookup(form, "1")
                Raise(form.CopyButton, "Click")
                ' The lines are the formal greeting, the company, the street, and then "City, ST
                ' ZIP" with two spaces before the ZIP, each line ended by CRLF.
                Assert.Equal("Mr. John Smith" & vbCrLf & "Acme" & vbCrLf & "12 Oak St" & vbCrLf & "Springfield, IL  62701" & vbCrLf, Clipboard.GetText())

                form.MasterIDBox.Text = "3"
                ' Leaving the Master ID box looks the ID up and shows that name's first and last
                ' name.
                Raise(form.MasterIDBox, "Leave")
                Assert.Equal("Mary Jones", form.MasterNameBox.Text)
                form.MasterIDBox.Text = ""
                ' A blank Master ID clears the shown master name.
                Raise(form.MasterIDBox, "Leave")
                Assert.Equal("", form.MasterNameBox.Text)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>The data a report was handed (the report stand-in keeps it).</summary>
    Private Shared Function Data(ByVal report As ReportDocument) As DataSet
        ' Reads ReportDocument's non-public DataSource field by reflection and casts it to the
        ' DataSet the report was handed.
        Return CType(GetType(ReportDocument).GetField("DataSource", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(report), DataSet)
    End Function

    <Fact>
    Public Sub NameReport_ShowsTheOpenName_WithItsAssociatesActivityAndNotes()
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(NamesDatabase())
            Try
                form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Name")
                QuickLookup(form, "1")
                ' The title is typed on the form just before the report is asked for, and the
                ' assertion below finds it in the report's Name table.
                form.TitleBox.Text = "Chair"
                Raise(form.NameReportButton, "Click")
                ' Single() requires that exactly one report form is open, the one this click
                ' showed.
                Dim shown As ReportForm = Application.OpenForms.OfType(Of ReportForm)().Single()
                Try
                    Dim report As ReportDocument = CType(shown.CrystalReportViewer1.ReportSource, ReportDocument)
                    Assert.IsType(Of NameReport)(report)
                    Assert.Equal("Chair", Data(report).Tables("Name").Rows(0)("Title"))
                    Dim counts As New List(Of String)
                    ' The subreports come from ReportDocument's non-public Subreports field, and
                    ' each is recorded by resource name with the row count of its first table.
                    For Each subreport As ReportDocument In CType(GetType(ReportDocument).GetField("Subreports", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(report), IEnumerable)
                        counts.Add(subreport.ResourceName & " " & Data(subreport).Tables(0).Rows.Count)
                    Next
                    ' Each subreport has one row, matching the seeds: Jane as associate, one
                    ' activity and one note.
                    Assert.Equal({"AssociatesSubreport 1", "ActivitySubreport 1", "NotesSubreport 1"}, counts)
                Finally
                    ' The report form is closed in its own Finally, so a later test's Single()
                    ' finds only its own report.
                    shown.Close()
                End Try
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub
    ''' <summary>The open name, saved first, is the record merged.</summary>
    <Fact>
    Public Sub MergeThisName_MergesTheOpenName_SavedFirst()
        Dim db As String = NamesDatabase()
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                ' The lookup works without making the Name tab active first.
                QuickLookup(form, "3")
                ' The city is typed but not yet saved, so the merge has to save before reading the
                ' name.
                form.CityBox.Text = "Salem"
                ' Merge clicks the merge button, answers the file dialog with the script document,
                ' and returns the lines of MergeData.txt.
                Dim data() As String = Merge(form, db, form.MergeNameButton)
                ' Two lines: the header and the one merged name.
                Assert.Equal(2, data.Length)
                Assert.StartsWith("3" & vbTab, data(1))
                ' The typed city appears as its own tab-separated field, which shows the merged
                ' row was read after the save the next assertion confirms.
                Assert.Contains(vbTab & "Salem" & vbTab, data(1))
                Assert.Equal("Salem", Sql(db, "select City from [Name] where NameID = 3"))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub
End Class
