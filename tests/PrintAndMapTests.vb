Imports System.Drawing.Printing
Imports System.IO

Public Class PrintAndMapTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ' Runs check on each open form every 50 ms until it returns True.
    Private Sub WhenFormOpen(ByVal check As Func(Of Form, Boolean))
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' OpenForms is copied with ToList because check may close a form,
                               ' which would change the collection during the loop.
                               For Each d As Form In Application.OpenForms.Cast(Of Form).ToList
                                   ' The timer stops at the first form that check accepts, so it
                                   ' acts only once.
                                   If d.Visible AndAlso check(d) Then t.Stop() : t.Dispose() : Exit For
                               Next
                           End Sub
        t.Start()
    End Sub

    <Fact>
    Public Sub ImportLogFileListsEveryRecordAndMapsThoseWithAPosition()
        ' As Start Log on Marker 1 writes it: marker frequency, date, "---", then per record the
        ' level, latitude, longitude and "---". The second record was taken without a position.
        Dim f = StartProgram(Sub(work) File.WriteAllLines(Path.Combine(work, "drive.sfl"), {
            "433.920", "15/12/2025 10:00:00", "---",
            "-45.5", "38.70000", "-9.14000", "---",
            "-60.5", ".00000", ".00000", "---",
            "-70", "38.71000", "-9.15000", "---",
            "-80.5", "38.72000", "-9.16000", "---"}))
        OnUi(Sub()
                 ' The log import is pressed from TabPage7, which is selected first.
                 f.TabControl1.SelectedTab = f.TabPage7
                 WhenFormOpen(Function(d)
                                  If d.Text <> "Open" Then Return False
                                  ' Other forms return False so polling goes on. The Open dialog
                                  ' gets the path typed into its editable combo, and then its Open
                                  ' button is pressed.
                                  d.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Path.GetFullPath("drive.sfl")
                                  d.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                                  Return True
                              End Function)
                 f.Button53.PerformClick()
                 Assert.Equal("433.920 MHz", f.Label81.Text)
                 Assert.Equal(5, f.ListBox1.Items.Count)
                 ' Five items hold four records. The record without a position is kept in the list
                 ' with its zero coordinates and -60.5 level.
                 Assert.Equal("001   .00000   .00000      -60.5 dbm", f.ListBox1.Items(2))
             End Sub)
        Dim page = File.ReadAllText("map.html")
        Assert.Contains("https://maps.googleapis.com/maps/api/js", page)
        ' Splitting on the marker call and subtracting one counts its occurrences. The record
        ' without a position is not mapped, so the count is 3.
        Assert.Equal(3, page.Split({"new google.maps.Marker("}, StringSplitOptions.None).Length - 1)
        Assert.Contains("position: new google.maps.LatLng(38.7, -9.14), title: ""-45.5 dBm"", icon: ""256.png""", page)
        ' Titles are written with one decimal, so -70 appears as "-70.0". Each icon name is a
        ' three-digit file, such as 077.png, written beside the page.
        Assert.Contains("position: new google.maps.LatLng(38.71, -9.15), title: ""-70.0 dBm"", icon: ""077.png""", page)
        Assert.Contains("position: new google.maps.LatLng(38.72, -9.16), title: ""-80.5 dBm"", icon: ""000.png""", page)
        Assert.True(File.Exists("077.png"))
    End Sub

    <Fact>
    Public Sub PrintFormPreviewsTheWindowFittedToOnePage()
        Dim f = StartProgram()
        Dim pages As PreviewPageInfo() = Nothing, page As Bitmap = Nothing, name As String = ""
        Dim paper As PaperSize = Nothing, margins As Margins = Nothing
        OnUi(Sub()
                 ' With the window at the screen origin, screen points minus its Location become
                 ' window coordinates, title bar included.
                 f.Location = Point.Empty
                 WhenFormOpen(Function(d)
                                  Dim preview = TryCast(d, PrintPreviewDialog)
                                  If preview Is Nothing Then Return False
                                  pages = GetField(preview.PrintPreviewControl, "page_infos")
                                  ' page_infos stays Nothing until the preview has rendered, so
                                  ' the check keeps polling.
                                  If pages Is Nothing Then Return False
                                  page = New Bitmap(pages(0).Image)
                                  name = preview.Document.DocumentName
                                  paper = preview.Document.DefaultPageSettings.PaperSize
                                  margins = preview.Document.DefaultPageSettings.Margins
                                  ' Closing the preview lets the click on Button55 return.
                                  preview.Close()
                                  Return True
                              End Function)
                 f.Button55.PerformClick()
             End Sub)
        Assert.Equal("PrintForm", name)
        Assert.Single(pages)
        ' The window, title bar included, spans the page between its side margins.
        Dim k As Single = page.Width / paper.Width
        Dim scale As Single = (paper.Width - margins.Left - margins.Right) / f.Width
        Dim at = Function(c As Control)
                     ' Each control is sampled at its centre.
                     Dim p = c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2)) - New Size(f.Location)
                     Return page.GetPixel((margins.Left + p.X * scale) * k, (margins.Top + p.Y * scale) * k)
                 End Function
        Dim waterfall As Color, start As Color
        ' PointToScreen runs on the UI thread.
        OnUi(Sub()
                 waterfall = at(f.PictureBox2)
                 start = at(f.Button1)
             End Sub)
        Assert.True(waterfall.GetBrightness < 0.2, waterfall.ToString)
        Assert.True(start.G > start.R + 100 And start.G > start.B + 100, start.ToString)
        ' A pixel just above the bottom margin is white, which shows the window ends above it on
        ' the single page.
        Dim below = page.GetPixel(page.Width \ 2, (paper.Height - margins.Bottom - 10) * k)
        Assert.Equal(Color.White.ToArgb, below.ToArgb)
    End Sub
End Class
