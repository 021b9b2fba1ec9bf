Imports sqlpopnet
Imports System.Data.SqlClient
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
    ''' Checks that a lookup and a report are chosen, builds ReportDS if needed, then opens the
    ''' chosen report in its own window. Errors are logged, not raised.
    ''' </summary>
    Private Sub PreviewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewButton.Click
        Dim sqlstatement1 As String
        Dim sqlstatementT As String

        Try


            If gLookupCount < 1 Then
                MsgBox("There is nothing to print", MsgBoxStyle.Information, "Report Preview")
                Exit Sub
            End If

            If ReportCombo.Value = "" Then
                MsgBox("After Lookup, select a report from the list and then click the Preview button", MsgBoxStyle.Information, "Report Preview")
                Exit Sub
            End If

            ' Refresh forces a repaint now. The handler holds the UI thread while the query runs,
            ' so the label would not paint otherwise.
            LookupResultsLabel.Text = "Preparing report, please wait..."
            LookupResultsLabel.Refresh()

            sqlstatementT = ""
            Select Case gLastLookupType
                Case "A"
                    ' Lookup for Activity
                    sqlstatementT = "SELECT Activity.*, Name.*, AccountNumber.Description AS AccountDescription, Participation.Description AS ParticipationDescription, CategoryType.Description AS ActivityTypeDescription, Category.Description as CategoryDescription, Category.StartDate, Category.MaximumCapacity, Category.Comments FROM ((((Activity LEFT JOIN AccountNumber ON Activity.AccountNumber = AccountNumber.AccountNumber) LEFT JOIN Name ON Activity.NameKey = Name.NameID) LEFT JOIN Category ON Activity.ActivityCategory = Category.Category) LEFT JOIN Participation ON Activity.Participation = Participation.Participation) LEFT JOIN CategoryType ON Category.CategoryType = CategoryType.CategoryType "
                    sqlstatementT = sqlstatementT & sqlpop1.SQLWhere & gSqlOrderBy
            End Select

            ' Name reports add the membership category description to each name row.
            sqlstatement1 = "Select Name.*, Category.Description as MembershipDescription  FROM Name LEFT JOIN Category ON Name.MembershipCategory = Category.Category"


            ' Only the first preview after a lookup queries the data. Later report choices reuse
            ' ReportDS.
            If gReportMatchTable = False Then
                Select Case gLastLookupType
                    Case "N"
                        ReportDS = theName.GetMatchingSearchRecordsDS(LookupDS, sqlstatement1, "NameID", "ID", "Name")
                    Case "A"
                        ReportDS = theName.SearchNames(sqlstatementT)
                End Select
                gReportMatchTable = True

            End If

            LookupResultsLabel.Text = "Preparing report..."
            LookupResultsLabel.Refresh()

            ' The combo's value must match one of these keys exactly. An unknown key is only
            ' logged and no window opens.
            Select Case ReportCombo.Value.ToString
                Case "AddressList"
                    DoTheReport(New AddressList)

                Case "NameZipSummary"
                    DoTheReport(New NameZipSummary)

                Case "MembershipSummary"
                    DoTheReport(New MembershipSummary)

                Case "NameReport"
                    ' The name report takes its main rows from ReportDS, but its subreports read
                    ' from theName, theActivity and theNotes.
                    DoNameReport(ReportDS)

                ' The first flag picks first name (True) or last name (False). The second adds the
                ' address (True). For example, (False, True) is "Similar Last Name and Address".
                ' The call takes no lookup data.
                Case "SuspectedDuplicatesFA"
                    Dim dupsReport As New SuspectedDuplicates
                    SuspectedDupsDS = theName.SuspectedDuplicates(True, True)
                    gSuspectedDuplicateReportDescription = "Similar First Name and Address"
                    DoTheSuspectReport(dupsReport)

                Case "SuspectedDuplicatesLA"
                    Dim dupsReport As New SuspectedDuplicates
                    SuspectedDupsDS = theName.SuspectedDuplicates(False, True)
                    gSuspectedDuplicateReportDescription = "Similar Last Name and Address"
                    DoTheSuspectReport(dupsReport)

                Case "SuspectedDuplicatesF"
                    Dim dupsReport As New SuspectedDuplicates
                    SuspectedDupsDS = theName.SuspectedDuplicates(True, False)
                    gSuspectedDuplicateReportDescription = "Similar First Name"
                    DoTheSuspectReport(dupsReport)

                Case "SuspectedDuplicatesL"
                    Dim dupsReport As New SuspectedDuplicates
                    SuspectedDupsDS = theName.SuspectedDuplicates(False, False)
                    gSuspectedDuplicateReportDescription = "Similar Last Name"
                    DoTheSuspectReport(dupsReport)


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

                Case Else
                    Utility.PostErrorLog("MN960", "Unknown report: " & ReportCombo.Value, "MainForm", "PreviewButton_click")

            End Select


        Catch ex As Exception
            Utility.PostErrorLog("M944", "Unable to prepare report preview: " & ex.Message, "MainForm", "PreviewButton")
        End Try
    End Sub

    ''' <summary>
    ''' Same as DoTheReport, but with the suspected-duplicates data and description.
    ''' </summary>
    Private Sub DoTheSuspectReport(ByVal myreport As CrystalDecisions.CrystalReports.Engine.ReportClass)

        Try


            LookupResultsLabel.Text = "Opening report..."
            LookupResultsLabel.Refresh()

            myreport.SetDataSource(SuspectedDupsDS)
            ' The value is placed between double quotes in a "formula =" expression, so it must
            ' not contain a double quote.
            myreport.DataDefinition.FormulaFields("OrganizationName").Text = "formula = """ & theLocalSetting.OrgName & """"
            myreport.DataDefinition.FormulaFields("ReportDescription").Text = "formula = """ & gSuspectedDuplicateReportDescription & """"
            ' This fixed text also appears in the grid print footer. Keep both the same.
            myreport.DataDefinition.FormulaFields("MARSVersion").Text = "formula = ""MARS 3.19"""

            Dim aForm As New ReportForm

            ' Each report gets its own non-modal window, so several previews can stay open at
            ' once.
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
    ''' <summary>
    ''' Requires ReportDS to hold the tables the given report was designed against.
    ''' </summary>
    Private Sub DoTheReport(ByVal myreport As CrystalDecisions.CrystalReports.Engine.ReportClass)


        Try
            LookupResultsLabel.Text = "Opening report..."
            LookupResultsLabel.Refresh()

            myreport.SetDataSource(ReportDS)
            myreport.DataDefinition.FormulaFields("OrganizationName").Text = "formula = """ & theLocalSetting.OrgName & """"
            myreport.DataDefinition.FormulaFields("ReportDescription").Text = "formula = """ & gReportDescription & """"
            myreport.DataDefinition.FormulaFields("MARSVersion").Text = "formula = ""MARS 3.19"""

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

    ''' <summary>
    ''' Moves the progress bar through five steps, one per data source bound plus the display.
    ''' </summary>
    Private Sub DoNameReport(ByRef NameDS As DataSet)
        Dim nvForm As ReportForm

        Try
            LookupResultsLabel.Text = "Opening report..."
            LookupResultsLabel.Refresh()

            ' Maximum must stay equal to the number of Value steps below.
            LookupProgressBar.Minimum = 0
            LookupProgressBar.Maximum = 5

            Dim myreport As New NameReport
            Dim mySubReport As CrystalDecisions.CrystalReports.Engine.ReportDocument

            myreport.SetDataSource(NameDS)
            myreport.DataDefinition.FormulaFields("OrganizationName").Text = "formula = """ & theLocalSetting.OrgName & """"
            myreport.DataDefinition.FormulaFields("ReportDescription").Text = "formula = """ & gReportDescription & """"
            myreport.DataDefinition.FormulaFields("MARSVersion").Text = "formula = ""MARS 3.19"""

            LookupProgressBar.Value = 1
            LookupProgressBar.Refresh()

            ' Subreport names must match those defined inside NameReport, or OpenSubreport fails
            ' and the error is logged.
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

    ''' <summary>
    ''' Reports on the record currently open, with associates, activities and notes limited to
    ''' gNameID.
    ''' </summary>
    Private Sub NameReportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameReportButton.Click

        Try

            ' 0 means no record is open.
            If 0 = gNameID Then
                Exit Sub
            End If

            ' Runs before myName is copied, so the report includes whatever it changes.
            UpdateName()

            Dim myreport As New NameReport
            Dim mySubReport As CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim nvForm As ReportForm
            Dim myReportDescription As String = ""
            Dim myds As DataSet

            'Make sure the list has the non-formatted data.
            myds = myName.Copy
            myds.Tables(0).TableName = "Name"

            myreport.SetDataSource(myds)
            myreport.DataDefinition.FormulaFields("OrganizationName").Text = "formula = """ & theLocalSetting.OrgName & """"
            myreport.DataDefinition.FormulaFields("ReportDescription").Text = "formula = """ & myReportDescription & """"
            myreport.DataDefinition.FormulaFields("MARSVersion").Text = "formula = ""MARS 3.19"""

            mySubReport = myreport.OpenSubreport("AssociatesSubreport")
            ' Unlike the lookup name report, each subreport is queried for this one record.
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
    ''' The caller must set UltraGridPrintDocument1.Grid first. The print document is shared, so
    ''' every call overwrites its header, footer and page settings.
    ''' </summary>
    Private Sub PrintTheGrid(ByVal HeaderDescription As String)
        ' Now is turned into text at this call, so the footer shows when the preview was opened.
        UltraGridPrintDocument1.Footer.TextLeft = Now
        UltraGridPrintDocument1.Footer.TextCenter = "MARS 3.19"
        ' "[Page #]" is replaced with the page number on each printed page.
        UltraGridPrintDocument1.Footer.TextRight = "Page [Page #]"
        UltraGridPrintDocument1.Header.TextLeft = theLocalSetting.OrgName
        UltraGridPrintDocument1.Header.TextRight = HeaderDescription
        UltraGridPrintDocument1.RowProperties = RowPropertyCategories.Appearances
        UltraGridPrintDocument1.DefaultPageSettings.Landscape = True
        UltraPrintPreviewDialog1.Document = UltraGridPrintDocument1
        UltraPrintPreviewDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Each setup print button points the shared document at one grid and passes the header title.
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
