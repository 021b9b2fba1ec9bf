' Stand-in for the Crystal Reports WinForms viewer (CrystalDecisions.Windows.Forms): the
' CrystalReportViewer control and its PageView child, which holds a tab control whose first page
' shows the report. No layout is rendered: the page lists plainly what the report was given: its
' name, its formula-field texts, the rows of its data source's tables in read-only grids, and the
' same for each subreport.
Imports System.Data
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly _PageView As New PageView
        Private _ReportSource As Object

        Public Sub New()
            _PageView.Dock = DockStyle.Fill
            Controls.Add(_PageView)
        End Sub

        ''' <summary>The report to show; the page is rebuilt from it on each assignment.</summary>
        Public Property ReportSource() As Object
            Get
                Return _ReportSource
            End Get
            Set(ByVal value As Object)
                _ReportSource = value
                _PageView.ShowReport(TryCast(value, ReportDocument))
            End Set
        End Property

        ''' <summary>A percentage (1 and 2, page width and whole page, keep the size).</summary>
        Public Sub Zoom(ByVal zoomLevel As Integer)
            If zoomLevel > 2 Then _PageView.Font = New Font(Font.FontFamily, Font.Size * zoomLevel / 100.0F)
        End Sub

        ' Kept as set; there is no group tree, drill-down or selection to apply them to.
        Public Property DisplayGroupTree() As Boolean = True
        Public Property ActiveViewIndex() As Integer = -1
        Public Property EnableDrillDown() As Boolean = True
        Public Property SelectionFormula() As String = ""
        Public Property ViewTimeSelectionFormula() As String = ""

    End Class

    ''' <summary>The viewer's page area: a tab control whose first tab holds the report.</summary>
    Public Class PageView
        Inherits Control

        Private ReadOnly _Tabs As New TabControl
        Private ReadOnly _Content As New FlowLayoutPanel

        Public Sub New()
            _Content.Dock = DockStyle.Fill
            _Content.FlowDirection = FlowDirection.TopDown
            _Content.WrapContents = False
            _Content.AutoScroll = True
            AddHandler _Content.Resize, AddressOf FitWidths
            Dim mainPage As New TabPage("Main Report")
            mainPage.Controls.Add(_Content)
            _Tabs.TabPages.Add(mainPage)
            _Tabs.Dock = DockStyle.Fill
            Controls.Add(_Tabs)
        End Sub

        Friend Sub ShowReport(ByVal report As ReportDocument)
            _Content.Controls.Clear()
            If report IsNot Nothing Then AddReport(report, True)
            FitWidths(Nothing, EventArgs.Empty)
        End Sub

        Private Sub AddReport(ByVal report As ReportDocument, ByVal isMain As Boolean)
            Dim title As New Label
            title.AutoSize = True
            title.UseMnemonic = False
            title.Text = IO.Path.GetFileNameWithoutExtension(report.ResourceName)
            title.Font = New Font(Font.FontFamily, Font.Size * If(isMain, 1.5F, 1.2F), FontStyle.Bold)
            _Content.Controls.Add(title)

            For Each field As FormulaFieldDefinition In report.DataDefinition.FormulaFields.Fields
                Dim line As New Label
                line.AutoSize = True
                line.UseMnemonic = False
                line.Text = field.Name & ": " & FormulaValue(field.Text)
                _Content.Controls.Add(line)
            Next

            If report.DataSource IsNot Nothing Then
                For Each table As DataTable In report.DataSource.Tables
                    AddTable(table)
                Next
            End If

            For Each subreport As ReportDocument In report.Subreports
                AddReport(subreport, False)
            Next
        End Sub

        ''' <summary>A formula of one string literal (formula = "text") shows its text, any other as written.</summary>
        Private Shared Function FormulaValue(ByVal formula As String) As String
            Dim literal As Match = Regex.Match(formula, "^\s*formula\s*=\s*""((?:[^""]|"""")*)""\s*$", RegexOptions.IgnoreCase)
            If literal.Success Then Return literal.Groups(1).Value.Replace("""""", """")
            Return formula
        End Function

        Private Sub AddTable(ByVal table As DataTable)
            Dim caption As New Label
            caption.AutoSize = True
            caption.UseMnemonic = False
            caption.Text = table.TableName & " (" & table.Rows.Count & " rows)"
            _Content.Controls.Add(caption)

            Dim grid As New DataGridView
            grid.ReadOnly = True
            grid.AllowUserToAddRows = False
            grid.AllowUserToDeleteRows = False
            grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
            grid.Height = Math.Min(grid.ColumnHeadersHeight + (table.Rows.Count + 1) * grid.RowTemplate.Height, 320)
            grid.DataSource = table
            AddHandler grid.CellFormatting, AddressOf ShowAmpersands
            _Content.Controls.Add(grid)
        End Sub

        ''' <summary>Mono's grid reads "&" in a cell's text as a mnemonic; doubled, it shows as stored.</summary>
        Private Shared Sub ShowAmpersands(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
            If TypeOf e.Value Is String Then e.Value = CStr(e.Value).Replace("&", "&&")
        End Sub

        Private Sub FitWidths(ByVal sender As Object, ByVal e As EventArgs)
            For Each child As Control In _Content.Controls
                If TypeOf child Is DataGridView Then child.Width = Math.Max(_Content.ClientSize.Width - 25, 100)
            Next
        End Sub

    End Class

End Namespace
