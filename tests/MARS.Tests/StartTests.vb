Imports System.Diagnostics
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' MARS starting, logging in, its main form opening and closing, and the database stand-in under
''' it. The first test runs the program itself; the others begin behind the licence check.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' The program's own start, in its own folder (a copy of the build with its data folder set in
    ''' MARS.exe.config), watched and answered through the X display with xdotool.
    ''' </summary>
    <Fact>
    Public Sub Start_FirstRun_CopiesTheTemplate_Welcomes_AndLoginRefusesAnUnlicensedPath()
        Dim program As String = Path.Combine(Path.GetTempPath(), "mars-tests", Guid.NewGuid().ToString("N"))
        Dim data As String = Path.Combine(program, "data")
        Directory.CreateDirectory(data)
        For Each f As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            File.Copy(f, Path.Combine(program, Path.GetFileName(f)))
        Next
        Sql(Path.Combine(program, "mars.md_"), File.ReadAllText(Path.Combine(program, "mars.sql")))
        Dim config As String = Path.Combine(program, "MARS.exe.config")
        File.WriteAllText(config, File.ReadAllText(config).Replace("/root/MARS", data))

        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(program, "MARS.exe") & """ /i """ & Path.Combine(program, "mars.ini") & """") With {.UseShellExecute = False}
        Using mars As Process = Process.Start(start)
            Try
                ' First run: the template becomes marsdata.mdb and the welcome message shows.
                Dim welcome As String = WaitForWindow("Welcome To MARS!")
                Assert.True(File.Exists(Path.Combine(data, "marsdata.mdb")))
                Assert.Equal(1L, Sql(Path.Combine(data, "marsdata.mdb"), "select count(*) from Users where UserID = 'admin'"))
                XDo("key --window " & welcome & " Return")

                ' The login form, on the new database; without a licence its path is refused.
                Dim login As String = WaitForWindow("MARS 3.19 Login")
                XDo("windowfocus --sync " & login)
                XDo("key --window " & login & " Tab Tab Return")
                WaitForWindow("MARS database location")
                Assert.False(mars.HasExited)
            Finally
                If Not mars.HasExited Then mars.Kill()
            End Try
        End Using
    End Sub

    Private Shared Function XDo(ByVal args As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output.Trim()
    End Function

    Private Shared Function WaitForWindow(ByVal title As String) As String
        For i As Integer = 1 To 600
            Dim id As String = XDo("search --name """ & title & """")
            If id <> "" Then Return id.Split(ControlChars.Lf)(0)
            Thread.Sleep(100)
        Next
        Throw New Xunit.Sdk.XunitException("No window '" & title & "' appeared.")
    End Function

    <Fact>
    Public Sub Login_BehindTheLicence_ChecksTheUsersPassword()
        Dim db As String = NewDatabase()
        mySettings = New Settings
        mySettings.SetSetting("DatabasePath", db)
        Dim hash As String = ""
        Assert.Equal("OK", theUser.CheckUserPassword("admin", "", hash))
        Assert.Equal(254L, theUser.UserIDPermissions)
        hash = ""
        Assert.Equal("Incorrect password - please try again", theUser.CheckUserPassword("admin", "wrong", hash))
        Assert.Equal("No such User ID in this database - please try again", theUser.CheckUserPassword("nobody", "", hash))
        ' A stored hash (auto logon) that no longer matches gives the auto-logon message.
        hash = HashThePassword("old")
        Assert.Equal("Unable to auto-logon.  Enter your User ID and password.", theUser.CheckUserPassword("admin", "", hash))

        ' Browse cancelled keeps the database path the login had, with no message.
        Dim login As New Login
        login.DatabaseBox.Text = db
        Using dialogs As New Dialogs, answer As New FileDialogAnswer(login.OpenFileDialog1, Nothing)
            Raise(login.BrowseButton, "Click")
            Assert.Equal(db, login.DatabaseBox.Text)
            Assert.Equal("", dialogs.Said)
        End Using
        Session.Dispose(login)
    End Sub

    Private Shared Function CodedDatabase() As String
        Dim db As String = NewDatabase()
        Sql(db, "insert into CategoryType values ('Membership', 'Membership'); insert into CategoryType values ('EVT', 'Events');" &
                "insert into Category (Category, Description, CategoryType, Status) values ('GOLD', 'Gold member', 'Membership', 'A');" &
                "insert into Category (Category, Description, CategoryType, Status) values ('HIKE', 'Spring hike', 'EVT', 'A');" &
                "insert into Category (Category, Description, CategoryType, Status) values ('OLD', 'Retired code', 'EVT', 'I');" &
                "insert into Participation values ('ATT', 'Attended', '', 'A'); insert into Participation values ('NEW', 'New member', 'N', 'A');" &
                "insert into AccountNumber values ('100', 'Dues'); insert into Relationship values ('Spouse', 'Spouse');" &
                "insert into Users values ('viewer', '', 2, 0)")
        Return db
    End Function

    <Fact>
    Public Sub MainForm_OpensWithCodesLoaded_AndTabsByPermission()
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(CodedDatabase())
            Try
                Assert.Equal(5, form.MainTabControl.Tabs.Count)
                ' Checked lists show active codes only; combos the whole table.
                Assert.Equal(2, form.ActivityCheckedListbox.Items.Count)
                Assert.Equal(2, form.ActivityTypeCheckedListbox.Items.Count)
                Assert.Equal(1, form.MembershipCategoryListbox.Items.Count)
                Assert.Equal(2, form.ParticipationCheckedListbox.Items.Count)
                form.ActivityCombo.Value = "OLD"
                Assert.Equal("OLD - Retired code", form.ActivityCombo.Text)
                form.AccountCombo.Value = "100"
                Assert.Equal("100", form.AccountCombo.Text)
                For Each key As String In {"Lookup", "Name", "Activity"}
                    Assert.True(form.MainTabControl.Tabs(key).Enabled, key)
                Next
                Assert.True(form.SetupTabControl.Tabs("Users").Enabled)
                Assert.True(form.NewNameButton.Enabled)
                Assert.Equal(Infragistics.Win.DefaultableBoolean.True, form.NameAssociateGrid.DisplayLayout.Override.AllowDelete)
                Assert.Equal(mySettings.GetSetting("DatabasePath"), form.DatabaseLocationLabel.Text)
                Assert.Contains("3.19", form.MARSVersionLabel.Text)
                ' With no upgrade message, its label does not cover the lookup results.
                Assert.False(form.UpgradeLabel.Visible)
            Finally
                Session.Dispose(form)
            End Try

            ' A user who may only look up names.
            Dim viewer As MainForm = OpenMainForm(CodedDatabase(), "viewer")
            Try
                Assert.True(viewer.MainTabControl.Tabs("Lookup").Enabled)
                Assert.False(viewer.MainTabControl.Tabs("Name").Enabled)
                Assert.False(viewer.MainTabControl.Tabs("Activity").Enabled)
                Assert.False(viewer.SetupTabControl.Tabs("Users").Enabled)
                Assert.False(viewer.NewNameButton.Enabled)
                Assert.False(viewer.PreviewButton.Enabled)
            Finally
                Session.Dispose(viewer)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub MainForm_BringsAnOlderDatabaseTo204()
        Dim db As String = NewDatabase()
        Sql(db, "alter table [Name] drop column NameType; update LocalSetting set DatabaseVersion = 202")
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Session.Dispose(form)
            Assert.Equal("", dialogs.Said)
        End Using
        Assert.Equal(204L, Sql(db, "select DatabaseVersion from LocalSetting"))
        Assert.Equal(1L, Sql(db, "select count(*) from pragma_table_info('Name') where name = 'NameType'"))
    End Sub

    ''' <summary>
    ''' Each help tab loads Help\(its key).rtf from the program's folder. Here the program's folder
    ''' is the test's (the build copies Help there), while the test host runs from elsewhere, so
    ''' the pages are checked in the folder and the form is seen asking for each one by its key.
    ''' </summary>
    <Fact>
    Public Sub HelpTab_ShowsEachTabsPage_AndAboutShowsVersionAndLicence()
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(NewDatabase())
            Try
                For Each tab As Infragistics.Win.UltraWinTabControl.UltraTab In form.HelpTabControl.Tabs
                    form.HelpTabControl.ActiveTab = tab
                    Application.DoEvents()
                    If tab.Key = "About" Then Continue For
                    Dim page As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Help", tab.Key & ".rtf")
                    Dim expected As New RichTextBox
                    expected.LoadFile(page, RichTextBoxStreamType.RichText)
                    Assert.StartsWith(tab.Text, expected.Text)
                    Dim shown As String = form.WelcomeRichTextBox.Text
                    If Application.StartupPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) Then
                        Assert.Equal(expected.Text, shown)
                    Else
                        Assert.True(shown.Contains("'" & tab.Key & ".rtf'"), tab.Key & ": " & shown & " / " & Application.StartupPath)
                    End If
                Next
                Assert.Equal("MARS Version 3.19", form.MARSVersionLabel.Text)
                Assert.Equal("Single user license", form.LicensedToLabel.Text)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheMainForm_SavesTheUserSettings_AndEndsTheProgram()
        Dim db As String = NewDatabase()
        Using New Dialogs
            Dim form As MainForm = OpenMainForm(db)
            Assert.False(File.Exists(gUserSettingsFilename))
            CloseTheProgram(form)
        End Using
        Dim saved As Settings = CType(Settings.Load(gUserSettingsFilename, GetType(Settings)), Settings)
        Assert.Equal(db, saved.GetSetting("DatabasePath"))
    End Sub

    <Fact>
    Public Sub Database_DatesKeysMissingFilesAndErrors_ThroughTheDataClasses()
        Dim db As String = NewDatabase()
        mySettings = New Settings
        mySettings.SetSetting("DatabasePath", db)
        Dim names As New MARSName

        ' A new row's key comes back through @@IDENTITY, on the insert's own connection.
        Dim first As Long = names.CreateName()
        Dim second As Long = names.CreateName()
        Assert.Equal(first + 1, second)
        Assert.Equal(1L, New Activity().CreateActivity())

        ' A date stored through a parameter is found by a #month/day/year# literal.
        Dim ds As DataSet = names.GetNameDS(second)
        ds.Tables("MARSName").Rows(0)("ExpirationDate") = #3/31/2024#
        names.UpdateName()
        Assert.Equal(1, names.SearchNames("select NameID from [Name] where ExpirationDate = #3/31/2024#").Tables(0).Rows.Count)
        Assert.Equal(0, names.SearchNames("select NameID from [Name] where ExpirationDate > #3/31/2024#").Tables(0).Rows.Count)
        Assert.Equal(#3/31/2024#, names.GetNameDS(second).Tables("MARSName").Rows(0)("ExpirationDate"))

        ' A failing statement raises the program's OleDbException, which the code catches.
        Dim failed As Exception = Assert.ThrowsAny(Of Common.DbException)(Function() names.SearchNames("select * from NoSuchTable"))
        Assert.Equal("System.Data.OleDb.OleDbException", failed.GetType().FullName)

        ' A found name no longer on file is left out of the records matched to the lookup.
        Dim found As DataSet = names.SearchNames("select NameID as ID from [Name]")
        Sql(db, "delete from [Name] where NameID = " & first)
        Assert.Equal(second, CLng(names.GetMatchingSearchRecordsDS(found, "select * from [Name]", "NameID", "ID", "Name").Tables("Name").Rows.Cast(Of DataRow)().Single()("NameID")))

        ' With no settings row, reading them leaves the connection free for the next read.
        Sql(db, "delete from LocalSetting")
        Dim settings As New LocalSetting
        settings.GetLocalSetting()
        settings.GetLocalSetting()

        ' A code table's save says whether it was saved; a code whose key is already on file is refused.
        Using New Dialogs
            Dim accounts As New Account, participations As New Participation, relationships As New Relationship
            For i As Integer = 1 To 2
                accounts.AccountUpdateableDS().Tables(0).Rows.Add("100", "Dues")
                participations.ParticipationUpdateableDS().Tables(0).Rows.Add("ATT", "Attended", "", "A")
                relationships.RelationshipUpdateableDS().Tables(0).Rows.Add("Spouse", "Spouse")
                Assert.Equal(i = 1, accounts.UpdateAccount())
                Assert.Equal(i = 1, participations.UpdateParticipation())
                Assert.Equal(i = 1, relationships.UpdateRelationship())
            Next
        End Using

        ' A missing database file fails to open, and is not created.
        Dim missing As String = Path.Combine(Path.GetDirectoryName(db), "missing.mdb")
        mySettings.SetSetting("DatabasePath", missing)
        Assert.StartsWith("Unable to open database: ", New Users().CheckUserPassword("admin", "", ""))
        Assert.False(File.Exists(missing))
    End Sub
End Class
