Imports System.Drawing
Imports System.Globalization
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Checks the About box, the QSL print window and the period dialog. Dialog is given a handler
''' before the window opens; the handler fills the window and presses its button. AskPeriod wraps
''' this for the period dialog, whose Tag tells Ok from Cancel and whose dates land in
''' Glob.StartPeriod and Glob.EndPeriod.
''' </summary>
Public Class DialogTests
    Inherits Ui

    <Fact>
    Public Sub AboutShowsNameAndVersion()
        Run(Sub() Main.Show())
        Dim shown As String = Nothing
        Dialog = Sub(window)
                     Dim about As frmAbout = window
                     shown = about.lblProduct.Text & " " & about.lblVersion.Text
                     about.btnOk.PerformClick()
                 End Sub

        Run(Sub() Main.mnuAbout.PerformClick())

        ' This is the product name and a space, then the "Version " text and the four-part version
        ' that frmAbout_Load joins.
        Assert.Equal("eQSLShow Version 1.0.0.0", shown)
    End Sub

    <Fact>
    Public Sub PrintQslPreviewsAndPrintsWithContrast()
        StartWith(MakeCards("K1ABC_20240315_1420_20M_SSB.PNG"))
        Main.mnuPrintQsl.PerformClick()
        Dim print As frmPrintImage = Global.eQSLShow.My.MyProject.Forms.frmPrintImage

        print.trkContrast.Value = 150
        ' Setting Value does not raise Scroll, so OnScroll is called through reflection to make
        ' the window apply the contrast; 150 shows as 1.50.
        GetType(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(print.trkContrast, {EventArgs.Empty})
        Assert.Equal("1.50", print.txtContrast.Text)

        Dim preview As New Bitmap(print.picResult.Width, print.picResult.Height)
        print.picResult.DrawToBitmap(preview, New Rectangle(0, 0, preview.Width, preview.Height))
        ' The adjusted card is drawn at its own pixel size over the top left corner: (100, 50, 200)
        ' scaled by 1.5 plus 0.002, blue clipped at 255.
        Dim shade As Color = preview.GetPixel(5, 5)
        ' The margins allow rounding around 150 and 75.
        Assert.InRange(CInt(shade.R), 149, 152)
        Assert.InRange(CInt(shade.G), 74, 77)
        Assert.Equal(255, CInt(shade.B))

        ' PreviewPrintController keeps each printed page as an image, so the first page can be
        ' read at the same pixel.
        Dim pages As New Printing.PreviewPrintController
        print.PrintDocument.PrintController = pages
        print.btnPrint.PerformClick()
        Dim page As Bitmap = pages.GetPreviewPageInfo()(0).Image
        Assert.InRange(CInt(page.GetPixel(5, 5).R), 149, 152)
    End Sub

    ''' <summary>Fills the period dialog day first under a locale, Italian unless given, and presses Ok.</summary>
    Private Function AskPeriod(ByVal start As String, ByVal finish As String, Optional ByVal locale As String = "it-IT") As String
        Dialog = Sub(window)
                     Dim period As frmInputPeriod = window
                     period.mtbStartPeriod.Text = start
                     ' Nothing leaves the end field as the dialog set it, while an empty string
                     ' blanks it.
                     If finish IsNot Nothing Then period.mtbEndPeriod.Text = finish
                     period.btnOk.PerformClick()
                 End Sub
        ' The culture is changed on the current thread only while the dialog runs, and it is put
        ' back in Finally, so other tests keep theirs even when the dialog throws.
        Dim culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo(locale)
        Try
            Run(Sub() Global.eQSLShow.My.MyProject.Forms.frmInputPeriod.ShowDialog())
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
        Return Global.eQSLShow.My.MyProject.Forms.frmInputPeriod.Tag & " " & Glob.StartPeriod & "-" & Glob.EndPeriod
    End Function

    <Fact>
    Public Sub PeriodIsTurnedMonthFirstForEqsl()
        ' Under it-IT, "01/03/2024" is 1 March, sent on as 03/01/2024.
        Assert.Equal("Ok 03/01/2024-03/15/2024", AskPeriod("01/03/2024", "15/03/2024"))
        Assert.Equal("Start Period (dd/mm/yyyy):", Global.eQSLShow.My.MyProject.Forms.frmInputPeriod.lblStartPeriod.Text)
    End Sub

    <Fact>
    Public Sub PeriodBlanksAndReversedDates()
        Dim today As String = Now.ToString("MM\/dd\/yyyy")
        ' Two blanks give empty periods, a blank start becomes 01/01/1900 and a blank end becomes
        ' today. A start after the end cancels with empty periods and gives the only message of
        ' the four calls.
        Assert.Equal("Ok -", AskPeriod("", ""))
        Assert.Equal("Ok 01/01/1900-03/15/2024", AskPeriod("", "15/03/2024"))
        Assert.Equal("Ok 03/01/2024-" & today, AskPeriod("01/03/2024", ""))
        Assert.Equal("Cancel -", AskPeriod("15/03/2024", "01/03/2024"))
        Assert.Equal({"Attention start can not be greater than the end"}, Messages)
    End Sub

    <Fact>
    Public Sub PeriodIsReadDayFirstUnderAMonthFirstCulture()
        Dim today As String = Now.ToString("MM\/dd\/yyyy")
        ' The end field starts at today, day first.
        Assert.Equal("Ok 03/02/2024-" & today, AskPeriod("02/03/2024", Nothing, "en-US"))
        ' Dates are still read day first under en-US, so 02/03/2024 is 2 March and 01/04/2024 is 1
        ' April.
        Assert.Equal("Ok 03/02/2024-04/01/2024", AskPeriod("02/03/2024", "01/04/2024", "en-US"))
        Assert.Equal("Ok 03/02/2024-" & today, AskPeriod("02/03/2024", "", "en-US"))
    End Sub

    <Fact>
    Public Sub PeriodWithAnImpossibleDateIsReportedAndTheDialogStaysOpen()
        Dim open As Boolean = False
        Dialog = Sub(window)
                     Dim period As frmInputPeriod = window
                     ' Month 13 makes 01/13/2024 impossible when read day first. Cancel is pressed
                     ' in Finally so that ShowDialog returns even if Ok throws.
                     period.mtbStartPeriod.Text = "01/13/2024"
                     period.mtbEndPeriod.Text = "15/03/2024"
                     Try
                         period.btnOk.PerformClick()
                         open = period.Visible
                     Finally
                         period.btnCancel.PerformClick()
                     End Try
                 End Sub
        Run(Sub() Global.eQSLShow.My.MyProject.Forms.frmInputPeriod.ShowDialog())

        Assert.True(open)
        Assert.Equal({"Attention date not valid"}, Messages)
        Assert.Equal("Cancel", Global.eQSLShow.My.MyProject.Forms.frmInputPeriod.Tag)
    End Sub

End Class
