Imports System.IO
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

    <Fact>
    Public Sub DbButtonsAndAutoSetTheLabelsAndTheDrawingScale()
        ' 430–440 MHz over 1000 columns puts 433.92 MHz at (433.92 − 430) / 10 × 1000 = 392. A
        ' level L is drawn at row (top − L) / (top − bottom) × 500, so on the 5 to −90 scale −32
        ' dBm lands at 37 / 95 × 500 ≈ 195. The 191–199 ranges allow four rows either way.
        Dim f = SweepFrom430To440(board, 1000)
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
                 Assert.InRange(RowsIn(Picture(f.PictureBox1), 392, LiveColour).Min, 174, 182)
                 InTurn(500, Sub() f.Button45.PerformClick())
                 Sweep(f, 800)
                 Assert.Equal("-30", f.Label33.Text)
                 ' The lowest level of the sweep counts the second channel of the answer too (zero here).
                 Assert.Equal("-95", f.Label34.Text)
                 ' -30 to -95 dB: -32 dBm is row 15.
                 Assert.InRange(RowsIn(Picture(f.PictureBox1), 392, LiveColour).Min, 13, 21)
                 ' STOP cut the last pass short; AUTO after it keeps the last complete pass's levels.
                 f.Button45.PerformClick()
                 ' Pressed again after STOP, AUTO must leave both labels as the last complete pass
                 ' set them.
                 Assert.Equal({"-30", "-95"}, {f.Label33.Text, f.Label34.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub TraceButtonsClearShadingWhiteBackgroundAndMemoryCopy()
        Dim f = SweepFrom430To440(board, 1000)
        ' Trace colours come from Form8's colour swatches, so these checks follow whatever colours
        ' are configured there.
        Dim max = Forms.Form8.PictureBox4.BackColor, memory = Forms.Form8.PictureBox9.BackColor
        OnUi(Sub()
                 f.Button21.PerformClick()
                 f.Button28.PerformClick()
                 Dim picture = Spectrum.Picture(f.PictureBox1)
                 ' After Button21 and Button28, the live colour is absent from the carrier's
                 ' column while the max colour holds the peak near row 195.
                 Assert.Empty(RowsIn(picture, 392, LiveColour))
                 Assert.InRange(RowsIn(picture, 392, max).Min, 191, 199)
                 f.Button32.PerformClick()
                 ' After Button32 the max-colour trace at the carrier column lies only below row
                 ' 470.
                 Assert.True(RowsIn(Spectrum.Picture(f.PictureBox1), 392, max).Min > 470)
                 f.Button28.PerformClick()
                 f.Button21.PerformClick()

                 ' Column 750 is 437.5 MHz, where only the floor lies, so row 470 shows the
                 ' background colour until the two check boxes are set. Then the live colour
                 ' reaches row 470 and row 50 turns white.
                 Assert.Equal(Forms.Form8.PictureBox1.BackColor.ToArgb, Spectrum.Picture(f.PictureBox1).GetPixel(750, 470).ToArgb)
                 f.CheckBox1.Checked = True
                 f.CheckBox12.Checked = True
                 picture = Spectrum.Picture(f.PictureBox1)
                 Assert.Contains(470, RowsIn(picture, 750, LiveColour))
                 Assert.Equal(Color.White.ToArgb, picture.GetPixel(750, 50).ToArgb)
                 f.CheckBox1.Checked = False
                 f.CheckBox12.Checked = False

                 f.Button93.PerformClick()
                 Pump(400)
                 ShowTabOf(f.TextBox90)
                 f.TextBox90.Text = "20"
                 ShowTabOf(f.Button1)
                 Sweep(f, 800)
                 picture = Spectrum.Picture(f.PictureBox1)
                 Assert.InRange(RowsIn(picture, 392, memory).Min, 191, 199)
                 ' The assertions expect the live carrier 20 dB lower once 20 is entered: −52 dBm
                 ' on the 5 to −90 scale is 57 / 95 × 500 = 300, while the memory copy stays near
                 ' 195.
                 Assert.InRange(RowsIn(picture, 392, LiveColour).Min, 296, 304)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClicksOnTheSpectrumSetMarkersAndRightClicksWithMathSetPointMarkers()
        Dim f = SweepFrom430To440(board, 1000)
        OnUi(Sub()
                 ClickSpectrum(f, MouseButtons.Left, 392)
                 ClickSpectrum(f, MouseButtons.Left, 600)
                 ' Column 600 is 430 + 600 / 1000 × 10 = 436 MHz, and 436 − 433.92 gives the 2.080
                 ' in the difference box.
                 Assert.Equal("433.920", f.TextBox4.Text)
                 Assert.Equal("436.000", f.TextBox5.Text)
                 Assert.Equal("2.080", f.TextBox6.Text)
                 Dim picture = Spectrum.Picture(f.PictureBox1)
                 Assert.Contains(RowsIn(picture, 392, Color.Red), Function(y) y >= 191 AndAlso y <= 199)
                 ' The −80 dBm floor is row 85 / 95 × 500 ≈ 447, hence the check for rows below
                 ' 430.
                 Assert.Contains(RowsIn(picture, 600, LiveColour), Function(y) y > 430)
                 ' Marker 1 reads the carrier (about −32), marker 2 the floor (about −80), and
                 ' TextBox3 their difference, about −48.
                 Assert.InRange(Val(f.TextBox21.Text), -33, -31)
                 Assert.InRange(Val(f.TextBox9.Text), -82, -78)
                 Assert.InRange(Val(f.TextBox3.Text), -51, -45)

                 ' Marker 2 typed on the keypad: 435 MHz is column 500, on the floor (row 447).
                 WhenShown(Forms.Form3, Sub()
                                            For Each key In {"4", "3", "5", "MHz"}
                                                Forms.Form3.Controls.OfType(Of Button).Single(Function(b) b.Text = key).PerformClick()
                                            Next
                                        End Sub)
                 ' The click opens keypad Form3, where the handler armed above presses 4, 3, 5 and
                 ' MHz. The difference then becomes 435 − 433.92 = 1.080.
                 Mouse(f.TextBox5, "MouseClick", MouseButtons.Left, 5, 5)
                 Assert.Equal("435", f.TextBox5.Text)
                 Assert.Equal("1.080", f.TextBox6.Text)
                 Assert.Contains(RowsIn(Spectrum.Picture(f.PictureBox1), 500, Color.Orange), Function(y) y >= 441 AndAlso y <= 453)

                 f.Button92.PerformClick()
                 ' Column 800 holds no red before the right click, so red found after it can only
                 ' come from the point marker.
                 Assert.Empty(RowsIn(Spectrum.Picture(f.PictureBox1), 800, Color.Red))
                 ClickSpectrum(f, MouseButtons.Right, 800)
                 Assert.NotEmpty(RowsIn(Spectrum.Picture(f.PictureBox1), 800, Color.Red))
             End Sub)
    End Sub

    ' Job 6: on the mirrored view (negative waterfall size) a point marker stays where it was clicked.
    <Fact>
    Public Sub PointMarkerOnTheMirroredViewStaysWhereClicked()
        Dim f = SweepFrom430To440(board, 600, Sub(form) form.TextBox7.Text = "-500")
        OnUi(Sub()
                 f.Button92.PerformClick()
                 ClickSpectrum(f, MouseButtons.Right, 300)
                 Pump(300)
                 For frame = 1 To 8
                     Pump(140)
                     Dim picture As New Bitmap(f.PictureBox1.Image)
                     Assert.NotEmpty(RowsIn(picture, 300, Color.Red))
                     ' Column 700 mirrors 300 across 1000 columns; in each of eight frames the
                     ' marker must stay at 300 and never show there.
                     Assert.Empty(RowsIn(picture, 700, Color.Red))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub SavedSpectrumIsLoadedAsOverlayAndCleared()
        Dim ssa As String = Nothing
        Dim f = SweepFrom430To440(board, 800, Sub(form)
                                                  ssa = Path.Combine(Environment.CurrentDirectory, "carrier.ssa")
                                                  form.Button7.PerformClick()
                                                  AnswerFileDialog(ssa)
                                              End Sub)
        Dim loaded = Forms.Form8.PictureBox8.BackColor
        Dim lines = File.ReadAllLines(ssa)
        Assert.Equal(2000, lines.Length)
        ' 2000 lines at four per point make 500 points, and point 196 lies at 430 + 196 × 10 / 500
        ' = 433.92 MHz. Its first two lines are a low and a high byte, so low + 256 × high is
        ' mapped linearly to dBm.
        Assert.InRange((Val(lines(4 * 196)) + 256 * Val(lines(4 * 196 + 1))) * 0.191187 - 87.139634, -33, -31)
        OnUi(Sub()
                 f.Button21.PerformClick()
                 Assert.Empty(RowsIn(Picture(f.PictureBox1), 392, loaded))
                 ' The answer is armed before the click because the file dialog opens modally
                 ' inside PerformClick, which returns only once it closes.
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
        Dim f = SweepFrom430To440(board, 1000)
        Dim png = Path.Combine(Environment.CurrentDirectory, "spectrum.png")
        OnUi(Sub()
                 AnswerFileDialog(png)
                 f.Button35.PerformClick()
             End Sub)
        Using picture As New Bitmap(png)
            ' RawFormat's Guid names the encoding actually written, whatever the file's extension.
            Assert.Equal(Imaging.ImageFormat.Png.Guid, picture.RawFormat.Guid)
            Assert.Equal(New Size(1000, 500), picture.Size)
            Assert.InRange(RowsIn(picture, 392, LiveColour).Min, 191, 199)
        End Using
        ' Cancelled, the dialog writes nothing, not even under the name chosen before.
        File.Delete(png)
        OnUi(Sub()
                 ' The cancel button is reached through a private field of the dialog. The file
                 ' was deleted just before, so File.Exists shows whether anything was written.
                 WhenDialogShown(Sub(dialog) CType(FileDialogField(dialog, "cancelButton"), Button).PerformClick())
                 f.Button35.PerformClick()
             End Sub)
        Assert.False(File.Exists(png))
    End Sub

    ' Under a culture that writes a decimal comma the boxes keep the "." that Val reads back.
    <Fact>
    Public Sub UnderADecimalCommaCultureRangeSeekDistanceAndMarkerDifferenceKeepTheirDecimals()
        Dim f = StartProgram()
        OnUi(Sub()
                 ' The culture is restored in Finally, so de-DE cannot leak into later work on
                 ' this UI thread even when an assertion throws.
                 Dim culture = Threading.Thread.CurrentThread.CurrentCulture
                 Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                 Try
                     f.TextBox1.Text = "430"
                     f.TextBox2.Text = "440.5"
                     ' (430 + 440.5) / 2 = 435.25 and 440.5 − 430 = 10.5 appear with a '.',
                     ' although de-DE writes ','.
                     Assert.Equal({"435.250", "10.500"}, {f.TextBox25.Text, f.TextBox26.Text})
                     KeypadTests.Answer(Forms.Form3, "2", "5", "0", "KHz")
                     Mouse(f.TextBox82, "MouseClick", MouseButtons.Left, 5, 5)
                     ' 250 KHz typed on the keypad shows as 0.250, in MHz.
                     Assert.Equal("0.250", f.TextBox82.Text)
                     ' Marker 1 on raw 200 (-48.9 dBm), marker 2 on raw 209 (-47.2 dBm).
                     Dim d = CType(GetField(f, "d"), Single(,))
                     SetField(f, "steps", 500)
                     For i = 0 To 499
                         ' Row i × 4, column 1, is set for each point i: raw 200 for the first 250
                         ' points, raw 209 for the rest.
                         d(i * 4, 1) = If(i < 250, 200, 209)
                     Next
                     SetField(f, "marker", 100.0F)
                     SetField(f, "marker1", 700.0F)
                     Pump(400)
                     ' Under the file's mapping, 200 × 0.191187 − 87.139634 = −48.90 and 209 gives
                     ' −47.18, so the difference rounds to 1.7.
                     Assert.Equal({"-48.9", "-47.2", "1.7"}, {f.TextBox21.Text, f.TextBox9.Text, f.TextBox3.Text})
                 Finally
                     Threading.Thread.CurrentThread.CurrentCulture = culture
                 End Try
             End Sub)
    End Sub

    ' 100 points: the carrier fills columns 380-410; -32 dBm on the waterfall's colour scale is
    ' a warm colour, the -80 dBm floor a dark blue.
    <Fact>
    Public Sub WaterfallRowsInColourFullScreenToggleAndSnapshots()
        Dim warm = Function(p As Color) p.R > 200 AndAlso p.B < 100
        Dim cold = Function(p As Color) p.B > 100 AndAlso p.R < 50
        Dim snapshots = Function() Directory.GetFiles(Environment.CurrentDirectory, "Waterfall - *.png")
        ' The first snapshot comes with the 101st row.
        Dim f = SweepFrom430To440(board, 10000, Sub(form)
                                                    ' The setup predicate keeps sweeping until a
                                                    ' "Waterfall - *.png" snapshot exists in the working
                                                    ' directory.
                                                    form.ComboBox8.SelectedItem = "100"
                                                    form.CheckBox16.Checked = True
                                                End Sub, Function() snapshots().Any)
        OnUi(Sub()
                 Dim strip = New Bitmap(f.PictureBox2.Image)
                 ' Row 0 of the strip is warm at column 395 on the carrier and dark blue at column
                 ' 100 on the floor.
                 Assert.True(warm(strip.GetPixel(395, 0)) AndAlso cold(strip.GetPixel(100, 0)))

                 ' A click on the waterfall swaps the views. The main picture then shows waterfall
                 ' colours, and the strip shows the green trace: −32 dBm on a 100-row scale from 5
                 ' to −90 is 37 / 95 × 100 ≈ 39.
                 ClickOn(f.PictureBox2)
                 Sweep(f, 500)
                 Dim screen = Picture(f.PictureBox1)
                 Assert.True(warm(screen.GetPixel(395, 0)) AndAlso cold(screen.GetPixel(100, 0)))
                 Assert.InRange(RowsIn(New Bitmap(f.PictureBox2.Image), 395, Color.Green).Min, 35, 43)
                 ClickOn(f.PictureBox2)
                 ' A second click swaps back, and the live carrier returns near row 195.
                 Assert.InRange(RowsIn(Picture(f.PictureBox1), 395, LiveColour).Min, 187, 199)
             End Sub)
        Using snapshot As New Bitmap(snapshots().Single)
            ' A snapshot is 1000 columns wide and has the 100 rows chosen in ComboBox8.
            Assert.Equal(New Size(1000, 100), snapshot.Size)
            Assert.True(warm(snapshot.GetPixel(395, 0)))
        End Using
    End Sub
End Class
