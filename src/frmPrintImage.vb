' Shows a contrast-adjusted preview of frmMain.Monitor's image and prints it. The trackbar sets a
' scale factor. Each preview paint builds a color matrix from that factor into the shared field
' cm. Printing reuses whatever matrix the last paint left in cm.
Imports System.Drawing.Imaging
Public Class frmPrintImage
    Dim cFactor As Single = 1.0
    Dim wid As Integer = 0
    Dim hgt As Integer = 0
    Private imageAttr As New ImageAttributes()
    Private cm As ColorMatrix
    Private Sub frmPrintImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtContrast.Text = "1.00"
    End Sub

    Private Sub trkContrast_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkContrast.Scroll
        ' The trackbar value is scaled by 1/100, so a value of 150 gives a factor of 1.50.
        cFactor = trkContrast.Value * 0.01F
        txtContrast.Text = cFactor.ToString("0.00")
        picResult.Invalidate()
    End Sub
    Private Sub picResult_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picResult.Paint
        ' This local shadows the field of the same name and is disposed after drawing. The field
        ' is left for printing.
        Dim imageAttr As New ImageAttributes()
        ' The diagonal multiplies red, green and blue by cFactor and keeps alpha. The last row
        ' adds 0.002 to each color channel.
        cm = New ColorMatrix(New Single()() _
            {New Single() {cFactor, 0, 0, 0, 0}, _
            New Single() {0, cFactor, 0, 0, 0}, _
            New Single() {0, 0, cFactor, 0, 0}, _
            New Single() {0, 0, 0, 1, 0}, _
            New Single() {0.002, 0.002, 0.002, 0, 1}})

        imageAttr.SetColorMatrix(cm)
        ' The whole Monitor image is drawn into the bounds of picResult's image, so it is scaled
        ' to that size.
        Dim rect As Rectangle = Rectangle.Round(picResult.Image.GetBounds(GraphicsUnit.Pixel))
        wid = frmMain.Monitor.Image.Width
        hgt = frmMain.Monitor.Image.Height
        e.Graphics.DrawImage(frmMain.Monitor.Image, rect, 0, 0, wid, hgt, GraphicsUnit.Pixel, imageAttr)
        imageAttr.Dispose()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintDocument.Print()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        picSource.Dispose()
        picResult.Dispose()
        Me.Close()
    End Sub
    Private Sub PrintDocument_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage

        Dim margins As New Printing.Margins(0, 0, 0, 0)
        PrintDocument.DefaultPageSettings.Margins = margins

        ' This uses the matrix from the most recent preview paint, not one rebuilt from cFactor.
        imageAttr.SetColorMatrix(cm)
        Dim rect As Rectangle = Rectangle.Round(picSource.Image.GetBounds(GraphicsUnit.Pixel))
        wid = picResult.Image.Width
        hgt = picResult.Image.Height
        e.Graphics.DrawImage(picSource.Image, rect, 0, 0, wid, hgt, GraphicsUnit.Pixel, imageAttr)

    End Sub
End Class
