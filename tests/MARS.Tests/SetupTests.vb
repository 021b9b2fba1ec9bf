Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>
''' The Setup tab: its code grids, users, options, My Settings, printer, licence entry and database
''' tasks, each through the main form's own controls and handlers, behind the licence check.
''' </summary>
Public Class SetupTests

    ''' <summary>
    ''' The seeds give two activity types, two activity codes with account numbers, two
    ''' participation codes, two accounts and two relationships. The counts the tests check are
    ''' these plus their own edits.
    ''' </summary>
    Private Shared Function SetupDatabase() As String
        Dim db As String = NewDatabase()
        Sql(db, "insert into CategoryType values ('Membership', 'Membership'); insert into CategoryType values ('EVT', 'Events');" &
                "insert into Category (Category, Description, CategoryType, AccountNumber, Status) values ('GOLD', 'Gold member', 'Membership', '100', 'A');" &
                "insert into Category (Category, Description, CategoryType, AccountNumber, Status) values ('HIKE', 'Spring hike', 'EVT', '200', 'A');" &
                "insert into Participation values ('ATT', 'Attended', '', 'A'); insert into Participation values ('NEW', 'New member', 'N', 'A');" &
                "insert into AccountNumber values ('100', 'Dues'); insert into AccountNumber values ('200', 'Events');" &
                "insert into Relationship values ('Spouse', 'Spouse'); insert into Relationship values ('Child', 'Child')")
        Return db
    End Function

    ''' <summary>A new row in a grid's table, from column names and values.</summary>
    Private Shared Function AddRow(ByVal grid As UltraGrid, ParamArray namesAndValues() As Object) As UltraGridRow
        ' The arguments alternate between a column name and its value, so an even index is a name
        ' and the next index is its value.
        Dim row As DataRow = Table(grid).NewRow()
        For i As Integer = 0 To namesAndValues.Length - 1 Step 2
            row(CStr(namesAndValues(i))) = namesAndValues(i + 1)
        Next
        Table(grid).Rows.Add(row)
        ' DoEvents lets the grid bind the new DataRow before its row is looked up.
        Application.DoEvents()
        ' The grid row is matched by reference to the DataRow through its ListObject, so a
        ' duplicate key in another row cannot be picked instead.
        Return grid.Rows.First(Function(r) CType(r.ListObject, DataRowView).Row Is row)
    End Function

    ''' <summary>The grid's row whose cell in the column holds the value.</summary>
    Private Shared Function RowOf(ByVal grid As UltraGrid, ByVal column As String, ByVal value As Object) As UltraGridRow
        ' The shared Equals compares boxed values and allows Nothing; First throws when no row
        ' holds the value.
        Return grid.Rows.First(Function(r) Equals(r.Cells(column).Value, value))
    End Function

    Private Shared Sub Show(ByVal form As MainForm, ByVal setupPage As String)
        ' The main tab is shown before the inner page, so the Setup page change runs with its tab
        ' visible.
        form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Setup")
        form.SetupTabControl.ActiveTab = form.SetupTabControl.Tabs(setupPage)
        Application.DoEvents()
    End Sub

    Private Shared Function Hidden(ByVal owner As Object, ByVal type As Type, ByVal name As String) As Object
        ' GetField with NonPublic does not return private fields declared on a base class, so the
        ' declaring type is passed in explicitly.
        Return type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner)
    End Function

    ''' <summary>Does something to a dialog once it shows (Mono shows a common dialog as a form of its own).</summary>
    Private Shared Sub WhenShown(ByVal dialog As Object, ByVal act As Action(Of Form))
        ' The timer polls every 100 ms but ticks only while messages are pumped, for example
        ' inside a modal dialog's loop.
        Dim watcher As New Timer With {.Interval = 100}
        AddHandler watcher.Tick, Sub()
                                     ' A form is watched as it is; any other dialog is reached
                                     ' through the CommonDialog's non-public form field.
                                     Dim shown As Form = If(TypeOf dialog Is Form, CType(dialog, Form), CType(Hidden(dialog, GetType(CommonDialog), "form"), Form))
                                     If shown Is Nothing OrElse Not shown.Visible Then Return
                                     ' The timer is stopped before the action, so the action runs
                                     ' once even if the dialog stays visible.
                                     watcher.Stop()
                                     act(shown)
                                 End Sub
        watcher.Start()
    End Sub

    Private Shared Sub DoTask(ByVal form As MainForm, ByVal task As String, Optional ByVal fileName As String = Nothing)
        form.DatabaseTaskCombo.Value = task
        ' Import ("IN") answers the open dialog, and every other task answers the save dialog. A
        ' fileName of Nothing makes FileDialogAnswer press Cancel if a dialog shows.
        Using New FileDialogAnswer(If(task = "IN", CType(form.OpenFileDialog1, FileDialog), form.SaveFileDialog1), fileName)
            Raise(form.DatabaseTaskButton, "Click")
        End Using
    End Sub

    <Fact>
    Public Sub CodeGrids_AddEditAndDelete_AreSavedOnLeavingTheirPage_AndShowInTheCombosAndLists()
        Dim db As String = SetupDatabase()
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                Show(form, "ActivityTypes")
                AddRow(form.SetupActivityTypeOnlyGrid, "CategoryType", "CLS", "Description", "Classes")
                ' EVT's description is changed in place, so the save has to write an update as
                ' well as an insert.
                RowOf(form.SetupActivityTypeOnlyGrid, "CategoryType", "EVT").Cells("Description").Value = "Events and trips"

                Show(form, "Activity")
                ' Three types appear here (Membership, EVT and the new CLS), so the Activity Types
                ' page was saved when it was left.
                Assert.Equal(3, form.ActivityTypeCheckedListbox.Items.Count)
                form.ActivityTypeCombo.Value = "CLS"
                ' SelectedRow is set only when the value is one of the combo's rows.
                Assert.NotNull(form.ActivityTypeCombo.SelectedRow)
                ' SILVER uses the Membership type, so it should appear among the membership
                ' categories two pages on.
                AddRow(form.SetupActivityOnlyGrid, "Category", "YOGA", "Description", "Yoga", "CategoryType", "CLS", "Status", "A")
                AddRow(form.SetupActivityOnlyGrid, "Category", "SILVER", "Description", "Silver member", "CategoryType", "Membership", "Status", "A")
                RowOf(form.SetupActivityOnlyGrid, "Category", "HIKE").Cells("Description").Value = "Autumn hike"

                Show(form, "Participation")
                form.ActivityCombo.Value = "YOGA"
                ' The combo's text is the code and its description joined by " - ".
                Assert.Equal("YOGA - Yoga", form.ActivityCombo.Text)
                form.ActivityCombo.Value = "HIKE"
                ' The text shows the new description of HIKE, so the change on the Activity page
                ' is already saved.
                Assert.Equal("HIKE - Autumn hike", form.ActivityCombo.Text)
                ' Two membership categories are listed, GOLD and SILVER, the codes whose type is
                ' Membership.
                Assert.Equal(2, form.MembershipCategoryListbox.Items.Count)
                AddRow(form.ParticipationGrid, "Participation", "VOL", "Description", "Volunteered", "Status", "A")
                ' Deleting through the DataRowView marks the row for deletion, so the save has to
                ' remove it from the database.
                CType(RowOf(form.ParticipationGrid, "Participation", "ATT").ListObject, DataRowView).Delete()

                Show(form, "Accounts")
                ' Two participation codes remain: NEW and the new VOL, with ATT deleted.
                Assert.Equal(2, form.ParticipationCheckedListbox.Items.Count)
                form.ParticipationCombo.Value = "VOL"
                Assert.Equal("VOL - Volunteered", form.ParticipationCombo.Text)
                AddRow(form.AccountGrid, "AccountNumber", "300", "Description", "Donations")

                Show(form, "Relationships")
                ' Three accounts are listed: 100, 200 and the new 300.
                Assert.Equal(3, form.AccountCombo.Items.Count)
                AddRow(form.RelationshipGrid, "Relationship", "Parent", "Description", "Parent of")
                CType(RowOf(form.RelationshipGrid, "Relationship", "Spouse").ListObject, DataRowView).Delete()
                ' Leaving the Setup tab saves the page it shows.
                form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Lookup")
                form.RelationshipCombo.Value = "Parent"
                ' Parent is found and Spouse is not, so the Relationships page was saved when the
                ' Setup tab was left.
                Assert.NotNull(form.RelationshipCombo.SelectedRow)
                form.RelationshipCombo.Value = "Spouse"
                Assert.Null(form.RelationshipCombo.SelectedRow)
            Finally
                Session.Dispose(form)
            End Try
            ' Dialogs is checked after the form is disposed, so a message during teardown would
            ' fail the test too.
            Assert.Equal("", dialogs.Said)
        End Using
        ' These reads run with no form open, so they see only what reached the database file.
        Assert.Equal("Events and trips", Sql(db, "select Description from CategoryType where CategoryType = 'EVT'"))
        Assert.Equal(3L, Sql(db, "select count(*) from CategoryType"))
        Assert.Equal("CLS", Sql(db, "select CategoryType from Category where Category = 'YOGA'"))
        Assert.Equal("Autumn hike", Sql(db, "select Description from Category where Category = 'HIKE'"))
        ' The subquery orders the codes, so group_concat gives a fixed order whatever order the
        ' rows were saved in.
        Assert.Equal("NEW,VOL", Sql(db, "select group_concat(Participation) from (select Participation from Participation order by Participation)"))
        Assert.Equal("Donations", Sql(db, "select Description from AccountNumber where AccountNumber = '300'"))
        Assert.Equal("Child,Parent", Sql(db, "select group_concat(Relationship) from (select Relationship from Relationship order by Relationship)"))
    End Sub
    <Fact>
    Public Sub Users_ANewUsersPasswordAndPermissions_AreWhatTheyLogInWith_AndAMismatchedConfirmationChangesNothing()
        Dim db As String = SetupDatabase()
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                Show(form, "Users")
                ' The check columns show the Permissions bits: the administrator (254) has all seven.
                Dim admin As UltraGridRow = RowOf(form.UserGrid, "UserID", "admin")
                For Each column As String In {"LookupNames", "LookupAll", "NameView", "NameEdit", "ActivityView", "ActivityEdit", "Admin"}
                    Assert.True(CBool(admin.Cells(column).Value), column)
                Next
                ' A new user starts with Permissions 0, so every permission check column is
                ' cleared.
                Dim clerk As UltraGridRow = AddRow(form.UserGrid, "UserID", "clerk", "Permissions", 0, "UserOptions", 0)
                Assert.False(CBool(clerk.Cells("LookupNames").Value))
                clerk.Cells("Password").Value = "pw1"
                clerk.Cells("ConfirmPassword").Value = "pw1"
                clerk.Cells("LookupNames").Value = True
                clerk.Cells("NameView").Value = True
                clerk.Cells("NameEdit").Value = True
                ' NameView is set and then cleared, leaving LookupNames and NameEdit, whose bits
                ' add up to 18.
                clerk.Cells("NameView").Value = False
                Assert.Equal(2L + 16L, CLng(clerk.Cells("Permissions").Value))
                ' Matching password and confirmation give no message at all.
                Assert.Equal("", dialogs.Said)
                clerk.Cells("Password").Value = "pw2"
                clerk.Cells("ConfirmPassword").Value = "pwX"
                ' With a confirmation that does not match, the message says the password is not
                ' changed, and it stays pw1.
                Assert.Equal("Confirm Password: The password and its confirmation do not match - the password is not changed.", dialogs.Said)
                ' Moving to another Setup page saves the Users page.
                Show(form, "Membership")
            Finally
                Session.Dispose(form)
            End Try

            ' The database keeps only the hash of pw1, not the password itself.
            Assert.Equal(HashThePassword("pw1"), Sql(db, "select HashPassword from Users where UserID = 'clerk'"))
            Assert.Equal(18L, Sql(db, "select Permissions from Users where UserID = 'clerk'"))
            ' pw2 is refused, so the rejected change never reached the database.
            Assert.Equal("Incorrect password - please try again", New Users().CheckUserPassword("clerk", "pw2", ""))
            ' Looking up names and editing names: the Lookup and Name tabs and the membership rules, nothing more.
            form = OpenMainForm(db, "clerk", "pw1")
            Try
                Assert.True(form.MainTabControl.Tabs("Lookup").Enabled)
                ' The clerk can look names up, but the lookup options stay disabled.
                Assert.False(form.LookupOptionSet.Enabled)
                Assert.True(form.MainTabControl.Tabs("Name").Enabled)
                Assert.True(form.NewNameButton.Enabled)
                Assert.False(form.MainTabControl.Tabs("Activity").Enabled)
                Assert.True(form.SetupTabControl.Tabs("Membership").Enabled)
                Assert.False(form.SetupTabControl.Tabs("Users").Enabled)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EachSetupGrid_PrintsThroughThePreview_WithItsTitle()
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(SetupDatabase())
            Try
                Dim printed As New List(Of String)
                For Each button As Control In {form.PrintActivityCodesButton, form.PrintActivityTypesButton, form.PrintAccountNumbersButton,
                                               form.PrintParticipationButton, form.PrintRelationshipsButton, form.PrintUsersButton}
                    ' The preview is modal, so the watcher is set up before the click; Raise
                    ' returns only once the action has closed the preview.
                    WhenShown(form.UltraPrintPreviewDialog1, Sub(preview)
                                                                 Dim document As UltraGridPrintDocument = CType(form.UltraPrintPreviewDialog1.Document, UltraGridPrintDocument)
                                                                 ' The grid's name and the header text on the right
                                                                 ' side record which grid each button printed and
                                                                 ' under what title.
                                                                 printed.Add(document.Grid.Name & ": " & document.Header.TextRight)
                                                                 preview.Close()
                                                             End Sub)
                    Raise(button, "Click")
                Next
                ' The order matches the buttons, so each button printed its own grid.
                Assert.Equal({"SetupActivityOnlyGrid: Activity Codes", "SetupActivityTypeOnlyGrid: Activity Types", "AccountGrid: Account Numbers",
                              "ParticipationGrid: Participation Codes", "RelationshipGrid: Relationships", "UserGrid: MARS Users"}, printed)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub MembershipAndDatabaseOptions_AreKeptAfterClosingAndReopening_AndTheFieldNamesShowOnTheNameTab()
        Dim db As String = SetupDatabase()
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Show(form, "Membership")
            ' A new database computes the period the page shows in months.
            Assert.Equal("12 Months", form.MembershipPeriodNumberBox.Text & " " & form.theLocalSetting.MembershipPeriodType)
            ' Four membership options are changed on the page before it is left.
            form.ExpireMembersDayDelayBox.Text = "45"
            form.MembershipStatusCheckbox.Checked = True
            form.MembershipStartsTypeOptionSet.Value = 2S
            form.MembershipPeriodNumberBox.Text = "12"
            ' Leaving the page saves its options.
            Show(form, "Database")
            ' Only the day delay is checked at this point; the other options are checked after the
            ' program is reopened.
            Assert.Equal(45L, Sql(db, "select ExpireMembersDayDelay from LocalSetting"))
            form.OrganizationBox.Text = "Trail Club"
            form.TextField1Box.Text = "Shirt Size"
            form.DateField2Box.Text = "Waiver Date"
            form.AllowAutoLogonCheckbox.Checked = True
            ' Setting the informal salutation option to 1 is what sets option bit 6.
            form.InformalSalutationOptionSet.Value = 1S
            ' Closing the form on this page saves it too.
            CloseTheProgram(form)

            ' Option bits 3 (status warnings), 5 (auto-logon) and 6 (honorific and last name).
            Assert.Equal(8L + 32L + 64L, Sql(db, "select LocalOptions from LocalSetting"))
            ' Reopening reads the options back from the database into the pages.
            form = OpenMainForm(db)
            Try
                Assert.Equal("45", form.ExpireMembersDayDelayBox.Text)
                Assert.True(form.MembershipStatusCheckbox.Checked)
                Assert.Equal(2, CInt(form.MembershipStartsTypeOptionSet.Value))
                Assert.Equal("12", form.MembershipPeriodNumberBox.Text)
                Assert.Equal("Trail Club", form.OrganizationBox.Text)
                Assert.True(form.AllowAutoLogonCheckbox.Checked)
                Assert.Equal(1, CInt(form.InformalSalutationOptionSet.Value))
                ' The field labels on the Name tab take the names typed on the Database page.
                Assert.Equal("Shirt Size", form.TextField1Label.Text)
                Assert.Equal("Waiver Date", form.DateField2Label.Text)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ExpireMembers_AfterItsConfirmation_ExpiresActiveMembersPastTheDelay()
        Dim db As String = SetupDatabase()
        ' Builds a quoted SQL date-time literal for midnight a given number of days before today.
        Dim daysAgo As Func(Of Integer, String) = Function(days) "'" & Today.AddDays(-days).ToString("yyyy-MM-dd") & " 00:00:00'"
        ' With a delay of 30 days, Old expired 31 days ago, Edge exactly 30, Recent 5, and Gone is
        ' Inactive at 90 days. These cases test the limit and the status together.
        Sql(db, "update LocalSetting set ExpireMembersDayDelay = 30;" &
                "insert into Name (FirstName, MembershipStatus, ExpirationDate) values ('Old', 'Active', " & daysAgo(31) & "), ('Edge', 'Active', " & daysAgo(30) & ")," &
                "('Recent', 'Active', " & daysAgo(5) & "), ('Gone', 'Inactive', " & daysAgo(90) & ")")
        ' The first answer is Cancel, so the expiry is refused.
        Using dialogs As New Dialogs(DialogResult.Cancel)
            Dim form As MainForm = OpenMainForm(db)
            Try
                Raise(form.ExpireMembersButton, "Click")
                Assert.EndsWith("Continue?", dialogs.Said)
                ' After Cancel, no member has expired.
                Assert.Equal(0L, Sql(db, "select count(*) from Name where MembershipStatus = 'Expired'"))
                dialogs.Answer = DialogResult.OK
                Raise(form.ExpireMembersButton, "Click")
                ' Exactly one member is expired: Edge at exactly the delay is kept, as are Recent
                ' and the Inactive Gone.
                Assert.EndsWith("Expire Members: Expiration complete - 1 members were expired.", dialogs.Said)
            Finally
                Session.Dispose(form)
            End Try
        End Using
        Assert.Equal("Old", Sql(db, "select group_concat(FirstName) from Name where MembershipStatus = 'Expired'"))
    End Sub

    <Fact>
    Public Sub MySettings_AreKeptAfterClosingAndReopening_WithTheEmailPasswordEncrypted_AndThePrinterChosen()
        Dim db As String = SetupDatabase()
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Show(form, "Preferences")
            form.MyEmailAddressBox.Text = "Me <me@example.org>"
            form.SMTPServerBox.Text = "smtp.example.org"
            form.ServerCheckbox.Checked = True
            form.EmailAccountNameBox.Text = "acct"
            form.EmailPasswordBox.Text = "s3cret"
            form.LogMeOnCheckbox.Checked = True
            Dim chosen As String = Nothing
            ' The print dialog's non-public printer combo and accept button are used to read the
            ' offered printer and accept it.
            WhenShown(form.PrintDialog1, Sub(shown)
                                             chosen = CType(Hidden(form.PrintDialog1, GetType(PrintDialog), "printer_combo"), ComboBox).Text
                                             CType(Hidden(form.PrintDialog1, GetType(PrintDialog), "accept_button"), Button).PerformClick()
                                         End Sub)
            Raise(form.NamePrinterButton, "Click")
            ' The printer offered here is "PDF", and it becomes the name printer.
            Assert.Equal("PDF", chosen)
            ' Closing the program saves My Settings to the user settings file.
            CloseTheProgram(form)
        End Using

        ' The settings file is loaded directly, apart from the program.
        Dim saved As Settings = CType(Settings.Load(gUserSettingsFilename, GetType(Settings)), Settings)
        Assert.Equal("PDF", saved.GetSetting("DefaultPrinter"))
        Assert.Equal("Y", saved.GetSetting("AutoLogon"))
        Assert.Equal("Y", saved.GetSetting("EmailAuthentication"))
        Assert.Equal("smtp.example.org", saved.GetSetting("SMTPServer"))
        ' The password text does not appear anywhere in the settings file.
        Assert.DoesNotContain("s3cret", File.ReadAllText(gUserSettingsFilename))
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                Assert.Equal("Me <me@example.org>", form.MyEmailAddressBox.Text)
                Assert.Equal("smtp.example.org", form.SMTPServerBox.Text)
                Assert.True(form.ServerCheckbox.Checked)
                Assert.Equal("acct", form.EmailAccountNameBox.Text)
                ' On reopening, the stored password comes back as "s3cret".
                Assert.Equal("s3cret", form.EmailPasswordBox.Text)
                Assert.True(form.LogMeOnCheckbox.Checked)
                ' The chosen printer is loaded into the form's gPrinterName when the program
                ' opens.
                Assert.Equal("PDF", Field(form, "gPrinterName"))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Licence_AnInvalidNumber_GivesTheInvalidNumberMessage_StaysUnlicensed_AndTheEntryIsKeptAsTyped()
        ' A bare database is enough here, since the licence check does not use the codes.
        Dim db As String = NewDatabase()
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                Show(form, "License")
                form.LicenseeBox.Text = "Trail Club"
                form.LicenseNumberBox.Text = "12345"
                ' The number is checked when the box is left, with the licensee already typed.
                Raise(form.LicenseNumberBox, "Leave")
                Assert.Equal("Invalid License Number: The license number entered is not valid.  Please check the Licensee and License Number entries for accuracy.", dialogs.Said)
                ' gLicensed stays False after the refusal.
                Assert.False(gLicensed)
            Finally
                Session.Dispose(form)
            End Try

            ' The licence file holds the entry as text; the start's check refuses it again.
            Dim kept As Settings = CType(Settings.Load(gLicenseFilename, GetType(Settings)), Settings)
            Assert.Equal("Trail Club", kept.GetSetting("Licensee"))
            Assert.Equal("12345", kept.GetSetting("LicenseNumber"))
            Assert.False(ValidateLicense(kept.GetSetting("Licensee"), kept.GetSetting("LicenseNumber")))
            form = OpenMainForm(db)
            Try
                Assert.Equal("Trail Club", form.LicenseeBox.Text)
                Assert.Equal("12345", form.LicenseNumberBox.Text)
                ' An entry that is kept but invalid still shows the single-user licence.
                Assert.Equal("Single user license", form.LicensedToLabel.Text)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>A line of an import file: the named cells under their headers, the rest empty.</summary>
    Private Shared Function ImportLine(ByVal header() As String, ParamArray cells() As String) As String
        ' Each header takes the first cell written as "header=value", and a header with no such
        ' cell gets Nothing, which String.Join writes as empty. For example, headers {FirstName,
        ' LastName, City} with the cell "LastName=Fox" give an empty field, "Fox" and another
        ' empty field, then CRLF.
        Return String.Join(vbTab, header.Select(Function(h) cells.Where(Function(c) c.StartsWith(h & "=")).Select(Function(c) c.Substring(h.Length + 1)).FirstOrDefault())) & vbCrLf
    End Function

    Private Shared Function Imported(ByVal db As String, ByVal firstName As String, ByVal column As String) As Object
        ' The query is built by concatenation from a name and a column the test supplies.
        Return Sql(db, "select " & column & " from Name where FirstName = '" & firstName & "'")
    End Function

    ''' <summary>
    ''' Each database task from the Database page. A new database is the program's template beside the
    ''' program (Application.StartupPath, here the test host's folder): where it is missing, the task
    ''' reports it, and the codes are cloned into a database the test makes from the same schema.
    ''' </summary>
    <Fact>
    Public Sub DatabaseTasks_Template_Import_ErrorLog_Backup_NewDatabase_AndCodeClone()
        Dim db As String = SetupDatabase()
        Dim folder As String = Path.GetDirectoryName(db)
        ' The one error log row gives the error log export something to write.
        Sql(db, "insert into ErrorLog (ProgramVersion, ErrorDate, ErrorNum, ErrorMessage) values ('3.19', '2024-05-01 10:00:00', 'X1', 'Sample error')")
        Dim clone As String = Path.Combine(folder, "clone.mdb")
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                Show(form, "Database")
                Dim names As String = Path.Combine(folder, "import", "names.txt")
                Directory.CreateDirectory(Path.GetDirectoryName(names))
                DoTask(form, "BT", names)
                ' The template task ("BT") writes only the header line, with one tab-separated
                ' column name per field.
                Dim header() As String = File.ReadAllText(names).TrimEnd().Split(ControlChars.Tab)
                Assert.Contains("FirstName", header)
                ' NameID is not in the template's columns.
                Assert.DoesNotContain("NameID", header)

                File.AppendAllText(names, ImportLine(header, "NameStatus=Active", "Honorific=Dr.", "FirstName=Dana", "LastName=Diaz", "JoinDate=2024-03-01") &
                                          ImportLine(header, "NameStatus=Active", "FirstName=Eli", "LastName=Evans", "JoinDate=not a date", "City=Elko") &
                                          ImportLine(header, "FirstName=Fay", "LastName=Fox"))
                DoTask(form, "IN", names)
                ' All three rows are imported, Eli's included.
                Assert.Contains("Import Names: Import complete - imported 3 names.", dialogs.Said)
                Assert.Equal(#3/1/2024#, Imported(db, "Dana", "JoinDate"))
                ' The formal greeting is built from the imported honorific, first and last name.
                Assert.Equal("Dr. Dana Diaz", Imported(db, "Dana", "FormalGreeting"))
                ' A cell that does not fit its field is left out; the rest of its row comes in.
                Assert.Equal(DBNull.Value, Imported(db, "Eli", "JoinDate"))
                Assert.Equal("Elko", Imported(db, "Eli", "City"))
                Assert.Equal("Active", Imported(db, "Fay", "NameStatus"))
                ' One distinct NameBatch value means every name from the import shares the same
                ' batch.
                Assert.Equal(1L, Sql(db, "select count(distinct NameBatch) from Name"))

                Dim errors As String = Path.Combine(folder, "errors.xml")
                DoTask(form, "EE", errors)
                ' The error log is exported as XML with one element per column.
                Assert.Contains("<ErrorNum>X1</ErrorNum>", File.ReadAllText(errors))

                ' The backup task takes no file name, and a cancelled dialog would not stop it.
                DoTask(form, "BC")
                Dim backup As String = Directory.GetFiles(folder, "marsdata *.mdb").Single()
                ' The backup sits beside the database, named "marsdata" plus a suffix, and is byte
                ' for byte the same as the database.
                Assert.Equal(File.ReadAllBytes(db), File.ReadAllBytes(backup))

                Dim template As String = Path.Combine(Application.StartupPath, "mars.md_")
                Dim created As String = Path.Combine(folder, "new.mdb")
                DoTask(form, "CR", created)
                DoTask(form, "CL", clone)
                ' The new-database task copies the template beside the program, so the assertions
                ' depend on whether that file is present.
                If File.Exists(template) Then
                    Assert.Equal(File.ReadAllBytes(template), File.ReadAllBytes(created))
                Else
                    Assert.False(File.Exists(created))
                    Assert.Contains("mars.md_", dialogs.Said)
                    clone = NewDatabase()
                    ' CloneCodes is called by reflection, so the code copy is tested even without
                    ' the template.
                    Invoke(form, "CloneCodes", clone)
                End If
            Finally
                Session.Dispose(form)
            End Try
        End Using
        For Each codes As String In {"CategoryType", "Category", "Participation", "AccountNumber", "Relationship"}
            ' Each code table's values must match the source's in the same group_concat order.
            Assert.Equal(Sql(db, "select group_concat(" & codes & ") from " & codes), Sql(clone, "select group_concat(" & codes & ") from " & codes))
        Next
        ' The clone has no names, so only the codes were copied.
        Assert.Equal(0L, Sql(clone, "select count(*) from Name"))
    End Sub
    <Fact>
    Public Sub ImportNames_TakesColumnsByTheirHeaders_AndBuildsOnlyTheGreetingsTheFileLacks()
        Dim db As String = NewDatabase()
        ' Option bit 6: the informal greeting is the honorific and the last name.
        Sql(db, "update LocalSetting set LocalOptions = 64")
        Dim folder As String = Path.Combine(Path.GetDirectoryName(db), "import")
        Directory.CreateDirectory(folder)
        Dim names As String = Path.Combine(folder, "names.txt")
        ' The columns stand in a different order from the table's, and include a NameID and a
        ' "Shoe size" column that is not a field. Eli has no honorific and an informal greeting of
        ' his own.
        File.WriteAllText(names, String.Join(vbTab, "NameStatus", "LastName", "NameID", "Honorific", "FirstName", "InformalGreeting", "Shoe size") & vbCrLf &
                                 String.Join(vbTab, "active", "Diaz", "99", "Dr.", "Dana", "", "9") & vbCrLf &
                                 String.Join(vbTab, "Inactive", "Evans", "98", "", "Eli", "Eli E.", "10") & vbCrLf)
        Dim firstNames As String = Path.Combine(folder, "first.txt")
        ' This file has no LastName column, so no greeting can be built from one.
        File.WriteAllText(firstNames, "NameStatus" & vbTab & "FirstName" & vbCrLf & "Active" & vbTab & "Fay" & vbCrLf)
        ' A folder whose schema.ini can't be written imports nothing.
        Dim blocked As String = Path.Combine(Path.GetDirectoryName(db), "blocked")
        ' A folder named schema.ini makes writing that file fail.
        Directory.CreateDirectory(Path.Combine(blocked, "schema.ini"))
        File.Copy(names, Path.Combine(blocked, "names.txt"))
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Try
                DoTask(form, "IN", Path.Combine(blocked, "names.txt"))
                ' The failed write gives a "File in Use" message and stops the import.
                Assert.StartsWith("File in Use: ", dialogs.Said)
                ' Nothing is imported from the blocked folder.
                Assert.Equal(0L, Sql(db, "select count(*) from [Name]"))
                ' After the refused import, the same form then imports both readable files.
                DoTask(form, "IN", names)
                DoTask(form, "IN", firstNames)
            Finally
                Session.Dispose(form)
            End Try
        End Using
        ' Columns are matched by header wherever they stand; the file's NameID is not taken, and a status
        ' other than exactly Active or Inactive becomes Active.
        Assert.Equal("Dr. Diaz|Dr. Dana Diaz|Active", Imported(db, "Dana", "InformalGreeting || '|' || FormalGreeting || '|' || NameStatus"))
        Assert.NotEqual(99L, Imported(db, "Dana", "NameID"))
        ' A greeting the file gives is kept; the formal one is then built without the honorific.
        Assert.Equal("Eli E.|Eli Evans|Inactive", Imported(db, "Eli", "InformalGreeting || '|' || FormalGreeting || '|' || NameStatus"))
        ' Without a LastName column no greeting is built.
        Assert.Equal(DBNull.Value, Imported(db, "Fay", "InformalGreeting"))
    End Sub
End Class
