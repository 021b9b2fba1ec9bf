Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Diagnostics
Imports ADODB
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.Win32
Imports System.ComponentModel

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        'Required by the Windows Form Designer
        components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Category", -1)
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Category")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CatDescription")
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Participation", -1)
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Participation")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PartDescription")
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Relationships", -1)
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Relationship")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Description")
        Me.LogActivityDateCombo = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraCalendarLook1 = New Infragistics.Win.UltraWinSchedule.UltraCalendarLook(Me.components)
        Me.ActivityCategoryCombo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.ActivityParticipationCombo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.LookupCombo = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.RelationshipSelectCombo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.ActivityTypeCombo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.ActivityDateCombo = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.AccountCombo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.StatusCombo = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.MembershipProcessCombo = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.PasswordTextbox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraTabPageControl20 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.NameActivityGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl22 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.NameAssociateGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl21 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.NameNoteGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl23 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraLabel51 = New Infragistics.Win.Misc.UltraLabel
        Me.ImportBatchBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.NameDateField2Box = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.NameDateField1Box = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.DateField2Label = New Infragistics.Win.Misc.UltraLabel
        Me.DateField1Label = New Infragistics.Win.Misc.UltraLabel
        Me.TextField2Label = New Infragistics.Win.Misc.UltraLabel
        Me.TextField1Label = New Infragistics.Win.Misc.UltraLabel
        Me.NameTextField2Box = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.NameTextField1Box = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraTabPageControl9 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox25 = New Infragistics.Win.Misc.UltraGroupBox
        Me.MyEmailAddressBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel57 = New Infragistics.Win.Misc.UltraLabel
        Me.SubjectBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel56 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel49 = New Infragistics.Win.Misc.UltraLabel
        Me.EmailPasswordBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.SMTPServerBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel55 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel54 = New Infragistics.Win.Misc.UltraLabel
        Me.EmailAccountNameBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ServerCheckbox = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.MergeDirectoryBrowseButton = New Infragistics.Win.Misc.UltraButton
        Me.MergeDirectoryBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel39 = New Infragistics.Win.Misc.UltraLabel
        Me.LogMeOnCheckbox = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.NamePrinterButton = New Infragistics.Win.Misc.UltraButton
        Me.UltraTabPageControl24 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.PrintActivityTypesButton = New Infragistics.Win.Misc.UltraButton
        Me.SetupActivityTypeOnlyGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl8 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.PrintAccountNumbersButton = New Infragistics.Win.Misc.UltraButton
        Me.AccountGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.PrintActivityCodesButton = New Infragistics.Win.Misc.UltraButton
        Me.SetupActivityOnlyGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.PrintParticipationButton = New Infragistics.Win.Misc.UltraButton
        Me.ParticipationGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl26 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.PrintRelationshipsButton = New Infragistics.Win.Misc.UltraButton
        Me.RelationshipGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl13 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.PrintUsersButton = New Infragistics.Win.Misc.UltraButton
        Me.UserGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl28 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox18 = New Infragistics.Win.Misc.UltraGroupBox
        Me.ExpireMembersButton = New Infragistics.Win.Misc.UltraButton
        Me.Label45 = New System.Windows.Forms.Label
        Me.ExpireMembersDayDelayBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label46 = New System.Windows.Forms.Label
        Me.MembershipStatusCheckbox = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UpdateMembershipCheckbox = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.Label35 = New System.Windows.Forms.Label
        Me.RenewalStartsOnDayOptionSet = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.Label34 = New System.Windows.Forms.Label
        Me.MembershipEndsOnDayBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.MembershipEndsTypeOptionSet = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.Label33 = New System.Windows.Forms.Label
        Me.MembershipStartsTypeOptionSet = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.MembershipPeriodNumberBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.MembershipStartsOnDayBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label32 = New System.Windows.Forms.Label
        Me.UltraTabPageControl12 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.DatabaseTaskGroupBox = New Infragistics.Win.Misc.UltraGroupBox
        Me.DatabaseTaskCombo = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.DatabaseTaskButton = New Infragistics.Win.Misc.UltraButton
        Me.UltraGroupBox17 = New Infragistics.Win.Misc.UltraGroupBox
        Me.DatabaseLocationLabel = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.DateField2Box = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label28 = New System.Windows.Forms.Label
        Me.DateField1Box = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label26 = New System.Windows.Forms.Label
        Me.TextField2Box = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label24 = New System.Windows.Forms.Label
        Me.TextField1Box = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label23 = New System.Windows.Forms.Label
        Me.OrganizationBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label18 = New System.Windows.Forms.Label
        Me.AllowAutoLogonCheckbox = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.Label38 = New System.Windows.Forms.Label
        Me.InformalSalutationOptionSet = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraTabPageControl27 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox13 = New Infragistics.Win.Misc.UltraGroupBox
        Me.PurchaseLink = New System.Windows.Forms.LinkLabel
        Me.LicenseNumberBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label37 = New System.Windows.Forms.Label
        Me.LicenseeBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label36 = New System.Windows.Forms.Label
        Me.UltraLabel53 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl10 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.WelcomeRichTextBox = New System.Windows.Forms.RichTextBox
        Me.UltraTabPageControl29 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.StartHereRichTextBox = New System.Windows.Forms.RichTextBox
        Me.UltraTabPageControl17 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.LookupRichTextBox = New System.Windows.Forms.RichTextBox
        Me.UltraTabPageControl30 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox
        Me.UltraTabPageControl11 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.NamesRichTextBox = New System.Windows.Forms.RichTextBox
        Me.UltraTabPageControl14 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ActivityRichTextBox = New System.Windows.Forms.RichTextBox
        Me.UltraTabPageControl16 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.SetupRichTextBox = New System.Windows.Forms.RichTextBox
        Me.UltraTabPageControl15 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.MembershipRichTextBox = New System.Windows.Forms.RichTextBox
        Me.UltraTabPageControl19 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.LicenseRichTextbox = New System.Windows.Forms.RichTextBox
        Me.UltraTabPageControl25 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.LicenseNumberLabel = New Infragistics.Win.Misc.UltraLabel
        Me.LicensedToLabel = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel48 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel47 = New Infragistics.Win.Misc.UltraLabel
        Me.EmailLinkLabel = New System.Windows.Forms.LinkLabel
        Me.UltraLabel45 = New Infragistics.Win.Misc.UltraLabel
        Me.WebsiteLinkLabel = New System.Windows.Forms.LinkLabel
        Me.UltraLabel44 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel43 = New Infragistics.Win.Misc.UltraLabel
        Me.MARSVersionLabel = New Infragistics.Win.Misc.UltraLabel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.AnchorCornerLabel = New System.Windows.Forms.Label
        Me.UltraGroupBox23 = New Infragistics.Win.Misc.UltraGroupBox
        Me.MembershipOptionSet = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraGroupBox19 = New Infragistics.Win.Misc.UltraGroupBox
        Me.LookupProgressBar = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
        Me.UltraGroupBox12 = New Infragistics.Win.Misc.UltraGroupBox
        Me.SetLookupYesButton = New Infragistics.Win.Misc.UltraButton
        Me.SetLookupNoButton = New Infragistics.Win.Misc.UltraButton
        Me.UpgradeLink = New System.Windows.Forms.LinkLabel
        Me.UpgradeLabel = New System.Windows.Forms.Label
        Me.UltraGroupBox10 = New Infragistics.Win.Misc.UltraGroupBox
        Me.LogButton = New Infragistics.Win.Misc.UltraButton
        Me.UltraGroupBox9 = New Infragistics.Win.Misc.UltraGroupBox
        Me.EmailAttachmentCheckbox = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.LookupEmailButton = New Infragistics.Win.Misc.UltraButton
        Me.LabelNumberBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label47 = New System.Windows.Forms.Label
        Me.MergeButton = New Infragistics.Win.Misc.UltraButton
        Me.ExportButton = New Infragistics.Win.Misc.UltraButton
        Me.ExportFieldsOptionSet = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraGroupBox8 = New Infragistics.Win.Misc.UltraGroupBox
        Me.PreviewButton = New Infragistics.Win.Misc.UltraButton
        Me.ReportCombo = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraGroupBox7 = New Infragistics.Win.Misc.UltraGroupBox
        Me.AmountTo = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.AmountFrom = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.OtherActivityLookupCombo = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.ActivityDateTo = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.ActivityDateFrom = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.OtherActivityLookupBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ActivityTypeCheckedListbox = New DataCheckedListbox.DataCheckedLBV
        Me.ParticipationCheckedListbox = New DataCheckedListbox.DataCheckedLBV
        Me.ActivityCheckedListbox = New DataCheckedListbox.DataCheckedLBV
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TransactionDateTo = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TransactionDateFrom = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.UltraGroupBox22 = New Infragistics.Win.Misc.UltraGroupBox
        Me.LookupFlagOptionSet = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraGroupBox6 = New Infragistics.Win.Misc.UltraGroupBox
        Me.MembershipCategoryListbox = New DataCheckedListbox.DataCheckedLBV
        Me.ExpirationDateTo = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.ExpirationDateFrom = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.JoinDateTo = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.JoinDateFrom = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.MembershipDateTo = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.MembershipDateFrom = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraGroupBox5 = New Infragistics.Win.Misc.UltraGroupBox
        Me.DuplicateAddressesCheckbox = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraGroupBox24 = New Infragistics.Win.Misc.UltraGroupBox
        Me.SortOptionSet = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.LookupOptionSet = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.LookupButton = New Infragistics.Win.Misc.UltraButton
        Me.ClearButton = New Infragistics.Win.Misc.UltraButton
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.LookupNameTypeBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.OtherLookupCombo = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.LookupZipFromBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.LookupZipToBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.OtherLookupBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label20 = New System.Windows.Forms.Label
        Me.LookupCompanyBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label19 = New System.Windows.Forms.Label
        Me.LookupCityBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.LookupStateBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label17 = New System.Windows.Forms.Label
        Me.MainLookupLastNameBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label15 = New System.Windows.Forms.Label
        Me.MainLookupFirstNameBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.NoTransactionDateFrom = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.Label39 = New System.Windows.Forms.Label
        Me.UltraGroupBox21 = New Infragistics.Win.Misc.UltraGroupBox
        Me.NameStatusOptionSet = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.LookupResultsLabel = New Infragistics.Win.Misc.UltraLabel
        Me.LookupResultsGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.NameTabPageControl = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraLabel50 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraGroupBox16 = New Infragistics.Win.Misc.UltraGroupBox
        Me.DeleteNameButton = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel46 = New Infragistics.Win.Misc.UltraLabel
        Me.TransferToBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.DateEditedBox = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.DateCreatedBox = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.UltraLabel42 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.NameIDBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.GoToButton = New Infragistics.Win.Misc.UltraButton
        Me.NameTabControl = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage4 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UltraGroupBox11 = New Infragistics.Win.Misc.UltraGroupBox
        Me.NameLabelNumberBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label48 = New System.Windows.Forms.Label
        Me.MergeNameButton = New Infragistics.Win.Misc.UltraButton
        Me.NameReportButton = New Infragistics.Win.Misc.UltraButton
        Me.NamePrintScreenButton = New Infragistics.Win.Misc.UltraButton
        Me.QuickLookupBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.NewNameButton = New Infragistics.Win.Misc.UltraButton
        Me.UltraNumericEditor1 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.ContactGroupBox = New Infragistics.Win.Misc.UltraGroupBox
        Me.NameTypeBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel58 = New Infragistics.Win.Misc.UltraLabel
        Me.TitleBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel52 = New Infragistics.Win.Misc.UltraLabel
        Me.RelationshipCombo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.MasterNameBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.MasterIDBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel28 = New Infragistics.Win.Misc.UltraLabel
        Me.AltEmailButton = New System.Windows.Forms.Button
        Me.EmailButton = New System.Windows.Forms.Button
        Me.UltraLabel41 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel40 = New Infragistics.Win.Misc.UltraLabel
        Me.CopyButton = New Infragistics.Win.Misc.UltraButton
        Me.NameStatusCombo = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.WorkPhoneBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel25 = New Infragistics.Win.Misc.UltraLabel
        Me.HomePhoneBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel24 = New Infragistics.Win.Misc.UltraLabel
        Me.AltEmailBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel23 = New Infragistics.Win.Misc.UltraLabel
        Me.MainEmailBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel22 = New Infragistics.Win.Misc.UltraLabel
        Me.CountryBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel21 = New Infragistics.Win.Misc.UltraLabel
        Me.ZipBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.StateBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.CityBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel20 = New Infragistics.Win.Misc.UltraLabel
        Me.AddressBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel19 = New Infragistics.Win.Misc.UltraLabel
        Me.CompanyBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel
        Me.FormalBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel
        Me.InformalBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel
        Me.LastNameBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.FirstNameBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.HonorificBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel
        Me.MembershipGroupBox = New Infragistics.Win.Misc.UltraGroupBox
        Me.MemberCategoryCombo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.ExpirationDateCombo = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.MembershipDateCombo = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.JoinDateCombo = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.MembershipStatusCombo = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.NameRecordNavigator = New MARS.RecordNavigator
        Me.ActivityTabPageControl = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.EndBatchButton = New Infragistics.Win.Misc.UltraButton
        Me.StartBatchButton = New Infragistics.Win.Misc.UltraButton
        Me.UltraGroupBox15 = New Infragistics.Win.Misc.UltraGroupBox
        Me.NameLookupGrid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.LookupLastNameBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.LookupFirstNameBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraGroupBox14 = New Infragistics.Win.Misc.UltraGroupBox
        Me.MergeActivityButton = New Infragistics.Win.Misc.UltraButton
        Me.ActivityPrintScreenButton = New Infragistics.Win.Misc.UltraButton
        Me.TransIDLookupBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel37 = New Infragistics.Win.Misc.UltraLabel
        Me.ActivityNewNameButton = New Infragistics.Win.Misc.UltraButton
        Me.ActivityGroupBox = New Infragistics.Win.Misc.UltraGroupBox
        Me.ParticipationCombo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.ActivityCombo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel36 = New Infragistics.Win.Misc.UltraLabel
        Me.AddNewButton2 = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel35 = New Infragistics.Win.Misc.UltraLabel
        Me.ActivityLookupCombo = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel33 = New Infragistics.Win.Misc.UltraLabel
        Me.AccountNoBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel32 = New Infragistics.Win.Misc.UltraLabel
        Me.CommentsBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel31 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel30 = New Infragistics.Win.Misc.UltraLabel
        Me.PaymentInfoBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel29 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel27 = New Infragistics.Win.Misc.UltraLabel
        Me.CountBox = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.AddNewButton1 = New Infragistics.Win.Misc.UltraButton
        Me.ActivityNameDisplayBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel26 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.ActivityNameIDBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.BatchBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ActivityIDBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.HoursBox = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.AmountBox = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.ActivityRecordNavigator = New MARS.RecordNavigator
        Me.UltraGroupBox20 = New Infragistics.Win.Misc.UltraGroupBox
        Me.LastNameIDBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel38 = New Infragistics.Win.Misc.UltraLabel
        Me.LastBatchIDBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel34 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.SetupTabControl = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.HelpTabControl = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage3 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.DatabaseOpenLabel = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.ImportNamesButton = New Infragistics.Win.Misc.UltraButton
        Me.Label41 = New System.Windows.Forms.Label
        Me.BlankTemplateButton = New Infragistics.Win.Misc.UltraButton
        Me.Label40 = New System.Windows.Forms.Label
        Me.CreateNewDatabaseButton = New Infragistics.Win.Misc.UltraButton
        Me.Label27 = New System.Windows.Forms.Label
        Me.MainTabControl = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.UltraPrintDocument1 = New Infragistics.Win.Printing.UltraPrintDocument(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        Me.UltraGridPrintDocument1 = New Infragistics.Win.UltraWinGrid.UltraGridPrintDocument(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        CType(Me.LogActivityDateCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityCategoryCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityParticipationCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookupCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RelationshipSelectCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityTypeCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityDateCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MembershipProcessCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswordTextbox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl20.SuspendLayout()
        CType(Me.NameActivityGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl22.SuspendLayout()
        CType(Me.NameAssociateGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl21.SuspendLayout()
        CType(Me.NameNoteGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl23.SuspendLayout()
        CType(Me.ImportBatchBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameDateField2Box, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameDateField1Box, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameTextField2Box, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameTextField1Box, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl9.SuspendLayout()
        CType(Me.UltraGroupBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox25.SuspendLayout()
        CType(Me.MyEmailAddressBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubjectBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailPasswordBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SMTPServerBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailAccountNameBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MergeDirectoryBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl24.SuspendLayout()
        CType(Me.SetupActivityTypeOnlyGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl8.SuspendLayout()
        CType(Me.AccountGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.SetupActivityOnlyGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl7.SuspendLayout()
        CType(Me.ParticipationGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl26.SuspendLayout()
        CType(Me.RelationshipGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl13.SuspendLayout()
        CType(Me.UserGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl28.SuspendLayout()
        CType(Me.UltraGroupBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox18.SuspendLayout()
        CType(Me.ExpireMembersDayDelayBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenewalStartsOnDayOptionSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MembershipEndsOnDayBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MembershipEndsTypeOptionSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MembershipStartsTypeOptionSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MembershipPeriodNumberBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MembershipStartsOnDayBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl12.SuspendLayout()
        CType(Me.DatabaseTaskGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DatabaseTaskGroupBox.SuspendLayout()
        CType(Me.DatabaseTaskCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox17.SuspendLayout()
        CType(Me.DateField2Box, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateField1Box, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextField2Box, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextField1Box, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrganizationBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InformalSalutationOptionSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl27.SuspendLayout()
        CType(Me.UltraGroupBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox13.SuspendLayout()
        CType(Me.LicenseNumberBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LicenseeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl10.SuspendLayout()
        Me.UltraTabPageControl29.SuspendLayout()
        Me.UltraTabPageControl17.SuspendLayout()
        Me.UltraTabPageControl30.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.UltraTabPageControl6.SuspendLayout()
        Me.UltraTabPageControl11.SuspendLayout()
        Me.UltraTabPageControl14.SuspendLayout()
        Me.UltraTabPageControl16.SuspendLayout()
        Me.UltraTabPageControl15.SuspendLayout()
        Me.UltraTabPageControl19.SuspendLayout()
        Me.UltraTabPageControl25.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.UltraGroupBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox23.SuspendLayout()
        CType(Me.MembershipOptionSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox19.SuspendLayout()
        CType(Me.UltraGroupBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox12.SuspendLayout()
        CType(Me.UltraGroupBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox10.SuspendLayout()
        CType(Me.UltraGroupBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox9.SuspendLayout()
        CType(Me.LabelNumberBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportFieldsOptionSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox8.SuspendLayout()
        CType(Me.ReportCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox7.SuspendLayout()
        CType(Me.AmountTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OtherActivityLookupCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityDateTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityDateFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OtherActivityLookupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TransactionDateTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TransactionDateFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox22.SuspendLayout()
        CType(Me.LookupFlagOptionSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox6.SuspendLayout()
        CType(Me.ExpirationDateTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExpirationDateFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JoinDateTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JoinDateFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MembershipDateTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MembershipDateFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.UltraGroupBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox24.SuspendLayout()
        CType(Me.SortOptionSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookupOptionSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.LookupNameTypeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OtherLookupCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookupZipFromBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookupZipToBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OtherLookupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookupCompanyBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookupCityBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookupStateBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainLookupLastNameBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainLookupFirstNameBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoTransactionDateFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox21.SuspendLayout()
        CType(Me.NameStatusOptionSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookupResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NameTabPageControl.SuspendLayout()
        CType(Me.UltraGroupBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox16.SuspendLayout()
        CType(Me.TransferToBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEditedBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateCreatedBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.NameIDBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NameTabControl.SuspendLayout()
        CType(Me.UltraGroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox11.SuspendLayout()
        CType(Me.NameLabelNumberBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuickLookupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraNumericEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContactGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContactGroupBox.SuspendLayout()
        CType(Me.NameTypeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RelationshipCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MasterNameBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MasterIDBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameStatusCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WorkPhoneBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HomePhoneBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AltEmailBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainEmailBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountryBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZipBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CityBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddressBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CompanyBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormalBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InformalBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LastNameBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirstNameBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HonorificBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MembershipGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MembershipGroupBox.SuspendLayout()
        CType(Me.MemberCategoryCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExpirationDateCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MembershipDateCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JoinDateCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MembershipStatusCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActivityTabPageControl.SuspendLayout()
        CType(Me.UltraGroupBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox15.SuspendLayout()
        CType(Me.NameLookupGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookupLastNameBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookupFirstNameBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox14.SuspendLayout()
        CType(Me.TransIDLookupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActivityGroupBox.SuspendLayout()
        CType(Me.ParticipationCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityLookupCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountNoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommentsBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentInfoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityNameDisplayBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityNameIDBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BatchBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityIDBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HoursBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox20.SuspendLayout()
        CType(Me.LastNameIDBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LastBatchIDBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.SetupTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SetupTabControl.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.HelpTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HelpTabControl.SuspendLayout()
        CType(Me.MainTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainTabControl.SuspendLayout()
        Me.UltraTabSharedControlsPage1.SuspendLayout()
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LogActivityDateCombo
        '
        Me.LogActivityDateCombo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Appearance1.FontData.SizeInPoints = 10.0!
        Appearance1.ThemedElementAlpha = CType(1, Infragistics.Win.Alpha)
        Me.LogActivityDateCombo.Appearance = Appearance1
        Me.LogActivityDateCombo.BackColor = System.Drawing.SystemColors.Window
        Me.LogActivityDateCombo.CalendarLook = Me.UltraCalendarLook1
        Me.LogActivityDateCombo.DateButtons.Add(DateButton1)
        Me.LogActivityDateCombo.Location = New System.Drawing.Point(8, 24)
        Me.LogActivityDateCombo.Name = "LogActivityDateCombo"
        Me.LogActivityDateCombo.NonAutoSizeHeight = 24
        Me.LogActivityDateCombo.Size = New System.Drawing.Size(90, 21)
        Me.LogActivityDateCombo.TabIndex = 50
        '
        'ActivityCategoryCombo
        '
        Me.ActivityCategoryCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.ActivityCategoryCombo.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn9.Header.Enabled = False
        UltraGridColumn9.Header.VisiblePosition = 0
        UltraGridColumn9.Hidden = True
        UltraGridColumn9.Style = CType(5, Infragistics.Win.UltraWinGrid.ColumnStyle)
        UltraGridColumn9.Width = 66
        UltraGridColumn5.Header.Caption = "Activity"
        UltraGridColumn5.Header.Enabled = False
        UltraGridColumn5.Header.VisiblePosition = 1
        UltraGridColumn5.Style = CType(5, Infragistics.Win.UltraWinGrid.ColumnStyle)
        UltraGridColumn5.Width = 151
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn9, UltraGridColumn5})
        Me.ActivityCategoryCombo.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ActivityCategoryCombo.DisplayMember = ""
        Me.ActivityCategoryCombo.DropDownWidth = 170
        Me.ActivityCategoryCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivityCategoryCombo.LimitToList = True
        Me.ActivityCategoryCombo.Location = New System.Drawing.Point(104, 24)
        Me.ActivityCategoryCombo.Name = "ActivityCategoryCombo"
        Me.ActivityCategoryCombo.Size = New System.Drawing.Size(80, 23)
        Me.ActivityCategoryCombo.TabIndex = 52
        Me.ActivityCategoryCombo.ValueMember = ""
        '
        'ActivityParticipationCombo
        '
        Me.ActivityParticipationCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.ActivityParticipationCombo.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn10.Header.VisiblePosition = 0
        UltraGridColumn10.Hidden = True
        UltraGridColumn11.Header.Enabled = False
        UltraGridColumn11.Header.VisiblePosition = 1
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn10, UltraGridColumn11})
        Me.ActivityParticipationCombo.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.ActivityParticipationCombo.DisplayMember = ""
        Me.ActivityParticipationCombo.DropDownWidth = 130
        Me.ActivityParticipationCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivityParticipationCombo.LimitToList = True
        Me.ActivityParticipationCombo.Location = New System.Drawing.Point(192, 24)
        Me.ActivityParticipationCombo.Name = "ActivityParticipationCombo"
        Me.ActivityParticipationCombo.Size = New System.Drawing.Size(48, 23)
        Me.ActivityParticipationCombo.TabIndex = 54
        Me.ActivityParticipationCombo.ValueMember = ""
        '
        'LookupCombo
        '
        Me.LookupCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ValueListItem1.DataValue = "Y"
        ValueListItem1.DisplayText = "Y"
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        ValueListItem2.Appearance = Appearance2
        ValueListItem2.DataValue = "N"
        ValueListItem2.DisplayText = "N"
        Me.LookupCombo.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.LookupCombo.LimitToList = True
        Me.LookupCombo.Location = New System.Drawing.Point(104, 544)
        Me.LookupCombo.Name = "LookupCombo"
        Me.LookupCombo.Size = New System.Drawing.Size(40, 23)
        Me.LookupCombo.TabIndex = 79
        Me.LookupCombo.Visible = False
        '
        'RelationshipSelectCombo
        '
        Me.RelationshipSelectCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.RelationshipSelectCombo.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        UltraGridColumn17.Header.VisiblePosition = 0
        UltraGridColumn18.Header.VisiblePosition = 1
        UltraGridColumn18.Hidden = True
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn17, UltraGridColumn18})
        Me.RelationshipSelectCombo.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.RelationshipSelectCombo.DisplayMember = ""
        Me.RelationshipSelectCombo.DropDownWidth = 112
        Me.RelationshipSelectCombo.LimitToList = True
        Me.RelationshipSelectCombo.Location = New System.Drawing.Point(445, 96)
        Me.RelationshipSelectCombo.Name = "RelationshipSelectCombo"
        Me.RelationshipSelectCombo.Size = New System.Drawing.Size(112, 23)
        Me.RelationshipSelectCombo.TabIndex = 49
        Me.RelationshipSelectCombo.ValueMember = ""
        Me.RelationshipSelectCombo.Visible = False
        '
        'ActivityTypeCombo
        '
        Me.ActivityTypeCombo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
        Me.InitializeComponentPart7()
        Me.InitializeComponentPart8()
        Me.InitializeComponentPart9()
    End Sub
#End Region

End Class
