Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The Activity tab: an activity opened, logged in a batch, edited, dropped, stepped through, and
''' the membership it makes or renews, through the main form's own controls and handlers.
''' </summary>
Public Class ActivityTests

    ''' <summary>Codes (DUES with account 4000, NEW and REN membership participations), four names, three activities.</summary>
    Private Shared Function ActivityDatabase(Optional ByVal LocalOptions As Integer = 0) As String
        ' The tests name rows by key. Names 1 to 4 are John Smith, Jane Smithers, Mary Jones and
        ' Bob Brown, and activities 1 to 3 follow them, so the next activity saved is 4 and the
        ' next name is 5. Only John (active to 2024-12-31) and Mary (expired 2023-02-28) start
        ' with a membership.
        Dim db As String = NewDatabase()
        ' NEW and REN carry N and R in the participation's third column, and ATT carries none. The
        ' membership tests below see a name change only for NEW and REN. LocalOptions is written
        ' last, so each test picks the options the form opens with.
        Sql(db, "insert into CategoryType values ('EVT', 'Events');" &
                "insert into Category (Category, Description, CategoryType, AccountNumber, Status) values ('HIKE', 'Spring hike', 'EVT', '4100', 'A'), ('DUES', 'Annual dues', 'EVT', '4000', 'A');" &
                "insert into Participation values ('ATT', 'Attended', '', 'A'), ('NEW', 'New member', 'N', 'A'), ('REN', 'Renewal', 'R', 'A');" &
                "insert into [Name] (NameStatus, FirstName, LastName, MasterNameID, MembershipStatus, JoinDate, ExpirationDate) values " &
                "('Active', 'John', 'Smith', 0, 'Active', '2020-01-15 00:00:00', '2024-12-31 00:00:00'), ('Active', 'Jane', 'Smithers', 0, NULL, NULL, NULL)," &
                "('Active', 'Mary', 'Jones', 0, 'Expired', '2019-03-01 00:00:00', '2023-02-28 00:00:00'), ('Active', 'Bob', 'Brown', 0, NULL, NULL, NULL);" &
                "insert into Activity (NameKey, ActivityDate, ActivityCategory, Participation, [Count], Hours, Amount, AccountNumber, Comments, LookupFlag) values " &
                "(1, '2024-05-01 00:00:00', 'HIKE', 'ATT', 1, 3, 0, '4100', 'Fun', 'Y'), (3, '2024-06-01 00:00:00', 'HIKE', 'ATT', 2, 0, 45.5, NULL, NULL, 'N'), (1, '2024-07-04 00:00:00', 'DUES', 'REN', 1, 0, 50, '4000', NULL, 'Y');" &
                "update LocalSetting set LocalOptions = " & LocalOptions)
        Return db
    End Function

    Private Shared Function OpenActivityTab(ByVal db As String) As MainForm
        Dim form As MainForm = OpenMainForm(db)
        ' DoEvents lets the form handle the tab change before the caller goes on.
        form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Activity")
        Application.DoEvents()
        Return form
    End Function

    Private Shared Sub Lookup(ByVal form As MainForm, ByVal id As String)
        form.TransIDLookupBox.Text = id
        ' The lookup is triggered by an Enter KeyPress on the box, raised here as the keystroke
        ' would be.
        Raise(form.TransIDLookupBox, "KeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
    End Sub

    ''' <summary>Fills the tab's entry as a user does, leaving each box, and saves it with Save / New.</summary>
    Private Shared Sub Enter(ByVal form As MainForm, ByVal nameID As String, ByVal activityDate As Date, ByVal activity As String, ByVal participation As String)
        ' The date goes in first, then the name, code and participation, each followed by its
        ' Leave. The form fills the name display and the account as boxes are left, and the
        ' membership warnings in the test below appear during these Leaves, before any save.
        form.ActivityDateCombo.Value = activityDate
        form.ActivityNameIDBox.Text = nameID
        Raise(form.ActivityNameIDBox, "Leave")
        form.ActivityCombo.Value = activity
        Raise(form.ActivityCombo, "Leave")
        form.ParticipationCombo.Value = participation
        Raise(form.ParticipationCombo, "Leave")
    End Sub

    Private Shared Sub Navigate(ByVal form As MainForm, ByVal button As String)
        ' Field fetches the navigator's button by name, so the click goes through that button's
        ' own handler.
        Raise(Field(form.ActivityRecordNavigator, button), "Click")
    End Sub

    <Fact>
    Public Sub ActivityLookup_OpensTheActivity_AndRefusesAnIdWithNoActivity()
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenActivityTab(ActivityDatabase())
            Try
                Lookup(form, "2")
                ' ID 2 is Mary Jones' hike. The navigator's Index is zero-based, so 1 means the
                ' second of three activities.
                Assert.Equal(2L, Field(form, "gActivityID"))
                Assert.Equal("View", Field(form, "gActivityMode"))
                ' Joining the values checks every box in one assertion. The stored LookupFlag N
                ' shows in ActivityLookupCombo.
                Assert.Equal("2|3|Mary Jones|HIKE|ATT|45.5|2|N", String.Join("|", form.ActivityIDBox.Text, form.ActivityNameIDBox.Text, form.ActivityNameDisplayBox.Text,
                             form.ActivityCombo.Value, form.ParticipationCombo.Value, form.AmountBox.Value, form.CountBox.Value, form.ActivityLookupCombo.Value))
                Assert.Equal(#6/1/2024#, form.ActivityDateCombo.Value)
                Assert.Equal(1, form.ActivityRecordNavigator.Index)

                ' An unknown ID gives one message and leaves activity 2 open and unchanged.
                Lookup(form, "99")
                Assert.Equal("Activity ID Lookup: There is no activity with the ID '99'.", dialogs.Said)
                Assert.Equal(2L, Field(form, "gActivityID"))
                Assert.Equal("Mary Jones", form.ActivityNameDisplayBox.Text)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A name by its ID or by the quick lookup's double-click; the code carries its account; an
    ''' entry without a name, code or participation is refused.
    ''' </summary>
    <Fact>
    Public Sub SaveNew_LogsAnActivityForANameByIdOrByQuickLookup_AndItComesBack()
        Dim db As String = ActivityDatabase()
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenActivityTab(db)
            Try
                ' Saving before anything is entered is refused with a message, and no row is
                ' written; the table still holds its three.
                Raise(form.StartBatchButton, "Click")
                Raise(form.AddNewButton1, "Click")
                Assert.StartsWith("Incomplete Activity: This activity is incomplete and has NOT been saved.", dialogs.Said)
                Assert.Equal(3L, Sql(db, "select count(*) from Activity"))

                ' DUES brings its account, 4000, into AccountNoBox, even though the participation
                ' is ATT.
                Enter(form, "4", #3/10/2024#, "DUES", "ATT")
                Assert.Equal("Bob Brown", form.ActivityNameDisplayBox.Text)
                Assert.Equal("4000", form.AccountNoBox.Text)
                form.AmountBox.Value = 12.5D
                form.CountBox.Value = 3
                form.HoursBox.Value = 1.5
                form.PaymentInfoBox.Text = "check 101"
                form.CommentsBox.Text = "first visit"
                Raise(form.AddNewButton1, "Click")
                ' With three activities already there, this one is 4. Dates are stored as text in
                ' the form yyyy-MM-dd HH:mm:ss, and this new activity has LookupFlag Y.
                Assert.Equal("4|2024-03-10 00:00:00|DUES|ATT|12.5|3|1.5|check 101|first visit|4000|Y", Sql(db, "select NameKey || '|' || ActivityDate || '|' || ActivityCategory || '|' || Participation || '|' || Amount || '|' || [Count] || '|' || Hours || '|' || ActivityInformation || '|' || Comments || '|' || AccountNumber || '|' || LookupFlag from Activity where ActivityID = 4"))
                ' After the save, the entry is emptied for the next one and its date is reset to
                ' today.
                Assert.Equal("", form.ActivityNameIDBox.Text)
                Assert.Equal(Date.Today, form.ActivityDateCombo.Value)

                ' Of the four last names, only Jones matches "jon", so the grid shows one row.
                form.LookupLastNameBox.Text = "jon"
                Raise(form.LookupLastNameBox, "KeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
                Assert.Equal("Mary", form.NameLookupGrid.Rows.Single().Cells("FirstName").Value)
                ' RaiseDoubleClickRow on row 0 acts as the user's double-click and copies Mary's
                ' ID and full name into the entry.
                Invoke(form.NameLookupGrid, "RaiseDoubleClickRow", 0)
                Assert.Equal("3|Mary Jones", form.ActivityNameIDBox.Text & "|" & form.ActivityNameDisplayBox.Text)
                form.ActivityCombo.Value = "HIKE"
                Raise(form.ActivityCombo, "Leave")
                form.ParticipationCombo.Value = "ATT"
                ' The second Save / New button saves the same way, and this entry becomes activity
                ' 5.
                Raise(form.AddNewButton2, "Click")

                Lookup(form, "5")
                ' The account comes from HIKE (4100). The count, never typed for this entry, comes
                ' back as 1.
                Assert.Equal("5|3|HIKE|4100|1", String.Join("|", form.ActivityIDBox.Text, form.ActivityNameIDBox.Text, form.ActivityCombo.Value, form.AccountNoBox.Text, form.CountBox.Value))
                ' The refusal at the start is the only dialog in the whole test.
                Assert.Single(dialogs.Seen)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Batch entry is what Save / New is for: each activity saved carries the batch's ID (made by
    ''' MakeBatchID, or typed), and an emptied batch ID is made again; End Batch leaves it as the last.
    ''' </summary>
    <Fact>
    Public Sub Batch_ActivitiesSavedBetweenStartAndEnd_CarryTheBatchId()
        Dim db As String = ActivityDatabase()
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenActivityTab(db)
            Try
                ' Until a batch is started, neither Save / New button nor End Batch can be used.
                Assert.False(form.AddNewButton1.Enabled Or form.AddNewButton2.Enabled Or form.EndBatchButton.Enabled)
                Raise(form.StartBatchButton, "Click")
                Dim batch As String = form.BatchBox.Text
                ' A made batch ID is a four-digit year followed by four two-digit groups, all
                ' joined by dashes.
                Assert.Matches("^\d{4}-\d\d-\d\d-\d\d-\d\d$", batch)
                Assert.True(form.AddNewButton1.Enabled And form.AddNewButton2.Enabled And form.EndBatchButton.Enabled)
                Assert.False(form.StartBatchButton.Enabled)
                Assert.Equal("New", Field(form, "gActivityMode"))

                Enter(form, "1", #4/1/2024#, "HIKE", "ATT")
                Raise(form.AddNewButton1, "Click")
                Enter(form, "2", #4/1/2024#, "HIKE", "ATT")
                Raise(form.AddNewButton2, "Click")
                Assert.Equal(batch, form.BatchBox.Text)
                ' The last-saved boxes show name 2 and the batch it was saved under.
                Assert.Equal("2|" & batch, form.LastNameIDBox.Text & "|" & form.LastBatchIDBox.Text)

                ' A typed batch ID is used as it stands for the activities saved after it.
                form.BatchBox.Text = "Spring hike"
                Enter(form, "3", #4/1/2024#, "HIKE", "ATT")
                Raise(form.AddNewButton1, "Click")
                ' Emptying the box and leaving it makes a fresh ID rather than saving with none.
                form.BatchBox.Text = ""
                Raise(form.BatchBox, "Leave")
                Assert.Matches("^\d{4}-", form.BatchBox.Text)

                Raise(form.EndBatchButton, "Click")
                ' Names 1 and 2 carry the made ID and name 3 carries Spring hike, giving counts of
                ' 2 and 1. The ID made at the end is used by no activity.
                Assert.Equal("2|1", Sql(db, "select count(*) || '|' || (select count(*) from Activity where ActivityBatch = 'Spring hike') from Activity where ActivityBatch = '" & batch & "'"))
                ' End Batch puts the buttons back to their starting state, empties the batch box
                ' and returns to viewing.
                Assert.True(form.StartBatchButton.Enabled)
                Assert.False(form.AddNewButton1.Enabled Or form.EndBatchButton.Enabled)
                Assert.Equal("", form.BatchBox.Text)
                Assert.Equal("View", Field(form, "gActivityMode"))
                Assert.Equal("", dialogs.Said)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    Private Shared Function Membership(ByVal db As String, ByVal nameID As Integer) As Object
        ' ifnull turns each missing field into an empty string, so a name that never had a
        ' membership reads "|||". The whole membership then compares as one string.
        Return Sql(db, "select ifnull(MembershipStatus, '') || '|' || ifnull(JoinDate, '') || '|' || ifnull(MembershipDate, '') || '|' || ifnull(ExpirationDate, '') from [Name] where NameID = " & nameID)
    End Function

    ''' <summary>
    ''' With the option to update the membership on a new activity on and the new database's setup
    ''' (start on the activity date, 12 months, ending the day before, late renewal from the day after
    ''' expiration): a new member joins and starts on the activity date; a renewal runs on from the old
    ''' expiration, late or early; a renewal for a name never a member starts as new. An ordinary
    ''' participation, or the option off, leaves it.
    ''' </summary>
    <Fact>
    Public Sub NewMemberAndRenewal_UpdateTheMembershipByTheSetup_OnlyWithTheOptionOn()
        Dim db As String = ActivityDatabase(16)
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenActivityTab(db)
            Try
                ' Opens Bob (4) on the Name tab first, so the test can check that this tab shows
                ' the membership the activity writes.
                Invoke(form, "InitializeName", 4L)
                Raise(form.StartBatchButton, "Click")
                Enter(form, "4", #3/10/2024#, "DUES", "NEW")
                Raise(form.AddNewButton1, "Click")
                ' A new member on 2024-03-10 joins and starts that day. Twelve months on, ending
                ' the day before, gives 2025-03-09.
                Assert.Equal("Active|2024-03-10 00:00:00|2024-03-10 00:00:00|2025-03-09 00:00:00", Membership(db, 4))
                ' The name open on the Name tab shows the update, and its next save goes through.
                Assert.Equal(#3/9/2025#, form.ExpirationDateCombo.Value)
                form.CityBox.Text = "Reno"
                ' The name is saved after the activity changed the same row, and the city read
                ' back shows the save was written.
                Invoke(form, "UpdateName")
                Assert.Equal("Reno", Sql(db, "select City from [Name] where NameID = 4"))

                Enter(form, "3", #1/15/2024#, "DUES", "REN")
                Raise(form.AddNewButton1, "Click")
                ' Mary's membership ended 2023-02-28, so this late renewal runs from 2023-03-01 to
                ' 2024-02-29, 2024 being a leap year. Her join date stays 2019-03-01.
                Assert.Equal("Active|2019-03-01 00:00:00|2023-03-01 00:00:00|2024-02-29 00:00:00", Membership(db, 3))
                Enter(form, "1", #12/1/2024#, "DUES", "REN")
                Raise(form.AddNewButton1, "Click")
                ' John renews early, before his 2024-12-31 end, so the renewal runs on from
                ' 2025-01-01 to 2025-12-31.
                Assert.Equal("Active|2020-01-15 00:00:00|2025-01-01 00:00:00|2025-12-31 00:00:00", Membership(db, 1))
                Enter(form, "2", #6/1/2024#, "DUES", "REN")
                Raise(form.AddNewButton1, "Click")
                ' Jane was never a member, so her REN is handled as NEW: she joins and starts on
                ' 2024-06-01 and ends on 2025-05-31.
                Assert.Equal("Active|2024-06-01 00:00:00|2024-06-01 00:00:00|2025-05-31 00:00:00", Membership(db, 2))

                ' An ATT participation leaves John's membership as it was.
                Enter(form, "1", #6/1/2025#, "HIKE", "ATT")
                Raise(form.AddNewButton1, "Click")
                Assert.Equal("Active|2020-01-15 00:00:00|2025-01-01 00:00:00|2025-12-31 00:00:00", Membership(db, 1))

                ' With this checkbox off, even a NEW leaves the membership alone.
                form.UpdateMembershipCheckbox.CheckedValue = False
                Enter(form, "1", #6/1/2025#, "DUES", "NEW")
                Raise(form.AddNewButton1, "Click")
                Assert.Equal("Active|2020-01-15 00:00:00|2025-01-01 00:00:00|2025-12-31 00:00:00", Membership(db, 1))
                ' The three starting activities plus the six saved here make nine. Each activity
                ' is saved whether or not it changed a membership.
                Assert.Equal(9L, Sql(db, "select count(*) from Activity"))
                Assert.Equal("", dialogs.Said)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' With the membership status warnings on, a new activity points out a new membership for a
    ''' member active on its date and a renewal for a name never a member; nothing for an expired
    ''' member's new membership, an opened activity, or with the option off.
    ''' </summary>
    <Fact>
    Public Sub MembershipWarning_OnNewActivity_FollowsTheProcessFlagAndTheWarningOption()
        Using dialogs As New Dialogs
            Dim form As MainForm = OpenActivityTab(ActivityDatabase(8))
            Try
                Raise(form.StartBatchButton, "Click")
                ' John is active to 2024-12-31, so a NEW on 2024-06-01 gets the first warning. On
                ' 2025-01-02 he has expired, so that entry gets none.
                Enter(form, "1", #6/1/2024#, "DUES", "NEW")
                Enter(form, "1", #1/2/2025#, "DUES", "NEW")
                ' Jane never had a membership, so her renewal gets the second warning. Mary, who
                ' has expired, gets no warning for either NEW or REN.
                Enter(form, "2", #6/1/2024#, "DUES", "REN")
                Enter(form, "3", #6/1/2024#, "DUES", "NEW")
                Enter(form, "3", #6/1/2024#, "DUES", "REN")
                ' The two messages come back joined by vbLf. The date is concatenated through VB's
                ' string conversion, so its text follows the current culture.
                Assert.Equal("Membership Status: John Smith is already an active member; the membership expires on " & #12/31/2024# & "." & vbLf &
                             "Membership Status: Jane Smithers is not a member, so there is no membership to renew.", dialogs.Said)

                dialogs.Seen.Clear()
                ' After Lookup, the entry is an opened activity, so the same entry for John raises
                ' no warning.
                Lookup(form, "1")
                Enter(form, "1", #6/1/2024#, "DUES", "NEW")
                Raise(form.StartBatchButton, "Click")
                ' A new batch entered with the warning checkbox off gives no warning either.
                form.MembershipStatusCheckbox.CheckedValue = False
                Enter(form, "1", #6/1/2024#, "DUES", "NEW")
                Assert.Equal("", dialogs.Said)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OpenedActivity_EditedIsSavedOnLeavingTheTab_AndEscDropsEdits()
        Dim db As String = ActivityDatabase()
        Using New Dialogs
            Dim form As MainForm = OpenActivityTab(db)
            Try
                ' Opens Mary's hike and changes three boxes without saving them.
                Lookup(form, "2")
                form.CommentsBox.Text = "paid at the door"
                form.AmountBox.Value = 60D
                form.ActivityCombo.Value = "DUES"
                ' Leaving for the Lookup tab saves the open activity. Amount comes back from the
                ' table as 60.0.
                form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Lookup")
                Assert.Equal("DUES|60.0|paid at the door|3", Sql(db, "select ActivityCategory || '|' || Amount || '|' || Comments || '|' || NameKey from Activity where ActivityID = 2"))

                form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Activity")
                form.CommentsBox.Text = "typo"
                form.ActivityNameIDBox.Text = "4"
                Dim esc As New KeyPressEventArgs(ChrW(Keys.Escape))
                ' Esc is raised on the form itself. It is marked handled and puts the boxes back
                ' to their saved values, so leaving the tab afterwards writes nothing new.
                Raise(form, "KeyPress", esc)
                Assert.True(esc.Handled)
                Assert.Equal("paid at the door|3", form.CommentsBox.Text & "|" & form.ActivityNameIDBox.Text)
                form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Lookup")
                Assert.Equal("paid at the door|3", Sql(db, "select Comments || '|' || NameKey from Activity where ActivityID = 2"))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>The navigator counts every activity; with none open it stands after the last. Stepping saves the one left.</summary>
    <Fact>
    Public Sub Navigator_StepsThroughEveryActivity_SavingTheOneLeft()
        Dim db As String = ActivityDatabase()
        Using New Dialogs
            Dim form As MainForm = OpenActivityTab(db)
            Try
                ' With three activities and none open, the zero-based Index is 3, one past the
                ' last.
                Assert.Equal(3, form.ActivityRecordNavigator.Count)
                Assert.Equal(3, form.ActivityRecordNavigator.Index)
                ' Previous from that position opens the last activity, 3.
                Navigate(form, "PreviousRecordButton")
                Assert.Equal("3", form.ActivityIDBox.Text)
                Navigate(form, "FirstRecordButton")
                Assert.Equal("1|John Smith", form.ActivityIDBox.Text & "|" & form.ActivityNameDisplayBox.Text)
                ' This edit, left unsaved, is written when Next moves on.
                form.CommentsBox.Text = "Rainy"
                Navigate(form, "NextRecordButton")
                Assert.Equal("2", form.ActivityIDBox.Text)
                Assert.Equal("Rainy", Sql(db, "select Comments from Activity where ActivityID = 1"))
                ' Last opens activity 3, which sits at Index 2.
                Navigate(form, "LastRecordButton")
                Assert.Equal("3|2", form.ActivityIDBox.Text & "|" & form.ActivityRecordNavigator.Index)
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>A new name opens on the Name tab to be filled in; back on the Activity tab the new activity has it.</summary>
    <Fact>
    Public Sub NewName_IsOpenedOnTheNameTab_AndTheNewActivityTakesIt()
        Dim db As String = ActivityDatabase()
        Using New Dialogs
            Dim form As MainForm = OpenActivityTab(db)
            Try
                ' Starting the batch puts the entry in New mode. The name 1 typed here is replaced
                ' by the new name once the test returns.
                Raise(form.StartBatchButton, "Click")
                form.ActivityNameIDBox.Text = "1"
                Raise(form.ActivityNewNameButton, "Click")
                Assert.Equal("Name", form.MainTabControl.ActiveTab.Key)
                ' Four names exist, so the new one is 5, and it is opened on the Name tab.
                Assert.Equal(5L, Field(form, "gNameID"))
                form.FirstNameBox.Text = "Carl"
                form.LastNameBox.Text = "Young"
                ' Coming back fills the activity with name 5 and its full name. By then the Name
                ' tab's entry has been saved to the table.
                form.MainTabControl.ActiveTab = form.MainTabControl.Tabs("Activity")
                Assert.Equal("5|Carl Young", form.ActivityNameIDBox.Text & "|" & form.ActivityNameDisplayBox.Text)
                Assert.Equal("Carl Young", Sql(db, "select FirstName || ' ' || LastName from [Name] where NameID = 5"))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub

    ''' <summary>The Membership module's dates for each start, end and renewal type of the setup.</summary>
    <Fact>
    Public Sub MembershipDates_FollowEachStartEndAndRenewalType()
        Dim form As MainForm = OpenMainForm(NewDatabase())
        Try
            ' The Membership functions are given only dates, so each result below follows the
            ' settings changed through s on the open form's LocalSetting.
            Dim s As LocalSetting = form.theLocalSetting
            ' Type 1 starts on the date given.
            s.MembershipStartsType = 1
            Assert.Equal(#3/17/2024#, MembershipStartDate(#3/17/2024#))
            ' Type 2 moves the start to the given day of the same month, so 17 March becomes 1
            ' March.
            s.MembershipStartsType = 2
            s.MembershipStartsOnDay = 1
            Assert.Equal(#3/1/2024#, MembershipStartDate(#3/17/2024#))
            ' A day past the month's end falls back to the month's last day: 30 or 31 in February
            ' 2023 gives the 28th.
            s.MembershipStartsOnDay = 30
            Assert.Equal(#2/28/2023#, MembershipStartDate(#2/10/2023#))
            s.MembershipStartsOnDay = 31
            Assert.Equal(#2/28/2023#, MembershipStartDate(#2/10/2023#))

            ' One month from 31 January 2024 lands on 29 February, the last day of that month in a
            ' leap year. With Years, the same end type gives the same day a year on, 1 January
            ' 2025.
            s.MembershipPeriodType = "Months"
            s.MembershipPeriodNumber = 1
            s.MembershipEndsType = "1"
            Assert.Equal(#2/29/2024#, MembershipEndDate(#1/31/2024#))
            s.MembershipPeriodType = "Years"
            Assert.Equal(#1/1/2025#, MembershipEndDate(#1/1/2024#))
            ' Type 3 ends on the given day of the end month: 15 gives 15 January 2025, while 29
            ' gives the 31st.
            s.MembershipEndsType = "3"
            s.MembershipEndsOnDay = 15
            Assert.Equal(#1/15/2025#, MembershipEndDate(#1/1/2024#))
            s.MembershipEndsOnDay = 29
            Assert.Equal(#1/31/2025#, MembershipEndDate(#1/1/2024#))
            ' Type 2 ends the day before the anniversary: 31 December 2024 for a start on 1
            ' January 2024.
            s.MembershipEndsType = "2"
            Assert.Equal(#12/31/2024#, MembershipEndDate(#1/1/2024#))

            ' Renewing on or before the end runs on from the day after it; a late renewal by RenewalStartsOnDay.
            Assert.Equal(#1/1/2025#, RenewalStartDate(#12/31/2024#, #12/1/2024#, False))
            ' A renewal on 1 December, before the 31 December end, runs from 1 January to 31
            ' December 2025.
            Assert.Equal(#12/31/2025#, RenewalEndDate(#12/31/2024#, #12/1/2024#, False))
            ' With RenewalStartsOnDay 2, the late renewal of 5 March 2025 gets the same dates as
            ' the early one.
            s.RenewalStartsOnDay = 2
            Assert.Equal(#1/1/2025#, RenewalStartDate(#12/31/2024#, #3/5/2025#, False))
            Assert.Equal(#12/31/2025#, RenewalEndDate(#12/31/2024#, #3/5/2025#, False))
            ' With 1, and MembershipStartsOnDay 1, the renewal starts on the first of the renewal
            ' month, 1 March 2025, and ends on 28 February 2026.
            s.RenewalStartsOnDay = 1
            s.MembershipStartsOnDay = 1
            Assert.Equal(#3/1/2025#, RenewalStartDate(#12/31/2024#, #3/5/2025#, False))
            Assert.Equal(#2/28/2026#, RenewalEndDate(#12/31/2024#, #3/5/2025#, False))
            ' With end type 1, the renewal starts on the old end date itself, 31 December 2024,
            ' and still ends on 31 December 2025.
            s.MembershipEndsType = "1"
            Assert.Equal(#12/31/2024#, RenewalStartDate(#12/31/2024#, #12/1/2024#, False))
            Assert.Equal(#12/31/2025#, RenewalEndDate(#12/31/2024#, #12/1/2024#, False))
        Finally
            Session.Dispose(form)
        End Try
    End Sub
    ''' <summary>The open activity, saved first, is the record merged, with its name.</summary>
    <Fact>
    Public Sub MergeThisActivity_MergesTheOpenActivityWithItsName_SavedFirst()
        Dim db As String = ActivityDatabase()
        Using New Dialogs
            Dim form As MainForm = OpenActivityTab(db)
            Try
                Lookup(form, "2")
                form.CommentsBox.Text = "Paid"
                ' Merge gives a header line and one record line, both tab-separated, so each value
                ' is found by its column's position in the header.
                Dim data() As String = Merge(form, db, form.MergeActivityButton)
                Assert.Equal(2, data.Length)
                Dim fields As New List(Of String)(data(0).Split(ControlChars.Tab))
                Dim values() As String = data(1).Split(ControlChars.Tab)
                Assert.Equal("2", values(fields.IndexOf("ActivityID")))
                Assert.Equal("Jones", values(fields.IndexOf("LastName")))
                ' The comment was never saved by hand, yet both the merged record and the table
                ' show Paid.
                Assert.Equal("Paid", values(fields.IndexOf("Comments")))
                Assert.Equal("Paid", Sql(db, "select Comments from Activity where ActivityID = 2"))
            Finally
                Session.Dispose(form)
            End Try
        End Using
    End Sub
End Class
