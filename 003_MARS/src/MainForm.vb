' Holds the main window's control fields and the private state that its event code shares. For
' each kind of record handled (categories, participation, names, activities, users, accounts,
' relationships, notes) there is a helper object and one or more DataSets, alongside an error log
' and form-wide strings and flags for lookups, reports and permissions. The constructor runs the
' base Form constructor and then InitializeComponent. No field is initialized where it is
' declared, so every control and state field stays Nothing, False or 0 until code assigns it.
' Option Strict Off lets code in this file use late binding and implicit narrowing conversions, so
' such type errors show up only at run time.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Net.IPAddress
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Microsoft.Win32
Imports ADODB

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form
''' <summary>
''' Declared without an initializer, so it is Nothing until something assigns it, and any code that
''' walks or disposes it meets Nothing in that case.
''' </summary>
Private components As System.ComponentModel.IContainer

#Region " Windows Form Designer generated code "

	''' <summary>
	''' The order of the two calls matters: the underlying Form is built first, then
	''' InitializeComponent runs. Any statement added to this constructor that reads a control field
	''' must come after InitializeComponent, or it will find Nothing.
	''' </summary>
	Public Sub New()
		' VB requires the base constructor call to be the first statement of a constructor, so
		' nothing may be placed before it.
		MyBase.New()
		InitializeComponent()
	End Sub

	''' <summary>
	''' Every control field is declared WithEvents. When a control is assigned to one, VB attaches
	''' each method whose Handles clause names that field, and reassigning the field moves those
	''' handlers from the old control to the new one. Friend scope lets other code in the same
	''' assembly reach these controls directly.
	''' </summary>
	Friend WithEvents NameRecordNavigator As MARS.RecordNavigator
	''' <summary>
	''' In the Infragistics tab control, controls placed on a shared controls page appear on every
	''' tab of that tab control, not just on one tab.
	''' </summary>
	Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
	Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents ActivityTabPageControl As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	''' <summary>
	''' UltraCalendarLook supplies appearance settings that Infragistics schedule controls can
	''' share, so changing it restyles only the controls that reference it.
	''' </summary>
	Friend WithEvents UltraCalendarLook1 As Infragistics.Win.UltraWinSchedule.UltraCalendarLook
	Friend WithEvents LookupButton As Infragistics.Win.Misc.UltraButton
	Friend WithEvents LookupResultsGrid As Infragistics.Win.UltraWinGrid.UltraGrid
	Friend WithEvents ClearButton As Infragistics.Win.Misc.UltraButton
	Friend WithEvents NameTabPageControl As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents LookupResultsLabel As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel25 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel24 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel23 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel22 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel21 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel20 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel19 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel18 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel17 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel16 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel15 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents LookupOptionSet As Infragistics.Win.UltraWinEditors.UltraOptionSet
	Friend WithEvents MembershipOptionSet As Infragistics.Win.UltraWinEditors.UltraOptionSet
	Friend WithEvents UltraGroupBox5 As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents DuplicateAddressesCheckbox As Infragistics.Win.UltraWinEditors.UltraCheckEditor
	Friend WithEvents UltraGroupBox6 As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents MembershipCategoryListbox As DataCheckedListbox.DataCheckedLBV
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents UltraGroupBox7 As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents ActivityTypeCheckedListbox As DataCheckedListbox.DataCheckedLBV
	Friend WithEvents ParticipationCheckedListbox As DataCheckedListbox.DataCheckedLBV
	Friend WithEvents ActivityCheckedListbox As DataCheckedListbox.DataCheckedLBV
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents UltraGroupBox8 As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents ReportCombo As Infragistics.Win.UltraWinEditors.UltraComboEditor
	Friend WithEvents UltraGroupBox9 As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents ExportFieldsOptionSet As Infragistics.Win.UltraWinEditors.UltraOptionSet
	Friend WithEvents UltraGroupBox10 As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents LogButton As Infragistics.Win.Misc.UltraButton
	Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents NameActivityGrid As Infragistics.Win.UltraWinGrid.UltraGrid
	Friend WithEvents JoinDateCombo As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
	Friend WithEvents WorkPhoneBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents HomePhoneBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents AltEmailBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents MainEmailBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents CountryBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents ZipBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents StateBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents CityBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents AddressBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents CompanyBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents FormalBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents InformalBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents LastNameBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents FirstNameBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents HonorificBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents ExpirationDateCombo As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
	Friend WithEvents MembershipDateCombo As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
	Friend WithEvents MembershipStatusCombo As Infragistics.Win.UltraWinEditors.UltraComboEditor
	Friend WithEvents NameStatusCombo As Infragistics.Win.UltraWinEditors.UltraComboEditor
	Friend WithEvents NameIDBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents LookupCombo As Infragistics.Win.UltraWinEditors.UltraComboEditor
	Friend WithEvents UltraNumericEditor1 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents CopyButton As Infragistics.Win.Misc.UltraButton
	Friend WithEvents UltraGroupBox11 As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents QuickLookupBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents NewNameButton As Infragistics.Win.Misc.UltraButton
	Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents ActivityIDBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents BatchBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel26 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel27 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel29 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel30 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel31 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel32 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel33 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel35 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents ActivityDateCombo As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
	''' <summary>
	''' AmountBox is a currency editor, while HoursBox, CountBox and the AmountFrom and AmountTo
	''' pair below are numeric editors, so the amount-related fields are not all the same editor
	''' type.
	''' </summary>
	Friend WithEvents AmountBox As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
	Friend WithEvents HoursBox As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	Friend WithEvents ActivityNameIDBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents ActivityNameDisplayBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents AddNewButton1 As Infragistics.Win.Misc.UltraButton
	Friend WithEvents CountBox As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	Friend WithEvents PaymentInfoBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents CommentsBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents AccountNoBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents ActivityLookupCombo As Infragistics.Win.UltraWinEditors.UltraComboEditor
	Friend WithEvents UltraLabel36 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraGroupBox14 As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents UltraLabel37 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraGroupBox15 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents LookupLastNameBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents LookupFirstNameBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents NameLookupGrid As Infragistics.Win.UltraWinGrid.UltraGrid
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents ExportButton As Infragistics.Win.Misc.UltraButton
	Friend WithEvents MergeButton As Infragistics.Win.Misc.UltraButton
	Friend WithEvents ActivityNewNameButton As Infragistics.Win.Misc.UltraButton
	Friend WithEvents UltraTabSharedControlsPage2 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
	Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraTabPageControl7 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraTabPageControl8 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraTabPageControl12 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraTabPageControl13 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraTabSharedControlsPage3 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
	Friend WithEvents UltraTabPageControl10 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraTabPageControl11 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraTabPageControl14 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraTabPageControl15 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraTabPageControl16 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraTabPageControl17 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl19 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents SetupTabControl As Infragistics.Win.UltraWinTabControl.UltraTabControl
    ''' <summary>
    ''' Unlike the UltraComboEditor fields, ActivityCategoryCombo and RelationshipSelectCombo are
    ''' UltraCombo controls from the grid library, which show a multi-column grid dropdown fed from
    ''' a data source rather than a simple item list.
    ''' </summary>
    Friend WithEvents ActivityCategoryCombo As Infragistics.Win.UltraWinGrid.UltraCombo
	Friend WithEvents Label29 As System.Windows.Forms.Label
	Friend WithEvents Label30 As System.Windows.Forms.Label
	Friend WithEvents Label31 As System.Windows.Forms.Label
	Friend WithEvents MembershipStartsOnDayBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents Label32 As System.Windows.Forms.Label
	Friend WithEvents Label45 As System.Windows.Forms.Label
	Friend WithEvents ExpireMembersDayDelayBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents Label46 As System.Windows.Forms.Label
	Friend WithEvents ExpireMembersButton As Infragistics.Win.Misc.UltraButton
	Friend WithEvents Label47 As System.Windows.Forms.Label
	''' <summary>
	''' This is the standard WinForms folder picker: ShowDialog returns DialogResult.OK only when
	''' the user confirms a choice, and SelectedPath is meaningful only after that.
	''' </summary>
	Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
	Friend WithEvents LookupEmailButton As Infragistics.Win.Misc.UltraButton
	Friend WithEvents ServerCheckbox As Infragistics.Win.UltraWinEditors.UltraCheckEditor
	Friend WithEvents UltraLabel54 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents SMTPServerBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents UltraLabel56 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents EmailPasswordBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents UltraLabel55 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents EmailAccountNameBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents UltraGroupBox25 As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents MyEmailAddressBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents UltraLabel57 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents ActivityRichTextBox As System.Windows.Forms.RichTextBox
	Friend WithEvents SetupRichTextBox As System.Windows.Forms.RichTextBox
	Friend WithEvents MembershipRichTextBox As System.Windows.Forms.RichTextBox
	Friend WithEvents UltraTabPageControl29 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents StartHereRichTextBox As System.Windows.Forms.RichTextBox
	Friend WithEvents AmountTo As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	Friend WithEvents AmountFrom As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents RichTextBox3 As System.Windows.Forms.RichTextBox
    Friend WithEvents UltraTabPageControl30 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RelationshipSelectCombo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents NameLabelNumberBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents LookupNameTypeBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents NameTypeBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel58 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents EmailAttachmentCheckbox As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents LabelNumberBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
#End Region

    ''' <summary>
    ''' Each the-prefixed field refers to a helper object for one kind of record, and the DataSet
    ''' fields declared beside it hold data for that kind. All of them start as Nothing, so any
    ''' method that uses one has to run after the code that assigns it.
    ''' </summary>
    Private theCategory As Category
	''' <summary>
	''' When several names share one trailing As clause, each takes that type, so all four are
	''' DataSet references. None is created here, so each stays Nothing until assigned.
	''' </summary>
	Private CategoryDS, CategoryOnlyUpdateableDS, CategoryTypeOnlyUpdateableDS, MemberCategoryDS As DataSet
	Private theParticipation As Participation
	Private ParticipationDS, ParticipationUpdateableDS As DataSet
	''' <summary>
	''' theName is a MARSName object, whereas myName below is a DataSet and myNameTable a DataTable.
	''' The similar names hide different types, and these fields cannot stand in for one another.
	''' </summary>
	Private theName As MARSName
	Private myName As DataSet
	Private myNameTable As DataTable
	Private theActivity As Activity
	Private ActivityDS As DataSet
	''' <summary>
	''' ActivityDS and myActivityDS are two separate DataSet references, and nothing in their
	''' declarations ties one to the other or to myActivityTable.
	''' </summary>
	Private myActivityDS As DataSet
	Private myActivityTable As DataTable
	Private LookupNameDS, NoteDS, AssociateDS As DataSet
	Private theUser As Users
	Private UsersDS, AccountDS As DataSet
	Private theAccount As Account
	Private theRelationship As Relationship
	''' <summary>
	''' All five names, SuspectedDupsDS included, are DataSet references from the shared trailing As
	''' clause, and each is Nothing until assigned.
	''' </summary>
	Private RelationshipDS, LookupDS, ExportDS, ReportDS, SuspectedDupsDS As DataSet
	''' <summary>
	''' Among the state fields this is the only Public one, so code outside the class can read or
	''' replace the LocalSetting instance. Every other state field is Private, and the controls are
	''' Friend.
	''' </summary>
	Public theLocalSetting As LocalSetting
	Private theNotes As Notes
	Private NotesDS, AssociatesDS, MembershipNameDS As DataSet
	Private theErrorLog As ErrorLog

	'Global Form Variables
	''' <summary>
	''' Both names take the trailing String type, so gAutoLogon is a String and not a Boolean. Code
	''' that tests it must compare text, and it is Nothing until assigned.
	''' </summary>
	Private gPrinterName, gAutoLogon As String
	''' <summary>
	''' As a Boolean field it starts False, so any test of it reads False until code sets it.
	''' </summary>
	Private gSettingsLoaded As Boolean
	''' <summary>
	''' Both strings start as Nothing. VB's = operator treats Nothing like empty text, so
	''' comparisons against them work before any assignment. Calling a member on them instead, for
	''' example Length, throws NullReferenceException until they are set.
	''' </summary>
	Private gLastLookupType, gPreviousLookupType As String
	''' <summary>
	''' It starts at 0. With VB's default overflow checking, incrementing it past 2,147,483,647
	''' raises OverflowException instead of wrapping.
	''' </summary>
	Private gLookupCount As Integer
	Private gActivityMode As String
	''' <summary>
	''' gSQLHaving and gSqlOrderBy are plain strings with no default text. VB's &amp; operator
	''' treats Nothing as empty, so concatenating either one before it is set adds nothing to the
	''' result.
	''' </summary>
	Private gSQLHaving As String
	''' <summary>
	''' This Boolean starts False, like the other Boolean state fields here.
	''' </summary>
	Private gReportMatchTable As Boolean
	''' <summary>
	''' gReportDescription and gSuspectedDuplicateReportDescription are separate strings. Setting
	''' one does not change the other, and both are Nothing until assigned.
	''' </summary>
	Private gReportDescription As String
	Private gSuspectedDuplicateReportDescription As String
    Private gSqlOrderBy As String
    ''' <summary>
    ''' All seven flags take the trailing Boolean type and start False, so every one of them reads
    ''' False until code sets it.
    ''' </summary>
    Private LookupNames, LookupAll, NameView, NameEdit, ActivityView, ActivityEdit, Setup As Boolean  'permissions
    ''' <summary>
    ''' This field is not declared WithEvents, so Handles clauses cannot bind to its events, and it
    ''' stays Nothing until an instance is assigned.
    ''' </summary>
    Private sqlpop1 As sqlpopnet.sqlpop  ' auto complete for textbox control.
End Class
