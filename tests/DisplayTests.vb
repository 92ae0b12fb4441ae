Imports System.IO
Imports System.Reflection
Imports TorveTix.My.MyProject

''' <summary>Jobs 5, 7, 8, 9, 10 and 11: what the spectrum window makes of a sweep.</summary>
Public Class DisplayTests
    Implements IDisposable

    ' A carrier 200 kHz wide at 433.92 MHz, -32 dBm: swept over 430-440 MHz in 500 points it
    ' fills columns 382-402; on the starting scale (5 to -90 dB) its top is row 195.
    Private ReadOnly board As New Board("433.92:-32:0.2")

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
        board.Dispose()
    End Sub

    Private Function SweptCarrier() As TorveTix.Form1
        Dim f = StartWithBoard(board)
        OnUi(Sub()
                 f.TextBox1.Text = "430"
                 f.TextBox2.Text = "440"
                 Sweep(f, 1000)
             End Sub)
        Return f
    End Function

    Private ReadOnly Property Live As Color
        Get
            Return Forms.Form8.PictureBox2.BackColor
        End Get
    End Property

    <Fact>
    Public Sub DbButtonsAndAutoSetTheLabelsAndTheDrawingScale()
        Dim f = SweptCarrier()
        OnUi(Sub()
                 f.Button17.PerformClick()
                 Assert.Equal("10 dB", f.Label33.Text)
                 f.Button19.PerformClick()
                 f.Button19.PerformClick()
                 f.Button20.PerformClick()
                 Assert.Equal("0 dB", f.Label33.Text)
                 Assert.Equal("-85 dB", f.Label34.Text)
                 f.Button18.PerformClick()
                 Assert.Equal("-90 dB", f.Label34.Text)
                 ' 0 to -90 dB: -32 dBm is row 178.
                 Assert.InRange(RowsIn(Picture(f.PictureBox1), 392, Live).Min, 174, 182)
                 ClickAfter(500, f.Button45)
                 Sweep(f, 800)
                 Assert.Equal("-30", f.Label33.Text)
                 ' The lowest level of the sweep counts the second channel of the answer too (zero here).
                 Assert.Equal("-95", f.Label34.Text)
                 ' -30 to -95 dB: -32 dBm is row 15.
                 Assert.InRange(RowsIn(Picture(f.PictureBox1), 392, Live).Min, 13, 21)
             End Sub)
    End Sub

    <Fact>
    Public Sub TraceButtonsClearShadingWhiteBackgroundAndMemoryCopy()
        Dim f = SweptCarrier()
        Dim max = Forms.Form8.PictureBox4.BackColor, memory = Forms.Form8.PictureBox9.BackColor
        OnUi(Sub()
                 f.Button21.PerformClick()
                 f.Button28.PerformClick()
                 Dim picture = Spectrum.Picture(f.PictureBox1)
                 Assert.Empty(RowsIn(picture, 392, Live))
                 Assert.InRange(RowsIn(picture, 392, max).Min, 191, 199)
                 f.Button32.PerformClick()
                 Assert.True(RowsIn(Spectrum.Picture(f.PictureBox1), 392, max).Min > 470)
                 f.Button28.PerformClick()
                 f.Button21.PerformClick()

                 Assert.Equal(Forms.Form8.PictureBox1.BackColor.ToArgb, Spectrum.Picture(f.PictureBox1).GetPixel(750, 470).ToArgb)
                 f.CheckBox1.Checked = True
                 f.CheckBox12.Checked = True
                 picture = Spectrum.Picture(f.PictureBox1)
                 Assert.Contains(470, RowsIn(picture, 750, Live))
                 Assert.Equal(Color.White.ToArgb, picture.GetPixel(750, 50).ToArgb)
                 f.CheckBox1.Checked = False
                 f.CheckBox12.Checked = False

                 f.Button93.PerformClick()
                 Pump(400)
                 f.TabControl1.SelectedTab = f.TabPage10
                 f.TextBox90.Text = "20"
                 f.TabControl1.SelectedTab = f.TabPage1
                 Sweep(f, 800)
                 picture = Spectrum.Picture(f.PictureBox1)
                 Assert.InRange(RowsIn(picture, 392, memory).Min, 191, 199)
                 Assert.InRange(RowsIn(picture, 392, Live).Min, 296, 304)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClicksOnTheSpectrumSetMarkersAndRightClicksWithMathSetPointMarkers()
        Dim f = SweptCarrier()
        OnUi(Sub()
                 ClickSpectrum(f, MouseButtons.Left, 392)
                 ClickSpectrum(f, MouseButtons.Left, 600)
                 Assert.Equal("433.920", f.TextBox4.Text)
                 Assert.Equal("436.000", f.TextBox5.Text)
                 ' The bandwidth box adds half a MHz to the markers' distance, as the code does everywhere.
                 Assert.Equal("2.580", f.TextBox6.Text)
                 Dim picture = Spectrum.Picture(f.PictureBox1)
                 Assert.Contains(RowsIn(picture, 392, Color.Red), Function(y) y >= 191 AndAlso y <= 199)
                 Assert.Contains(RowsIn(picture, 600, Forms.Form8.PictureBox2.BackColor), Function(y) y > 430)
                 Assert.InRange(Val(f.TextBox21.Text), -33, -31)
                 Assert.InRange(Val(f.TextBox9.Text), -82, -78)
                 Assert.InRange(Val(f.TextBox3.Text), -51, -45)

                 f.Button92.PerformClick()
                 Assert.Empty(RowsIn(Spectrum.Picture(f.PictureBox1), 800, Color.Red))
                 ClickSpectrum(f, MouseButtons.Right, 800)
                 Assert.NotEmpty(RowsIn(Spectrum.Picture(f.PictureBox1), 800, Color.Red))
             End Sub)
    End Sub

    ' Job 6 with issue 10's slip 4: on the mirrored view a point marker stays where it was clicked.
    <Fact>
    Public Sub PointMarkerOnTheMirroredViewStaysWhereClicked()
        Dim f = StartWithBoard(board)
        OnUi(Sub()
                 f.TextBox1.Text = "430"
                 f.TextBox2.Text = "440"
                 f.TextBox7.Text = "-500"
                 Sweep(f, 600)
                 f.Button92.PerformClick()
                 ClickSpectrum(f, MouseButtons.Right, 300)
                 Pump(300)
                 For frame = 1 To 8
                     Pump(140)
                     Dim picture As New Bitmap(f.PictureBox1.Image)
                     Assert.NotEmpty(RowsIn(picture, 300, Color.Red))
                     Assert.Empty(RowsIn(picture, 700, Color.Red))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub SavedSpectrumIsLoadedAsOverlayAndCleared()
        Dim f = StartWithBoard(board)
        Dim ssa = Path.Combine(Environment.CurrentDirectory, "carrier.ssa")
        Dim loaded = Forms.Form8.PictureBox8.BackColor
        OnUi(Sub()
                 f.TextBox1.Text = "430"
                 f.TextBox2.Text = "440"
                 f.Button7.PerformClick()
                 AnswerFileDialog(ssa)
                 Sweep(f, 800)
             End Sub)
        Dim lines = File.ReadAllLines(ssa)
        Assert.Equal(2000, lines.Length)
        Assert.InRange((Val(lines(4 * 196)) + 256 * Val(lines(4 * 196 + 1))) * 0.191187 - 87.139634, -33, -31)
        OnUi(Sub()
                 f.Button21.PerformClick()
                 Assert.Empty(RowsIn(Picture(f.PictureBox1), 392, loaded))
                 AnswerFileDialog(ssa)
                 f.Button41.PerformClick()
                 Pump(600)
                 Assert.InRange(RowsIn(Picture(f.PictureBox1), 392, loaded).Min, 191, 199)
                 f.Button40.PerformClick()
                 Assert.Empty(RowsIn(Picture(f.PictureBox1), 392, loaded))
             End Sub)
    End Sub

    <Fact>
    Public Sub SavePictureWritesTheSpectrumAsPng()
        Dim f = SweptCarrier()
        Dim png = Path.Combine(Environment.CurrentDirectory, "spectrum.png")
        OnUi(Sub()
                 AnswerFileDialog(png)
                 f.Button35.PerformClick()
             End Sub)
        Using picture As New Bitmap(png)
            Assert.Equal(Imaging.ImageFormat.Png.Guid, picture.RawFormat.Guid)
            Assert.Equal(New Size(1000, 500), picture.Size)
            Assert.InRange(RowsIn(picture, 392, Live).Min, 191, 199)
        End Using
    End Sub

    ' 100 points: the carrier fills columns 380-410; -32 dBm on the waterfall's colour scale is
    ' a warm colour, the -80 dBm floor a dark blue.
    <Fact>
    Public Sub WaterfallRowsInColourFullScreenToggleAndSnapshots()
        Dim f = StartWithBoard(board)
        Dim click = GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim warm = Function(p As Color) p.R > 200 AndAlso p.B < 100
        Dim cold = Function(p As Color) p.B > 100 AndAlso p.R < 50
        OnUi(Sub()
                 f.TextBox1.Text = "430"
                 f.TextBox2.Text = "440"
                 f.ComboBox8.SelectedItem = "100"
                 f.CheckBox16.Checked = True
                 Sweep(f, 2500)
                 Dim strip = New Bitmap(f.PictureBox2.Image)
                 Assert.True(warm(strip.GetPixel(395, 0)) AndAlso cold(strip.GetPixel(100, 0)))

                 click.Invoke(f.PictureBox2, {EventArgs.Empty})
                 Sweep(f, 500)
                 Dim screen = Picture(f.PictureBox1)
                 Assert.True(warm(screen.GetPixel(395, 0)) AndAlso cold(screen.GetPixel(100, 0)))
                 Assert.InRange(RowsIn(New Bitmap(f.PictureBox2.Image), 395, Color.Green).Min, 35, 43)
                 click.Invoke(f.PictureBox2, {EventArgs.Empty})
                 Assert.InRange(RowsIn(Picture(f.PictureBox1), 395, Live).Min, 187, 199)
             End Sub)
        Dim snapshots = Directory.GetFiles(Environment.CurrentDirectory, "Waterfall - *.png")
        Assert.NotEmpty(snapshots)
        Using snapshot As New Bitmap(snapshots(0))
            Assert.Equal(New Size(1000, 100), snapshot.Size)
            Assert.True(warm(snapshot.GetPixel(395, 0)))
        End Using
    End Sub
End Class
