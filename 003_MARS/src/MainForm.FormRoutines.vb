' Prepares the main form when it opens. It creates the data objects and upgrades an older database
' schema step by step. It binds the setup grids, loads settings, the licence, code lists and the
' first activity, and then applies the current user's permissions. Local settings are copied into
' controls once, and each control's change handler writes edits back into theLocalSetting only
' after gSettingsLoaded is True. Closing the form saves the open setup page and then the user
' settings before shutdown. Other handlers expire overdue members with one UPDATE, load help files
' for each tab, open outside pages and refill the report list when the lookup type changes.
Option Strict Off
Option Explicit On

Imports Infragistics.Win.UltraWinGrid

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

	'========================================================================
	'                   MAIN FORM ROUTINES
	'========================================================================
	Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' All load steps share one Catch, so a throw partway through skips every later step,
		' including hiding the splash screen, and only logs error M936.
		Try
			' These objects must exist before LoadLocalSetting and the DataSet assignments below,
			' because both read from them.
			theName = New MARSName
			theActivity = New Activity
			theNotes = New Notes
			theCategory = New Category
			theParticipation = New Participation
			theAccount = New Account
			theRelationship = New Relationship
			theUser = New Users
			theLocalSetting = New LocalSetting
			theErrorLog = New ErrorLog
			sqlpop1 = New sqlpopnet.sqlpop

			' Settings load first because the version checks on the next two lines read
			' DatabaseVersion from theLocalSetting. The upgrades run in order: a database below
			' 203 gets both steps, and one at 203 gets only the 204 step.
			LoadLocalSetting()
			If theLocalSetting.DatabaseVersion < 203 Then UpdateDatabaseTo203()
			If theLocalSetting.DatabaseVersion < 204 Then UpdateDatabaseTo204()

			' Form-level fields take the DataSets that the data classes expose, so other routines
			' on the form can use them without going through the class objects.
			CategoryDS = theCategory.CategoryDS
			MemberCategoryDS = theCategory.MemberCategoryDS
			CategoryOnlyUpdateableDS = theCategory.CategoryOnlyUpdateableDS
			CategoryTypeOnlyUpdateableDS = theCategory.CategoryTypeOnlyUpdateableDS
			ParticipationDS = theParticipation.ParticipationDS
			ParticipationUpdateableDS = theParticipation.ParticipationUpdateableDS
			AccountDS = theAccount.AccountDS
			RelationshipDS = theRelationship.RelationshipDS
			UsersDS = theUser.UsersDS

			' Each setup grid edits the DataSet its class's update method saves.
			SetupActivityOnlyGrid.SetDataBinding(CategoryOnlyUpdateableDS, "CategoryTable")
			SetupActivityTypeOnlyGrid.SetDataBinding(CategoryTypeOnlyUpdateableDS, "CategoryType")
			ParticipationGrid.SetDataBinding(ParticipationUpdateableDS, "Participation")
			AccountGrid.SetDataBinding(theAccount.AccountUpdateableDS, "Accounts")
			RelationshipGrid.SetDataBinding(theRelationship.RelationshipUpdateableDS, "Relationships")
			UserGrid.SetDataBinding(UsersDS, "Users")

			' ApplyUserSecurity comes after the code lists and the first activity are loaded, so
			' its enable and disable choices are the last ones made during load. ResetReportCombo
			' then fills the report list for the current lookup type.
			LoadUserSettings()
			LoadLicense()
			LoadActivityCodes()
			LoadParticipationCodes()
			LoadAccounts()
			LoadRelationships()
			GetActivity(0, False)
			ApplyUserSecurity()
			ResetReportCombo()

			MARSVersionLabel.Text = "MARS Version " & MARSVersion
			' An unlicensed copy shows a fixed single-user caption and a blank licence number
			' instead of values from the licence settings.
			If gLicensed Then
				LicensedToLabel.Text = myLicense.GetSetting("Licensee")
				LicenseNumberLabel.Text = myLicense.GetSetting("LicenseNumber")
			Else
				LicensedToLabel.Text = "Single user license"
				LicenseNumberLabel.Text = ""
			End If
			DatabaseLocationLabel.Text = mySettings.GetSetting("DatabasePath")
			' An empty message from BuildWebMessage hides both the link and the label. The
			' single-line If makes both statements after the colon conditional.
			UpgradeLabel.Text = BuildWebMessage()
			If UpgradeLabel.Text.Length < 1 Then UpgradeLink.Visible = False : UpgradeLabel.Visible = False

			' The handler is called directly with Nothing as its event argument, which it never
			' reads, so the help box shows the file for whichever help tab is active at start-up.
			HelpTabControl_ActiveTabChanged(HelpTabControl, Nothing)
			If gSplashScreen IsNot Nothing Then gSplashScreen.Hide()
		Catch ex As Exception
			PostErrorLog("M936", "Unable to open the main form: " & ex.Message, "MainForm", "MainForm_Load")
		End Try
	End Sub

	Private Sub MainForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
		' Closing the form leaves the setup page it shows, as a tab change does.
		If MainTabControl.ActiveTab.Key = "Setup" Then UpdateSetupTab(SetupTabControl.ActiveTab.Key)
		UpdateUserSettings()
		EndTheProgram()
	End Sub

	' control local setting routines on main form
	' workstation local security settings (per user instance)

	'========================================================================
	'                   SETTINGS FOR LOCALSETTING ROUTINES
	'========================================================================
	Private Sub LoadLocalSetting()
		' gSettingsLoaded is False while the controls are being filled, so the change handlers below skip
		' writing the loaded values straight back into theLocalSetting. It becomes True only after
		' every control is filled. If anything here throws, it stays False and no later edit on
		' this form reaches the settings.
		Try
			gSettingsLoaded = False
			' The values are refreshed from storage before any control reads them, so the form
			' shows what is saved now.
			theLocalSetting.GetLocalSetting()
			' LocalOptions holds several options in one value. Utility.GetOption reads one of them
			' by its DatabaseOptions member, and CBool turns the result into a checkbox state.
			AllowAutoLogonCheckbox.CheckedValue = CBool(Utility.GetOption(LocalSetting.DatabaseOptions.doAllowAutoLogon, theLocalSetting.LocalOptions))
			MembershipStatusCheckbox.CheckedValue = CBool(Utility.GetOption(LocalSetting.DatabaseOptions.doWarnMSStatusNewActivity, theLocalSetting.LocalOptions))
			UpdateMembershipCheckbox.CheckedValue = CBool(Utility.GetOption(LocalSetting.DatabaseOptions.doUpdateMSNewActivity, theLocalSetting.LocalOptions))
            MembershipStartsTypeOptionSet.Value = theLocalSetting.MembershipStartsType
            MembershipStartsOnDayBox.Text = theLocalSetting.MembershipStartsOnDay
            MembershipEndsTypeOptionSet.Value = theLocalSetting.MembershipEndsType
            MembershipEndsOnDayBox.Text = theLocalSetting.MembershipEndsOnDay
            RenewalStartsOnDayOptionSet.Value = theLocalSetting.RenewalStartsOnDay
            MembershipPeriodNumberBox.Text = theLocalSetting.MembershipPeriodNumber
            ExpireMembersDayDelayBox.Text = theLocalSetting.ExpireMembersDayDelay
			' The option set takes the raw GetOption result without CBool, and the matching
			' handler writes its Value back through SetOption.
			InformalSalutationOptionSet.Value = Utility.GetOption(LocalSetting.DatabaseOptions.doInformalSalutationHonLastName, theLocalSetting.LocalOptions)

            ' Appending "" turns a Nothing name into an empty string before it reaches the text
            ' box.
            OrganizationBox.Text = theLocalSetting.OrgName & ""

            TextField1Box.Text = theLocalSetting.TextField1
            TextField2Box.Text = theLocalSetting.TextField2
            DateField1Box.Text = theLocalSetting.DateField1
			DateField2Box.Text = theLocalSetting.DateField2

            ' The labels show the user-chosen captions for the custom fields, and an unset caption
            ' gives a blank label.
            TextField1Label.Text = theLocalSetting.TextField1 & ""
            TextField2Label.Text = theLocalSetting.TextField2 & ""
            DateField1Label.Text = theLocalSetting.DateField1 & ""
            DateField2Label.Text = theLocalSetting.DateField2 & ""

			' The data value stays the fixed field key while the display text is the user's
			' caption, so a lookup on that key still works after a caption is renamed.
			OtherLookupCombo.Items.Add("TextField1", theLocalSetting.TextField1)
			OtherLookupCombo.Items.Add("TextField2", theLocalSetting.TextField2)
			gSettingsLoaded = True
		Catch ex As Exception
			PostErrorLog("M937", "Unable  to load database settings - data may be corrupt: " & ex.Message, "MainForm", "LoadLocalSetting")
		End Try
	End Sub
	Private Sub AllowAutoLogonCheckbox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllowAutoLogonCheckbox.CheckedChanged
		' SetOption returns an updated copy of the options value, which must be assigned back. The
		' change only updates theLocalSetting in memory; nothing here saves it.
		If gSettingsLoaded Then theLocalSetting.LocalOptions = SetOption(LocalSetting.DatabaseOptions.doAllowAutoLogon, AllowAutoLogonCheckbox.CheckedValue, theLocalSetting.LocalOptions)
	End Sub

	Private Sub InformalSalutationOptionSet_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InformalSalutationOptionSet.ValueChanged
        If gSettingsLoaded Then theLocalSetting.LocalOptions = SetOption(LocalSetting.DatabaseOptions.doInformalSalutationHonLastName, InformalSalutationOptionSet.Value, theLocalSetting.LocalOptions)
    End Sub
	Private Sub OrganizationBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OrganizationBox.ValueChanged
        If gSettingsLoaded Then theLocalSetting.OrgName = OrganizationBox.Text & ""
    End Sub
	Private Sub TextField1Box_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextField1Box.ValueChanged
		If gSettingsLoaded Then theLocalSetting.TextField1 = TextField1Box.Text & ""
    End Sub
	Private Sub TextField2Box_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextField2Box.ValueChanged
		If gSettingsLoaded Then theLocalSetting.TextField2 = TextField2Box.Text & ""
    End Sub
	Private Sub DateField1Box_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateField1Box.ValueChanged
		If gSettingsLoaded Then theLocalSetting.DateField1 = DateField1Box.Text & ""
    End Sub
	Private Sub DateField2Box_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateField2Box.ValueChanged
		If gSettingsLoaded Then theLocalSetting.DateField2 = DateField2Box.Text & ""
    End Sub
	Private Sub MembershipStatusCheckbox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MembershipStatusCheckbox.CheckedChanged
		If gSettingsLoaded Then theLocalSetting.LocalOptions = SetOption(LocalSetting.DatabaseOptions.doWarnMSStatusNewActivity, MembershipStatusCheckbox.CheckedValue, theLocalSetting.LocalOptions)
    End Sub
	Private Sub UpdateMembershipCheckbox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateMembershipCheckbox.CheckedChanged
        If gSettingsLoaded Then theLocalSetting.LocalOptions = SetOption(LocalSetting.DatabaseOptions.doUpdateMSNewActivity, UpdateMembershipCheckbox.CheckedValue, theLocalSetting.LocalOptions)

    End Sub
	Private Sub MembershipStartsTypeOptionSet_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MembershipStartsTypeOptionSet.ValueChanged
        If gSettingsLoaded Then theLocalSetting.MembershipStartsType = MembershipStartsTypeOptionSet.Value

    End Sub
	''' <summary>
	''' With Option Strict Off, the text is converted implicitly to the property's type. If that
	''' assignment throws, for example on text that cannot be converted, the setting falls back to 1
	''' while the box keeps showing what was typed.
	''' </summary>
	Private Sub MembershipStartsOnDayBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MembershipStartsOnDayBox.ValueChanged
		If Not gSettingsLoaded Then Exit Sub
		Try
			theLocalSetting.MembershipStartsOnDay = MembershipStartsOnDayBox.Text
		Catch
			theLocalSetting.MembershipStartsOnDay = 1
		End Try
	End Sub
	''' <summary>
	''' Same pattern as the start day: text that cannot be assigned leaves the period number at 12.
	''' </summary>
	Private Sub MembershipPeriodNumberBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MembershipPeriodNumberBox.ValueChanged
		If Not gSettingsLoaded Then Exit Sub
		Try
			theLocalSetting.MembershipPeriodNumber = MembershipPeriodNumberBox.Text
		Catch
			theLocalSetting.MembershipPeriodNumber = 12
		End Try

    End Sub
	Private Sub MembershipEndsTypeOptionSet_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MembershipEndsTypeOptionSet.ValueChanged
        If gSettingsLoaded Then theLocalSetting.MembershipEndsType = MembershipEndsTypeOptionSet.Value

    End Sub
	''' <summary>
	''' Text that cannot be assigned makes the end day 31.
	''' </summary>
	Private Sub MembershipEndsOnDayBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MembershipEndsOnDayBox.ValueChanged
		If Not gSettingsLoaded Then Exit Sub
		Try
			theLocalSetting.MembershipEndsOnDay = MembershipEndsOnDayBox.Text
		Catch
			theLocalSetting.MembershipEndsOnDay = 31
		End Try

    End Sub
	Private Sub RenewalStartsOnDayOptionSet_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RenewalStartsOnDayOptionSet.ValueChanged
        If gSettingsLoaded Then theLocalSetting.RenewalStartsOnDay = RenewalStartsOnDayOptionSet.Value
    End Sub
    ''' <summary>
    ''' Text that cannot be assigned makes the delay 30 days, which ExpireMembersButton_Click then
    ''' uses.
    ''' </summary>
    Private Sub ExpireMembersDayDelayBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExpireMembersDayDelayBox.ValueChanged
        If Not gSettingsLoaded Then Exit Sub
        Try
            theLocalSetting.ExpireMembersDayDelay = ExpireMembersDayDelayBox.Text
        Catch
            theLocalSetting.ExpireMembersDayDelay = 30
        End Try
    End Sub

    ''' <summary>
    ''' Marks overdue Active members as Expired after the user confirms. The cutoff is today minus
    ''' ExpireMembersDayDelay.
    ''' </summary>
    Private Sub ExpireMembersButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpireMembersButton.Click
        Dim Ans As Long
        Dim ExpireDate As Date
        Dim Sql As String
        Dim EffectedRecords As Long

        Try
            ' Subtracting the delay from zero gives a negative interval, so DateAdd moves back in
            ' time. With a delay of 30, the cutoff is 30 days before today. A member whose
            ' ExpirationDate falls on the cutoff day stays Active because the comparison below is
            ' strictly less-than.
            ExpireDate = DateAdd(DateInterval.Day, 0 - theLocalSetting.ExpireMembersDayDelay, Now.Date)
            Ans = MsgBox("This will set the membership status to 'Expired' for all currently active members with expiration dates before " & ExpireDate & ".  Continue?", _
                        MsgBoxStyle.Question Or MsgBoxStyle.OkCancel, "Expire Members")
            ' Only Cancel stops the update; OK goes on to run it.
            If Ans = MsgBoxResult.Cancel Then Exit Sub

            ' The cutoff is written as MM/dd/yyyy with the invariant culture inside # delimiters,
            ' so the SQL date literal reads the same whatever the machine's regional format.
            Sql = "UPDATE Name set MembershipStatus = 'Expired' " & _
                    " WHERE MembershipStatus = 'Active' AND ExpirationDate < #" & ExpireDate.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#"
            ' ExecuteSQL returns the count of rows changed, and that count is reported to the
            ' user.
            EffectedRecords = theName.ExecuteSQL(Sql, True)
            MsgBox("Expiration complete - " & EffectedRecords & " members were expired.", MsgBoxStyle.Information, "Expire Members")
        Catch ex As Exception
            PostErrorLog("M939", "Unable to expire members: " & ex.Message, "MainForm", "ExpireMembersButton")
        End Try


    End Sub

	''' <summary>
	''' Goes through the child controls of every page in the help tab control and loads each
	''' RichTextBox found with the .rtf file named after the active tab's key. For example, a key of
	''' Setup reads Setup.rtf from the Help folder beside the executable.
	''' </summary>
	Private Sub HelpTabControl_ActiveTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles HelpTabControl.ActiveTabChanged
		Dim theParent As Control
		Dim theHelpMemoBox As RichTextBox
		Dim theChild As Control
		Dim Path As String = Application.StartupPath & "\Help\"
		For Each theParent In HelpTabControl.Controls
			For Each theChild In theParent.Controls
				If TypeOf theChild Is RichTextBox Then
					theHelpMemoBox = CType(theChild, RichTextBox)
					Try
						theHelpMemoBox.LoadFile(Path & HelpTabControl.ActiveTab.Key & ".rtf", RichTextBoxStreamType.RichText)
					Catch
						' A file that cannot be loaded, whether missing or unreadable, puts a
						' message in that box instead of raising an error.
						theHelpMemoBox.Text = "Unable to show help for this tab.  The file '" & HelpTabControl.ActiveTab.Key & ".rtf' is missing."
					End Try
				End If
			Next
		Next
	End Sub
	''' <summary>
	''' Works as deny-then-grant: every guarded tab, button and grid permission is switched off
	''' first and then switched back on by flag. The result depends only on the current permissions,
	''' not on what an earlier call left enabled.
	''' </summary>
	Private Sub ApplyUserSecurity()
		Try

			' Permissions come from Startup.theUser, not from the theUser object that
			' MainForm_Load creates.
			Dim theUserPermissions As Long = Startup.theUser.UserIDPermissions
			LookupNames = GetOption(Users.UserPermissions.upLookupNames, theUserPermissions)
			LookupAll = GetOption(Users.UserPermissions.upLookupAll, theUserPermissions)
			NameView = GetOption(Users.UserPermissions.upNameView, theUserPermissions)
			NameEdit = GetOption(Users.UserPermissions.upNameEdit, theUserPermissions)
			ActivityView = GetOption(Users.UserPermissions.upActivityView, theUserPermissions)
			ActivityEdit = GetOption(Users.UserPermissions.upActivityEdit, theUserPermissions)
			Setup = GetOption(Users.UserPermissions.upSetup, theUserPermissions)
			'==disable tabs and buttons stipulated by permissions
			MainTabControl.Tabs("Lookup").Enabled = False
			MainTabControl.Tabs("Name").Enabled = False
			MainTabControl.Tabs("Activity").Enabled = False
			SetupTabControl.Tabs("Activity").Enabled = False
			SetupTabControl.Tabs("ActivityTypes").Enabled = False
			SetupTabControl.Tabs("Participation").Enabled = False
			SetupTabControl.Tabs("Accounts").Enabled = False
			SetupTabControl.Tabs("Relationships").Enabled = False
			SetupTabControl.Tabs("Users").Enabled = False
			SetupTabControl.Tabs("Membership").Enabled = False
			SetupTabControl.Tabs("Database").Enabled = False
			SetupTabControl.Tabs("License").Enabled = False
			LookupOptionSet.Enabled = False
			PreviewButton.Enabled = False
			ExportButton.Enabled = False
			LookupEmailButton.Enabled = False
			MergeButton.Enabled = False
			LogButton.Enabled = False
			SetLookupNoButton.Enabled = False
			SetLookupYesButton.Enabled = False
			ActivityNewNameButton.Enabled = False
			StartBatchButton.Enabled = False
			EndBatchButton.Enabled = False
			NewNameButton.Enabled = False
			DeleteNameButton.Enabled = False
			MergeNameButton.Enabled = False
			NameNoteGrid.DisplayLayout.Override.AllowAddNew = AllowAddNew.No
			NameNoteGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
			NameNoteGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
			NameAssociateGrid.DisplayLayout.Override.AllowAddNew = AllowAddNew.No
			NameAssociateGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
			NameAssociateGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
			NameActivityGrid.DisplayLayout.Override.AllowAddNew = AllowAddNew.No
			NameActivityGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
			NameActivityGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
			'==Enable tabs and buttons stipulated by permissions
			If Setup Then
				SetupTabControl.Tabs("Activity").Enabled = True
				SetupTabControl.Tabs("ActivityTypes").Enabled = True
				SetupTabControl.Tabs("Participation").Enabled = True
				SetupTabControl.Tabs("Accounts").Enabled = True
				SetupTabControl.Tabs("Relationships").Enabled = True
				SetupTabControl.Tabs("Users").Enabled = True
				SetupTabControl.Tabs("Database").Enabled = True
				SetupTabControl.Tabs("License").Enabled = True
			End If
			' LookupNames opens only the Lookup tab; LookupAll also unlocks the lookup options,
			' preview, export, merge and email.
			If LookupNames Or Setup Then MainTabControl.Tabs("Lookup").Enabled = True
			If LookupAll Or Setup Then
				MainTabControl.Tabs("Lookup").Enabled = True
				LookupOptionSet.Enabled = True
				PreviewButton.Enabled = True
				ExportButton.Enabled = True
				MergeButton.Enabled = True
				LookupEmailButton.Enabled = True
			End If
			If ActivityView Or Setup Then MainTabControl.Tabs("Activity").Enabled = True
			' Activity editing unlocks NameActivityGrid edits here. The NameEdit block sets the
			' same grid options, so either flag is enough to edit that grid.
			If ActivityEdit Or Setup Then
				MainTabControl.Tabs("Activity").Enabled = True
				StartBatchButton.Enabled = True
				NameActivityGrid.DisplayLayout.Override.AllowAddNew = AllowAddNew.Yes
				NameActivityGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True
				NameActivityGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
				LogButton.Enabled = True
				SetLookupNoButton.Enabled = True
				SetLookupYesButton.Enabled = True
			End If
			If NameView Or Setup Then MainTabControl.Tabs("Name").Enabled = True


			' The Membership setup page depends on this flag, not on the Setup block above.
			If NameEdit Or Setup Then
				MainTabControl.Tabs("Name").Enabled = True
				ActivityNewNameButton.Enabled = True
				NewNameButton.Enabled = True
				DeleteNameButton.Enabled = True
				MergeNameButton.Enabled = True
				SetupTabControl.Tabs("Membership").Enabled = True
				NameNoteGrid.DisplayLayout.Override.AllowAddNew = AllowAddNew.Yes
				NameNoteGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True
				NameNoteGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
				NameAssociateGrid.DisplayLayout.Override.AllowAddNew = AllowAddNew.Yes
				NameAssociateGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True
				NameAssociateGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
				NameActivityGrid.DisplayLayout.Override.AllowAddNew = AllowAddNew.Yes
				NameActivityGrid.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.True
				NameActivityGrid.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
			End If
		Catch ex As Exception
			PostErrorLog("M940", "Unable to apply user security: " & ex.Message, "MainForm", "ApplyUserSecurity")
		End Try

	End Sub
	''' <summary>
	''' Process.Start passes the address to the shell, which opens it in the default browser or mail
	''' handler. The three handlers below work the same way.
	''' </summary>
	Private Sub UpgradeLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles UpgradeLink.LinkClicked
		System.Diagnostics.Process.Start("http://www.vendor.example/mars/upgrade.asp")
	End Sub

	Private Sub WebsiteLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles WebsiteLinkLabel.LinkClicked
		System.Diagnostics.Process.Start("http://www.vendor.example/mars/")
	End Sub

	Private Sub EmailLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EmailLinkLabel.LinkClicked
		System.Diagnostics.Process.Start("mailto:info@vendor.example")
	End Sub

	Private Sub Purchase_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles PurchaseLink.LinkClicked
		System.Diagnostics.Process.Start("http://www.vendor.example/mars/purchase.asp")
	End Sub

    Private Sub ResetReportCombo()
        ' reset report combo to opening choices for new lookup table
        gReportMatchTable = False

		' since this sub can be triggered both by change in gLastLookupType
		' and raising of form, make sure lookup table has really changed
		If gPreviousLookupType = gLastLookupType Then Exit Sub

		' "N" gives the name reports and "A" gives the activity and account reports. Each list
		' preselects its first entry. Any other value leaves the list as it was but is still
		' recorded below.
		Select Case gLastLookupType
			Case "N"
				ReportCombo.Items.Clear()
				ReportCombo.Items.Add("AddressList", "Address List")
				ReportCombo.Items.Add("NameZipSummary", "Zip Summary")
				ReportCombo.Items.Add("NameReport", "Name Report (1 page per name)")
				ReportCombo.Items.Add("MembershipSummary", "Membership Summary")
				ReportCombo.Items.Add("SuspectedDuplicatesFA", "Similar First Name/Address")
				ReportCombo.Items.Add("SuspectedDuplicatesLA", "Similar Last Name/Address")
				ReportCombo.Items.Add("SuspectedDuplicatesF", "Similar First Name")
				ReportCombo.Items.Add("SuspectedDuplicatesL", "Similar Last Name")
				ReportCombo.SelectedItem = ReportCombo.Items(0)
			Case "A"
				ReportCombo.Items.Clear()
				ReportCombo.Items.Add("ActivityDetail", "Activity Detail")
				ReportCombo.Items.Add("ActivitySummary", "Activity Summary")
				ReportCombo.Items.Add("ActivityNameDetail", "Activity Name Detail")
				ReportCombo.Items.Add("ActivityNameSummary", "Activity Name Summary")
				ReportCombo.Items.Add("ActivityParticipationDetail", "Activity Participation Detail")
				ReportCombo.Items.Add("ActivityParticipationSummary", "Activity Participation Summary")
				ReportCombo.Items.Add("BatchDetail", "Batch Detail")
				ReportCombo.Items.Add("AccountDetail", "Account Detail")
				ReportCombo.Items.Add("AccountSummary", "Account Summary")
				ReportCombo.SelectedItem = ReportCombo.Items(0)
		End Select

		gReportMatchTable = False
		' Recording the type makes a repeat call with the same type return at the check above. For
		' example, N followed by N rebuilds the list only once.
		gPreviousLookupType = gLastLookupType
	End Sub

End Class
