' Stand-in for the Infragistics WinForms printing components: the print document with header and
' footer and the print preview dialog (Infragistics.Win.Printing), and the grid's print document
' (Infragistics.Win.UltraWinGrid). Built on the plain WinForms PrintDocument and PrintPreviewDialog;
' only the members MARS calls.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Infragistics.Win.Printing

    ''' <summary>
    ''' Draws one line of text in a box, cut to the box's width, as a filled outline of its letters: Mono's
    ''' printer graphics place DrawString text at a scale of their own (points where the page counts
    ''' hundredths of an inch), while outlines are placed like lines and boxes.
    ''' </summary>
    Friend Module PrintText
        Friend Sub DrawText(ByVal g As Graphics, ByVal text As String, ByVal font As Font, ByVal box As RectangleF, ByVal align As StringAlignment)
            Dim em As Single = font.SizeInPoints / 72 * UnitsPerInch(g)
            Dim shown As String = text
            Using path As New GraphicsPath
                Do
                    path.Reset()
                    If shown <> "" Then path.AddString(shown, font.FontFamily, font.Style, em, PointF.Empty, StringFormat.GenericTypographic)
                    If shown = "" OrElse path.GetBounds().Right <= box.Width Then Exit Do
                    shown = shown.Substring(0, shown.Length - 1)
                Loop
                Dim width As Single = If(shown = "", 0, path.GetBounds().Right)
                Dim height As Single = em * font.FontFamily.GetLineSpacing(font.Style) / font.FontFamily.GetEmHeight(font.Style)
                Dim x As Single = If(align = StringAlignment.Near, box.Left, If(align = StringAlignment.Center, box.Left + (box.Width - width) / 2, box.Right - width))
                Using place As New Matrix
                    place.Translate(x, box.Top + (box.Height - height) / 2)
                    path.Transform(place)
                End Using
                g.FillPath(Brushes.Black, path)
            End Using
        End Sub

        Private Function UnitsPerInch(ByVal g As Graphics) As Single
            Return If(g.PageUnit = GraphicsUnit.Display, 100, g.DpiY)
        End Function
    End Module

    ''' <summary>A page's header, footer or page area: texts at the left, centre and right, and their look.</summary>
    Public Class PageSection
        Public Property TextLeft() As String = ""
        Public Property TextCenter() As String = ""
        Public Property TextRight() As String = ""
        Public Property Appearance() As Appearance
        Public Property BorderStyle() As UIElementBorderStyle
    End Class

    ''' <summary>
    ''' A print document that draws the header texts above the page's margin and the footer texts
    ''' below it ("[Page #]" becomes the page number), then raises PrintPage for the page's body.
    ''' </summary>
    Public Class UltraPrintDocument
        Inherits PrintDocument

        Private _pageNumber As Integer

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property Header() As New PageSection
        Public ReadOnly Property Footer() As New PageSection
        Public ReadOnly Property Page() As New PageSection

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            _pageNumber = 0
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            _pageNumber += 1
            Dim m As Rectangle = e.MarginBounds
            If Page.BorderStyle <> UIElementBorderStyle.None AndAlso Page.BorderStyle <> UIElementBorderStyle.Default Then
                e.Graphics.DrawRectangle(Pens.Black, m)
            End If
            DrawSection(e.Graphics, Header, m, True)
            DrawSection(e.Graphics, Footer, m, False)
            MyBase.OnPrintPage(e)
        End Sub

        Private Sub DrawSection(ByVal g As Graphics, ByVal section As PageSection, ByVal m As Rectangle, ByVal above As Boolean)
            Dim baseFont As Font = Control.DefaultFont
            Dim font As Font = If(section.Appearance IsNot Nothing, section.Appearance.FontFor(baseFont), Nothing)
            If font Is Nothing Then font = baseFont
            Dim h As Single = font.GetHeight(g) + 4
            Dim area As New RectangleF(m.Left, If(above, m.Top - h - 4, m.Bottom + 4), m.Width, h)
            Dim texts() As String = {section.TextLeft, section.TextCenter, section.TextRight}
            Dim aligns() As StringAlignment = {StringAlignment.Near, StringAlignment.Center, StringAlignment.Far}
            For i As Integer = 0 To 2
                If texts(i) <> "" Then
                    DrawText(g, texts(i).Replace("[Page #]", _pageNumber.ToString()), font, area, aligns(i))
                End If
            Next
        End Sub
    End Class

    ''' <summary>The WinForms print preview dialog, whose print button prints the document.</summary>
    Public Class UltraPrintPreviewDialog
        Inherits PrintPreviewDialog

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>Mono's dialog has a toolbar whose print button (tag 0) only writes a line; here it prints.</summary>
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            For Each c As Control In Controls
                Dim bar As ToolBar = TryCast(c, ToolBar)
                If bar Is Nothing Then Continue For
                RemoveHandler bar.ButtonClick, AddressOf ToolBarButtonClick
                AddHandler bar.ButtonClick, AddressOf ToolBarButtonClick
            Next
        End Sub

        Private Sub ToolBarButtonClick(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
            If Not (TypeOf e.Button.Tag Is Integer AndAlso CInt(e.Button.Tag) = 0 AndAlso Document IsNot Nothing) Then Return
            ' The preview leaves its own controller on the document; printing needs the printer's.
            Dim preview As PrintController = Document.PrintController
            Document.PrintController = New StandardPrintController
            Try
                Document.Print()
            Finally
                Document.PrintController = preview
            End Try
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>
    ''' Prints the rows of Grid as a table: the visible columns in their order, their captions at the
    ''' top of each page, the cells as the grid shows them, as many pages as the rows need; with the
    ''' header and footer of its base.
    ''' </summary>
    Public Class UltraGridPrintDocument
        Inherits Printing.UltraPrintDocument

        Private _columns As List(Of DataGridViewColumn)
        Private _rows As List(Of String())
        Private _nextRow As Integer

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property Grid() As UltraGrid
        Public Property RowProperties() As RowPropertyCategories

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            _columns = New List(Of DataGridViewColumn)
            _rows = New List(Of String())
            _nextRow = 0
            If Grid Is Nothing Then Return
            Dim view As DataGridView = Grid.View
            view.EndEdit()
            For Each c As DataGridViewColumn In view.Columns
                If c.Visible Then _columns.Add(c)
            Next
            _columns.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
            For Each r As DataGridViewRow In view.Rows
                If r.IsNewRow Then Continue For
                Dim texts(_columns.Count - 1) As String
                For i As Integer = 0 To _columns.Count - 1
                    Dim v As Object = r.Cells(_columns(i).Index).FormattedValue
                    If TypeOf v Is Boolean Then
                        texts(i) = If(CBool(v), "X", "")
                    ElseIf TypeOf v Is CheckState Then
                        texts(i) = If(CType(v, CheckState) = CheckState.Checked, "X", "")
                    Else
                        texts(i) = If(v Is Nothing, "", v.ToString())
                    End If
                Next
                _rows.Add(texts)
            Next
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            e.HasMorePages = False
            If _columns Is Nothing OrElse _columns.Count = 0 Then Return
            Dim g As Graphics = e.Graphics
            Dim m As Rectangle = e.MarginBounds
            Dim font As Font = Grid.Font
            Dim lineHeight As Single = font.GetHeight(g) + 6
            Dim total As Integer = 0
            For Each c As DataGridViewColumn In _columns
                total += c.Width
            Next
            Dim scale As Single = If(total > m.Width, CSng(m.Width / total), 1.0F)
            Dim y As Single = m.Top
            Using bold As New Font(font, FontStyle.Bold)
                Dim headers(_columns.Count - 1) As String
                For i As Integer = 0 To _columns.Count - 1
                    headers(i) = _columns(i).HeaderText.Replace(vbCrLf, " ")
                Next
                g.FillRectangle(Brushes.LightGray, m.Left, y, total * scale, lineHeight)
                DrawLine(g, headers, bold, m.Left, y, lineHeight, scale)
                y += lineHeight
                Do While _nextRow < _rows.Count AndAlso y + lineHeight <= m.Bottom
                    DrawLine(g, _rows(_nextRow), font, m.Left, y, lineHeight, scale)
                    y += lineHeight
                    _nextRow += 1
                Loop
            End Using
            e.HasMorePages = _nextRow < _rows.Count
        End Sub

        Private Sub DrawLine(ByVal g As Graphics, ByVal texts() As String, ByVal font As Font, ByVal left As Single, ByVal y As Single, ByVal height As Single, ByVal scale As Single)
            Dim x As Single = left
            For i As Integer = 0 To _columns.Count - 1
                Dim w As Single = _columns(i).Width * scale
                g.DrawRectangle(Pens.Gray, x, y, w, height)
                Printing.PrintText.DrawText(g, texts(i), font, New RectangleF(x + 2, y, w - 4, height), StringAlignment.Near)
                x += w
            Next
        End Sub
    End Class

End Namespace
