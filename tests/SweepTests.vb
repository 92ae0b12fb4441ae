Public Class SweepTests
    Implements IDisposable

    Private ReadOnly board As New Board("433.92:-30")

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
        board.Dispose()
    End Sub

    ' 430-440 MHz over 500 points: the carrier is point 196, drawn at column 392; -30 dBm on the
    ' 5..-90 dB scale is row 184.
    <Fact>
    Public Sub LiveSweepShowsTheCarrierFromTheBoardsAnswerAndAttenuationLowersIt()
        Dim f = SweepFrom430To440(board, 1500)
        OnUi(Sub()
                 Assert.Equal("START", f.Button1.Text)
                 Assert.InRange(Val(f.TextBox65.Text), -83, -78)
                 Assert.InRange(Val(f.TextBox66.Text), -32, -28)
                 Assert.InRange(Val(f.TextBox67.Text), -81, -78)
                 For Each name In {"trace1", "trace2", "trace3", "trace4"}
                     Dim points = CType(GetField(f, name), Point())
                     Dim peak = points.OrderBy(Function(p) p.Y).First
                     Assert.InRange(peak.X, 390, 394)
                     Assert.InRange(peak.Y, 178, 190)
                 Next
                 Dim live = RowsIn(Picture(f.PictureBox1), 392, LiveColour)
                 Assert.InRange(live.Min, 178, 190)
                 Dim waterfall = CType(f.PictureBox2.Image, Bitmap)
                 Assert.True(waterfall.GetPixel(392, 0).R > 200 AndAlso waterfall.GetPixel(100, 0).B > waterfall.GetPixel(100, 0).R)

                 ShowTabOf(f.TextBox90)
                 f.TextBox90.Text = "10"
                 f.Button111.PerformClick()
                 ShowTabOf(f.Button1)
                 Assert.Equal("10", RegistryValue("Attenuation"))
                 Sweep(f, 800)
                 Assert.InRange(Val(f.TextBox66.Text), -42, -38)
                 Assert.InRange(Val(f.TextBox65.Text), -93, -88)
                 Assert.InRange(Val(f.TextBox67.Text), -91, -88)
                 ' Samples typed below the board's 100: 100 points are swept, the 50 that the
                 ' trace holds are drawn, the carrier among them (the curve overshoots its peak).
                 f.ComboBox8.Text = "50"
                 Sweep(f, 800)
                 Assert.InRange(RowsIn(Picture(f.PictureBox1), 392, LiveColour).Min, 205, 245)
             End Sub)
        Assert.Equal("x043000000000020000500", board.Commands.First)
    End Sub

    ' Notches between carriers 0.24 MHz apart (points 460/472 and 480/492 of 430-440 MHz in 500
    ' points), all in the last 200 bytes of the answer: the Notch filter's pass after the last
    ' byte, whose sweep is then logged, fills them both, with the level of the point before the
    ' notch (-42 dBm, or -76 dBm where noise lets the window start a point earlier), above the
    ' -80 dBm floor.
    <Fact>
    Public Sub NotchFilterFillsEveryNotchOfTheSweep()
        Using notches As New Board("439.2:-30", "439.44:-30", "439.6:-30", "439.84:-30")
            Dim log = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".sal")
            Dim f = SweepFrom430To440(notches, 1500, Sub(form)
                                                        form.CheckBox17.Checked = True
                                                        AnswerFileDialog(log)
                                                        form.Button49.PerformClick()
                                                    End Sub)
            OnUi(Sub() f.Button51.PerformClick())
            ' After the three header lines, each sweep is 1997 level bytes and three lines.
            Dim lines = IO.File.ReadAllLines(log)
            Assert.True(lines.Length >= 3 + 2 * 2000)
            For sweepStart = 3 To lines.Length - 2000 Step 2000
                For Each point In {466, 486}
                    Assert.InRange(Val(lines(sweepStart + point * 4)) + 256 * Val(lines(sweepStart + point * 4 + 1)), 50, 350)
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ZeroSpanDrawsTheLevelAtTheCentreFromRepeatedReadings()
        Dim f = StartWithBoard(board)
        OnUi(Sub()
                 f.TextBox25.Text = "433.92"
                 f.TextBox26.Text = "0"
                 Sweep(f, 1000)
                 ' This view scales by whole pixels per dB: -5 here, so -30 dBm is row 175.
                 Assert.InRange(RowsIn(New Bitmap(f.PictureBox1.Image), 500, Color.Green).Min, 172, 178)
             End Sub)
        Dim commands = board.Commands
        Assert.Equal("f043392000", commands(0))
        Assert.True(commands.Skip(1).Take(500).All(Function(c) c = "m"))
    End Sub

    <Theory>
    <InlineData("LTDZ 35-4400M with ADF4351", "a04300000000002000050010")>
    <InlineData("D6 JTGP-1033 with ADF4351", "x043000000000020000500")>
    Public Sub CloneBoardsGetTheFirstSweepTwiceAndTheFirstAnswerIsDrained(ByVal model As String, ByVal command As String)
        Dim f = SweepFrom430To440(board, 8000, Sub(form) form.ComboBox4.SelectedItem = model, Function() board.Commands.Length >= 4)
        OnUi(Sub()
                 Pump(400)
                 Assert.InRange(Val(f.TextBox66.Text), -32, -28)
                 Assert.InRange(CType(GetField(f, "trace1"), Point()).OrderBy(Function(p) p.Y).First.X, 390, 394)
             End Sub)
        Dim commands = board.Commands
        Assert.Equal({command, command}, commands.Take(2))
        Assert.True(commands.Length > 2)
        Assert.True(commands.All(Function(c) c = command))
    End Sub

    ' LOF -500 MHz: the carrier's column 392 is drawn mirrored at 608, in the spectrum and the waterfall.
    <Fact>
    Public Sub NegativeLofMirrorsSpectrumAndWaterfall()
        Dim f = SweepFrom430To440(board, 1000, Sub(form) form.TextBox7.Text = "-500")
        OnUi(Sub()
                 Dim spectrum = Picture(f.PictureBox1)
                 Assert.InRange(RowsIn(spectrum, 608, LiveColour).Min, 178, 190)
                 Assert.True(RowsIn(spectrum, 392, LiveColour).Min > 400)
                 Dim waterfall = CType(f.PictureBox2.Image, Bitmap)
                 Assert.True(waterfall.GetPixel(608, 0).R > 200 AndAlso waterfall.GetPixel(392, 0).R < 100)
             End Sub)
    End Sub
End Class
