Imports System.Drawing.Printing

Public Class PrintForm
    Private form As Form
    Private image As Bitmap
    Private WithEvents document As New PrintDocument

    Public Enum PrintMode_ENUM
        FitToPage
    End Enum

    Public Sub New(ByVal f As Form)
        form = f
    End Sub

    ' Shows a print preview of the window's image. fullWindow True takes the whole window with its
    ' title bar and borders, False only its client area. settings is the PrinterSettings of the
    ' printer to use; Nothing takes the default printer.
    Public Sub PrintPreview(ByVal fullWindow As Boolean, ByVal mode As PrintMode_ENUM, ByVal documentName As String, ByVal settings As Object)
        ' The image is taken from the screen, where the window is drawn with all its controls.
        Dim area As Rectangle = form.Bounds
        If Not fullWindow Then area = form.RectangleToScreen(form.ClientRectangle)
        image = New Bitmap(area.Width, area.Height)
        Dim g As Graphics = Graphics.FromImage(image)
        g.CopyFromScreen(area.Location, Point.Empty, area.Size)
        g.Dispose()
        document.DocumentName = documentName
        If settings IsNot Nothing Then document.PrinterSettings = settings
        Dim preview As New PrintPreviewDialog
        preview.Document = document
        preview.ShowDialog()
        preview.Dispose()
        image.Dispose()
    End Sub

    Private Sub document_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles document.PrintPage
        ' FitToPage: the whole image, scaled to the margins with its proportions kept.
        Dim scale As Single = Math.Min(e.MarginBounds.Width / image.Width, e.MarginBounds.Height / image.Height)
        e.Graphics.DrawImage(image, e.MarginBounds.X, e.MarginBounds.Y, image.Width * scale, image.Height * scale)
    End Sub
End Class
