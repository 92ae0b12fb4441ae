Imports System.IO

''' <summary>
''' The jobs that measure the board's sweep: measurement panels, transponder recognition,
''' satellite identification, sweep logger, power meter and error-map compensation.
''' </summary>
Public Class MeasureTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ''' <summary>Sets the range by its centre and span (which also sets the RBW box) and sweeps it.</summary>
    Private Sub SweepAround(ByVal f As TorveTix.Form1, ByVal centre As String, ByVal span As String, Optional ByVal milliseconds As Integer = 600)
        ShowTabOf(f.Button1)
        f.TextBox26.Text = span
        f.TextBox25.Text = centre
        Sweep(f, milliseconds)
        Pump(300)
    End Sub

    ''' <summary>How many rows between top and bottom have a pixel near the colour around column x.</summary>
    Private Function Drawn(ByVal shown As Bitmap, ByVal x As Integer, ByVal colour As Color, ByVal top As Integer, ByVal bottom As Integer) As Integer
        Return RowsIn(shown, x, colour).Where(Function(y) y >= top AndAlso y <= bottom).Count
    End Function

    <Fact>
    Public Sub PanelsShowLevelsBandwidthsChannelPowerAndFaultDistance()
        ' Flat over 1 MHz; the stand-in lets it fall 3 dB 1 MHz from its centre, 6 dB at 1.21 MHz
        ' and 60 dB at 2.74 MHz.
        Using board As New Board("433.92:-10:1")
            Dim f = StartWithBoard(board)
            OnUi(Sub()
                     SweepAround(f, "434", "12")
                     Assert.True(f.GroupBox11.Visible)
                     Assert.InRange(Val(f.TextBox65.Text), -82, -79)
                     Assert.InRange(Val(f.TextBox66.Text), -10.5, -9.5)
                     Assert.InRange(Val(f.TextBox67.Text), -60, -50)
                     ShowPanel(f, f.GroupBox21)
                     Dim boxes = {f.CheckBox9, f.CheckBox10, f.CheckBox11}
                     Dim widths = {f.TextBox79, f.TextBox80, f.TextBox81}
                     Dim expected = {2.0, 2.41, 5.47}
                     For k = 0 To 2
                         For Each b In boxes
                             b.Checked = b Is boxes(k)
                         Next
                         Assert.InRange(Drawn(Picture(f.PictureBox1), 812, Color.Red, 460, 478), 3, 20)
                         Assert.InRange(Val(widths(k).Text), expected(k) - 0.1, expected(k) + 0.1)
                     Next
                     ' Min. seek distance 3 MHz: the -3 dB edge is only looked for 3 MHz past the first.
                     Dim keypad = TorveTix.My.MyProject.Forms.Form3
                     WhenShown(keypad, Sub()
                                           keypad.Button3.PerformClick()
                                           keypad.Button12.PerformClick()
                                       End Sub)
                     Mouse(f.TextBox82, "MouseClick", MouseButtons.Left, 5, 5)
                     Assert.Equal("3.000", f.TextBox82.Text)
                     f.CheckBox9.Checked = True
                     f.CheckBox11.Checked = False
                     Pump(400)
                     Assert.InRange(Val(f.TextBox79.Text), 3.0, 3.1)

                     ShowPanel(f, f.GroupBox23)
                     ClickSpectrum(f, MouseButtons.Left, 250)
                     ClickSpectrum(f, MouseButtons.Left, 750)
                     f.CheckBox14.Checked = True
                     Pump(400)
                     ' Half the wavelength, at the VoP of TextBox83, of the marker difference.
                     Assert.Equal(Format(299792458 / (Val(f.TextBox6.Text) * 1000000) * 0.82 / 2, "0.000"), f.Label108.Text)
                     ShowPanel(f, f.GroupBox11)
                 End Sub)
        End Using
    End Sub

    ' Carriers of the satellite list's horizontal low band at their IF (f - 9750 MHz): 10744,
    ' 10832 and 10891 MHz of "Example Sat", the last one 3 MHz off in the identification test.
    ' 950 to 1200 MHz over 500 points puts f at column (f - 950) * 4.

    <Fact>
    Public Sub RecognizedTranspondersAreMarkedAndListed()
        Using board As New Board("994:-30:8", "1082:-30:8", "1141:-30:8")
            Dim f = StartWithBoard(board)
            Dim list = Path.GetFullPath("transponders.txt")
            OnUi(Sub()
                     ShowPanel(f, f.GroupBox17)
                     f.CheckBox6.Checked = True
                     f.TextBox75.Text = "50"
                     SweepAround(f, "1075", "250")
                     ' The threshold is Treshold % of (AVG - top) + (MAX - top), the top being 5 dB.
                     Dim row = CInt(((Val(f.TextBox67.Text) - 5) + (Val(f.TextBox66.Text) - 5)) * 0.5 * -500 / 95)
                     Dim shown = Picture(f.PictureBox1)
                     Assert.InRange(Drawn(shown, 20, Color.Orange, row - 2, row + 2), 1, 5)
                     For Each mhz In {994, 1082, 1141}
                         Assert.InRange(Drawn(shown, (mhz - 950) * 4, Color.Orange, 0, row - 10), row - 20, row)
                         Assert.Equal(0, Drawn(shown, (mhz - 950) * 4 + 30, Color.Orange, 0, row - 10))
                     Next
                     AnswerFileDialog(list)
                     f.Button69.PerformClick()
                     Pump(600)
                 End Sub)
            Dim found = File.ReadAllLines(list)
            Assert.Equal(3, found.Length)
            For k = 0 To 2
                Assert.EndsWith(" MHz", found(k))
                Assert.InRange(Val(found(k)), {994, 1082, 1141}(k) - 1, {994, 1082, 1141}(k) + 1)
            Next
        End Using
    End Sub

    ''' <summary>Turns on transponder recognition and satellite identification and sweeps 250 MHz around the centre.</summary>
    Private Sub Identify(ByVal f As TorveTix.Form1, ByVal centre As String)
        ShowPanel(f, f.GroupBox17)
        f.CheckBox6.Checked = True
        f.CheckBox7.Checked = True
        SweepAround(f, centre, "250")
    End Sub

    <Fact>
    Public Sub IdentifiedSatelliteIsNamedWithItsPercentage()
        Using board As New Board("994:-30:8", "1082:-30:8", "1144:-30:8")
            Dim f = StartWithBoard(board)
            OnUi(Sub()
                     Identify(f, "1075")
                     Assert.EndsWith("Example Sat(19.2E) -  HL - Ku Band - 67%", CStr(GetField(f, "satellite_found")))
                     For Each b In {f.Button71, f.Button71, f.Button70, f.Button70, f.Button70}
                         b.PerformClick()
                     Next
                     Assert.Equal("3", f.Label95.Text)
                     SweepAround(f, "1075", "250")
                     Assert.EndsWith(vbNewLine & "Example Sat(19.2E) -  HL - Ku Band - 100%", CStr(GetField(f, "satellite_found")))
                     Assert.InRange(Drawn(Picture(f.PictureBox1), 305, Color.White, 400, 425), 5, 25)
                 End Sub)
        End Using
    End Sub

    ' The list's vertical low band, its first column: 10979, 11038 and 11097 MHz at 1229, 1288
    ' and 1347 MHz.
    <Fact>
    Public Sub SatelliteOfTheFirstColumnIsNamedAndEntriesUnderANewMinimumSymbolRateNoLongerCount()
        Using board As New Board("1229:-30:8", "1288:-30:8", "1347:-30:8")
            Dim f = StartWithBoard(board)
            OnUi(Sub()
                     Identify(f, "1325")
                     Assert.Equal(vbNewLine & "Example Sat(19.2E) -  VL - Ku Band - 100%", CStr(GetField(f, "satellite_found")))
                     ' Every Ku entry of the list has symbol rate 22000.
                     ShowTabOf(f.Button72)
                     f.TextBox78.Text = "30000"
                     f.Button72.PerformClick()
                     SweepAround(f, "1325", "250")
                     Assert.Equal("No satellite match", CStr(GetField(f, "satellite_found")))
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub RecordedSweepsReplayWithTimeAndPosition()
        Using board As New Board("433.92:-20")
            Dim f = StartWithBoard(board)
            Dim log = Path.GetFullPath("drive.sal")
            Dim seen As String() = Nothing
            OnUi(Sub()
                     f.ComboBox8.Text = "100"
                     f.TextBox26.Text = "1"
                     f.TextBox25.Text = "433.9"
                     f.TextBox69.Text = "38.70000"
                     f.TextBox70.Text = "-9.14000"
                     AnswerFileDialog(log)
                     f.Button49.PerformClick()
                     Assert.Equal("Recording...", f.Button49.Text)
                     SweepAround(f, "433.9", "1", 300)
                     f.Button51.PerformClick()
                 End Sub)
            ' Start, stop, points; then per sweep 397 level bytes, latitude, longitude and time.
            Dim lines = File.ReadAllLines(log)
            Assert.Equal({"433.400", "434.400", "100"}, lines.Take(3))
            Assert.Equal(0, (lines.Length - 3) Mod 400)
            Assert.Equal({"38.70000", "-9.14000"}, lines.Skip(400).Take(2))
            Assert.Matches("^\d\d:\d\d:\d\d$", lines(402))
            OnUi(Sub()
                     f.TextBox26.Text = "100"
                     f.HScrollBar1.Value = 50
                     Dim rows = CInt(GetField(f, "waterfall_row"))
                     Dim later = New System.Windows.Forms.Timer With {.Interval = 1000}
                     ' Stop is pressed in the pause between sweeps, where Play looks for it.
                     AddHandler later.Tick, Sub()
                                               If Not f.Timer1.Enabled Then later.Interval = 5 : Return
                                               later.Dispose()
                                               seen = {f.Button50.Text, f.Label71.Text, f.Label72.Text, f.TextBox1.Text, f.TextBox2.Text, f.TextBox66.Text, CStr((CInt(GetField(f, "waterfall_row")) - rows + 101) Mod 101)}
                                               f.Button51.PerformClick()
                                           End Sub
                     later.Start()
                     AnswerFileDialog(log)
                     f.Button50.PerformClick()
                     Assert.Equal("Play", f.Button50.Text)
                     ' A waterfall row: the carrier hot at its column, the floor cold.
                     Dim waterfall = New Bitmap(f.PictureBox2.Image)
                     Dim newest = Math.Max(CInt(GetField(f, "waterfall_row")) - 1, 0)
                     Assert.True(waterfall.GetPixel(520, newest).R > 200 AndAlso waterfall.GetPixel(100, newest).R < 50)
                 End Sub)
            Assert.Contains(seen(0), lines)
            Assert.Equal({"38.70000", "-9.14000", "433.400", "434.400"}, seen.Skip(1).Take(4))
            Assert.InRange(Val(seen(5)), -21, -19)
            Assert.InRange(CInt(seen(6)), 3, 100)
        End Using
    End Sub

    <Fact>
    Public Sub PowerMeterShowsTheIntegratedPower()
        ' -30 dBm over the whole range: 100 samples of 1 uW, summed and divided by 100.
        Using board As New Board("435:-30:20")
            Dim f = StartWithBoard(board)
            OnUi(Sub()
                     ShowTabOf(f.Button34)
                     f.TextBox23.Text = "430"
                     f.TextBox22.Text = "440"
                     f.ComboBox2.Text = "100"
                     f.Button34.PerformClick()
                     Assert.InRange(Val(f.Label46.Text), -30.3, -29.7)
                     Assert.InRange(Val(f.Label47.Text), 0.00093, 0.00107)
                     Assert.Equal(10, Val(f.TextBox60.Text))
                     Assert.Equal(0.1, Val(f.TextBox61.Text))
                     ' Samples below the board's 100 are measured as 100, with their step.
                     f.ComboBox2.Text = "50"
                     f.Button34.PerformClick()
                     Assert.InRange(Val(f.Label46.Text), -30.3, -29.7)
                     Assert.Equal(0.1, Val(f.TextBox61.Text))
                 End Sub)
            Assert.Equal({"x043000000000100000100", "x043000000000100000100"}, board.Commands)
        End Using
    End Sub

    <Fact>
    Public Sub ErrorMapCompensatesTheSweptLevels()
        ' The board reads 2 dB low: two traces as the trace export writes them, measured with -10
        ' and -30 dBm at its input.
        Using board As New Board("435:-32:20")
            Dim f = StartWithBoard(board)
            For Each level In {-10, -30}
                Dim rows = Enumerable.Range(0, 21).Select(Function(k) Str(430 + k * 0.5) & "," & Str(level - 2))
                File.WriteAllLines(level & ".csv", {"Exported LIVE Trace", "Frequency,dBm"}.Concat(rows))
            Next
            OnUi(Sub()
                     ShowTabOf(f.Button110)
                     Answer("OK", Path.GetFullPath("-10.csv"), "-10", Path.GetFullPath("-30.csv"), "-30", "OK")
                     f.Button110.PerformClick()
                     f.Button109.PerformClick()
                     f.Button109.PerformClick()
                     f.Button108.PerformClick()
                     f.CheckBox18.Checked = True
                     SweepAround(f, "435", "10")
                     Assert.InRange(Val(f.TextBox66.Text), -30.5, -29.5)
                     f.CheckBox18.Checked = False
                     SweepAround(f, "435", "10")
                     Assert.InRange(Val(f.TextBox66.Text), -32.5, -31.5)
                 End Sub)
        End Using
    End Sub
End Class
