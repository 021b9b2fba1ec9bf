Module FormUtilities
    Dim PicForm As PictureBox
    Dim myRectangle As RectangleF
    Dim blnFirstTimeThrough As Boolean = True
    Friend WithEvents UltraPD As Infragistics.Win.Printing.UltraPrintDocument

    ''' <summary>
    ''' Runs only once, so the landscape setting and image rectangle come from the default page
    ''' settings at the first print.
    ''' </summary>
    Private Sub InitializeUltraFormForPrinting()
        Dim MyTop As Integer
        Dim MyLeft As Integer
        Dim MyWidth As Integer
        Dim MyHeight As Integer
        'Set up the Ultra Print Document object
        UltraPD = New Infragistics.Win.Printing.UltraPrintDocument()
        '
        ' Default is portrait - put this form into landscape mode, to match screen resolution/width.
        ' So tell the document to use landscape mode.
        UltraPD.DefaultPageSettings.Landscape = True
        '
        MyTop = UltraPD.DefaultPageSettings.Margins.Left
        MyLeft = UltraPD.DefaultPageSettings.Margins.Top
        MyWidth = UltraPD.DefaultPageSettings.PaperSize.Width - UltraPD.DefaultPageSettings.Margins.Top - UltraPD.DefaultPageSettings.Margins.Bottom
        MyHeight = UltraPD.DefaultPageSettings.PaperSize.Height - UltraPD.DefaultPageSettings.Margins.Left - UltraPD.DefaultPageSettings.Margins.Right
        myRectangle = New RectangleF(MyTop, MyLeft, MyHeight, MyWidth - 30)
        ' Initialize a picture box to put my image in
        PicForm = New PictureBox
        UltraPD.Footer.TextLeft = Date.Now.ToShortDateString & " " & Date.Now.ToShortTimeString
    End Sub

    Sub PrintUltraForm(ByVal TheForm As System.Windows.Forms.Form)
        If blnFirstTimeThrough = True Then
            InitializeUltraFormForPrinting()
            blnFirstTimeThrough = False
        End If
        ' Grab the form currently on active window.
        SendKeys.SendWait("%{PRTSC}")
        ' Copy the form image to the picture box
        PicForm.Image = CType(Clipboard.GetDataObject.GetData(DataFormats.Bitmap), Bitmap)
    End Sub
    Private Sub UltraPD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles UltraPD.PrintPage
        ' The footer timestamp is refreshed when each page prints, not only at setup.
        UltraPD.Footer.TextLeft = Date.Now.ToShortDateString & " " & Date.Now.ToShortTimeString
        '
        e.Graphics.DrawImage(PicForm.Image, myRectangle)
        ' The whole screenshot is scaled into one rectangle, so output is always one page.
        e.HasMorePages = False
    End Sub
End Module
