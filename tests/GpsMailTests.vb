Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>Trigger masks and alarms, the marker-1 log, the GPS receiver and e-mail.</summary>
Public Class GpsMailTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a fresh instance for each test and disposes it afterwards, so every test ends
    ''' with the program closed, even when an assertion failed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ''' <summary>A 1000 x 500 mask: the upper limit in the mask's blue on one row, the lower in its red on another.</summary>
    Private Sub WriteMask(ByVal file As String, ByVal upperRow As Integer, ByVal lowerRow As Integer)
        ' The new bitmap starts with every pixel transparent black, so only the two full-width
        ' rows carry limits; both rows must lie in 0-499, or SetPixel throws.
        Using mask As New Bitmap(1000, 500)
            For x = 0 To 999
                ' These are the two colours the drawn-mask test reads back from a mask saved by
                ' the editor, so a loaded mask and a drawn one are written alike.
                mask.SetPixel(x, upperRow, Color.FromArgb(0, 0, 250))
                mask.SetPixel(x, lowerRow, Color.FromArgb(250, 0, 0))
            Next
            mask.Save(file, Imaging.ImageFormat.Png)
        End Using
    End Sub

    ''' <summary>The settings of Setup's e-mail group, typed as a person does.</summary>
    Private Sub TypeMailSettings(ByVal f As TorveTix.Form1, ByVal password As String)
        ShowTabOf(f.Button68)
        f.TextBox71.Text = "operator@localhost"
        f.TextBox72.Text = "localhost"
        ' MailServer accepts the login "operator" only with the password it was built with, so any
        ' other password given here gives a refused login.
        f.TextBox74.Text = "operator"
        f.TextBox73.Text = password
    End Sub

    ' 430-440 MHz: the -30 dBm carrier is row 184 at column 392; the mask's upper line at row 300
    ' is -52 dBm, its lower line at row 490 below the -80 dBm floor (row 447).
    <Fact>
    Public Sub CarrierAboveALoadedMaskRaisesMaxAlarmsAndOneMailWithThePicture()
        ' One carrier at 433.92 MHz and -30 dBm; the server's login and password match what
        ' TypeMailSettings types below.
        Using board As New Board("433.92:-30"), server As New MailServer("operator", "secret")
            Dim f = StartWithBoard(board)
            ' This runs after StartWithBoard has made a fresh working folder current, so mask.png,
            ' and later alarm.png, resolve inside it.
            Dim mask = Path.GetFullPath("mask.png")
            ' Smaller rows are higher levels: the carrier's row 184 lies above the upper line at
            ' 300, so it raises MAX, while the floor's row 447 stays above the lower line at 490,
            ' so no MIN line is expected.
            WriteMask(mask, 300, 490)
            OnUi(Sub()
                     TypeMailSettings(f, "secret")
                     f.CheckBox5.Checked = True
                     ShowTabOf(f.Button60)
                     ShowPanel(f, f.GroupBox16)
                     ' The answer is queued before the click because Button60 opens the modal file
                     ' dialog and does not return until the dialog is answered.
                     AnswerFileDialog(mask)
                     f.Button60.PerformClick()
                     ' The 430-440 MHz span is set after the mask is loaded; the row and column
                     ' figures above belong to this span.
                     f.TextBox1.Text = "430"
                     f.TextBox2.Text = "440"
                     Sweep(f, 1500)
                     Assert.Equal("ALARM: MAX", f.Label85.Text)
                     Assert.NotEmpty(f.ListBox2.Items)
                     Dim levels As New List(Of Double)
                     For Each line As String In f.ListBox2.Items
                         ' The pattern fixes the whole line format: five digits, a point and three
                         ' digits for the frequency, then one negative level with one decimal
                         ' ending the line, e.g. " - MAX Treshold Alarm at:00433.920 MHz - -30.0
                         ' dBm".
                         Dim m = Regex.Match(line, " - MAX Treshold Alarm at:(\d{5}\.\d{3}) MHz - (-\d+\.\d) dBm$")
                         Assert.True(m.Success, line)
                         ' Val("00433.920") is 433.92; the range admits only the sweep points
                         ' around the carrier, so an alarm from the floor fails here.
                         Assert.InRange(Val(m.Groups(1).Value), 433.5, 434.4)
                         levels.Add(Val(m.Groups(2).Value))
                     Next
                     ' Lines from the carrier's skirts may be lower, but the highest must be
                     ' within 2 dB of the -30 dBm carrier.
                     Assert.InRange(levels.Max, -32, -28)
                 End Sub)
            Assert.True(File.Exists("alarm.png"))
            Dim mails = server.Messages
            ' Many MAX lines are logged, but the sweep must send only one mail.
            Assert.Single(mails)
            Assert.Contains("TRIGGER ALARM!", mails(0))
            ' The picture is the part that the HTML body names as cid:image1.
            Assert.Contains("src=3D""cid:image1""", mails(0))
            ' (?i) lets the header names match in any case; the three headers must come in this
            ' order, CRLF-separated, and be followed directly by the blank line and the base64
            ' data.
            Assert.Matches("(?i)content-type: image/png\r\ncontent-transfer-encoding: base64\r\ncontent-id: <image1>\r\n\r\niVBORw0KGgo", mails(0))
        End Using
    End Sub

    <Fact>
    Public Sub MaskDrawnInTheEditorIsSavedUsedAndCleared()
        Using board As New Board("433.92:-30")
            Dim f = SweepFrom430To440(board, 800)
            Dim saved = Path.GetFullPath("drawn.png")
            OnUi(Sub()
                     ShowTabOf(f.Button63)
                     f.Button63.PerformClick()
                     f.Button65.PerformClick()
                     ' Left drags draw the upper limit, right drags the lower one.
                     For x = 0 To 1000 Step 50
                         ' x runs 0, 50, ..., 1000, and Math.Min turns the last step into 999, so
                         ' both drags cover the mask's full width, 0-999.
                         Mouse(f.PictureBox8, "MouseMove", MouseButtons.Left, Math.Min(x, 999), 300)
                         Mouse(f.PictureBox8, "MouseMove", MouseButtons.Right, Math.Min(x, 999), 490)
                     Next
                     ' Queued before Button64, whose save dialog would otherwise block; the file
                     ' it writes is read back below.
                     AnswerFileDialog(saved)
                     f.Button64.PerformClick()
                     f.Button66.PerformClick()
                     ShowTabOf(f.Button1)
                     ' The drawn rows equal the loaded mask's 300 and 490, so the sweep must give
                     ' the same MAX alarm.
                     Sweep(f, 800)
                     Assert.Equal("ALARM: MAX", f.Label85.Text)

                     ShowPanel(f, f.GroupBox16)
                     f.Button61.PerformClick()
                     ' The count is taken before the sweep, so any line that sweep adds fails the
                     ' check below.
                     Dim logged = f.ListBox2.Items.Count
                     Sweep(f, 600)
                     ' After Button61, the sweep must report OK and log nothing, yet the earlier
                     ' lines stay until Button62 empties the list.
                     Assert.Equal("STATUS: OK", f.Label85.Text)
                     Assert.Equal(logged, f.ListBox2.Items.Count)
                     ShowTabOf(f.Button62)
                     f.Button62.PerformClick()
                     Assert.Empty(f.ListBox2.Items)
                 End Sub)
            ' The Bitmap is disposed in Using, because a GDI+ bitmap keeps its file open while it
            ' lives.
            Using drawn As New Bitmap(saved)
                ' ToArgb compares the 32-bit values alone; column 500 lies mid-way along both
                ' drawn lines.
                Assert.Equal(Color.FromArgb(0, 0, 250).ToArgb, drawn.GetPixel(500, 300).ToArgb)
                Assert.Equal(Color.FromArgb(250, 0, 0).ToArgb, drawn.GetPixel(500, 490).ToArgb)
            End Using
        End Using
    End Sub

    ''' <summary>Reads the port: Mono never raises DataReceived, so the handler is called as the port would.</summary>
    Private Sub ReadPort(ByVal f As TorveTix.Form1)
        ' e is passed as Nothing, so this works only while the handler leaves its second argument
        ' unused; a renamed handler makes GetMethod return Nothing.
        GetType(TorveTix.Form1).GetMethod("SerialPort1_DataReceived", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.SerialPort1, Nothing})
    End Sub

    ''' <summary>Opens the receiver's port as typed in Setup, lets a sentence arrive and shows it.</summary>
    Private Sub UseReceiver(ByVal f As TorveTix.Form1, ByVal gps As Gps)
        ShowTabOf(f.CheckBox4)
        ' The path must be in the box before CheckBox4 is checked, as checking it opens the port
        ' named there.
        f.ComboBox3.Text = gps.Port
        f.CheckBox4.Checked = True
        ' The receiver sends one sentence a second, so 1500 ms makes sure one has arrived before
        ' the read, and 700 ms lets the window show it.
        Pump(1500)
        ReadPort(f)
        Pump(700)
    End Sub

    ' The receiver moves half a minute of latitude north a second. The log runs while the sweep
    ' does, and the receiver is read twice during it.
    <Fact>
    Public Sub MarkerOneLogRecordsTheLevelAndThePositionOfTheMovingReceiver()
        ' The third carrier field is the width; the receiver moves 0.5 minute of latitude north
        ' with each sentence.
        Using board As New Board("433.92:-30:0.2"), gps As New Gps("48.1173", "11.516667", "0.5")
            Dim f = SweepFrom430To440(board, 800)
            Dim log = Path.GetFullPath("marker.sfl")
            Dim shown As New List(Of String)
            OnUi(Sub()
                     UseReceiver(f, gps)
                     shown.Add(f.TextBox69.Text)
                     ShowTabOf(f.Button52)
                     ' Column 392 is the carrier's column, so marker 1 sits on 433.92 MHz, the
                     ' first line the log must hold.
                     ClickSpectrum(f, MouseButtons.Left, 392)
                     AnswerFileDialog(log)
                     ' Each step runs 1200 ms after the last one, longer than one sentence a
                     ' second, so each read sees a newer position; the latitude is recorded before
                     ' the second read and before the log stops.
                     InTurn(1200, Sub() f.Button52.PerformClick(),
                                  Sub() ReadPort(f),
                                  Sub()
                                      shown.Add(f.TextBox69.Text)
                                      ReadPort(f)
                                  End Sub,
                                  Sub()
                                      shown.Add(f.TextBox69.Text)
                                      f.Button52.PerformClick()
                                  End Sub,
                                  Sub() f.Button1.PerformClick())
                     ' The queued steps fire from the message pumping of the sweep this click
                     ' starts; the last step presses Button1 again, after which this call returns.
                     f.Button1.PerformClick()
                     Assert.Equal("Start Log on Marker 1", f.Button52.Text)
                 End Sub)
            ' Strictly rising latitudes show that each read took a later sentence.
            Assert.True(Val(shown(0)) < Val(shown(1)) AndAlso Val(shown(1)) < Val(shown(2)), String.Join(" ", shown))
            Dim lines = File.ReadAllLines(log)
            Assert.Equal("433.920", lines(0))
            Assert.Equal("---", lines(2))
            ' After three header lines, each record is four lines: level, latitude, longitude and
            ' "---".
            Assert.True((lines.Length - 3) Mod 4 = 0)
            Dim latitudes As New List(Of String)
            For r = 3 To lines.Length - 1 Step 4
                Assert.InRange(Val(lines(r)), -32, -28)
                latitudes.Add(lines(r + 1))
                ' The longitude never moves and is written with five decimals, so 11.516667
                ' becomes 11.51667.
                Assert.Equal({"11.51667", "---"}, lines.Skip(r + 2).Take(2))
            Next
            ' The records follow the position shown while they were written.
            Assert.Equal(shown, latitudes.Distinct)
        End Using
    End Sub

    ' A northern and eastern position, and a southern and western one (shown negative).
    <Theory>
    <InlineData("48.1173", "11.516667", ",4807.038,N,01131.000,E,", "48.11730", "11.51667")>
    <InlineData("-33.8568", "-151.2093", ",3351.408,S,15112.558,W,", "-33.85680", "-151.20930")>
    Public Sub GpsPositionAndTimeAreShownAndTheSavedPositionAndPortAreReloaded(ByVal latitude As String, ByVal longitude As String, ByVal sent As String, ByVal shownLatitude As String, ByVal shownLongitude As String)
        Using gps As New Gps(latitude, longitude)
            Dim f = StartProgram()
            OnUi(Sub() UseReceiver(f, gps))
            OnUi(Sub()
                     ' The raw sentence holds degrees and minutes: 0.1173 × 60 = 7.038 gives
                     ' "4807.038,N", 0.516667 × 60 = 31.000 gives "01131.000,E", and 0.8568 × 60 =
                     ' 51.408 gives "3351.408,S".
                     Assert.StartsWith("$GPGGA,", f.Label75.Text)
                     Assert.Contains(sent, f.Label75.Text)
                     Assert.Equal({shownLatitude, shownLongitude}, {f.TextBox69.Text, f.TextBox70.Text})
                     ' The time reads like "12H34M56": two digits each for hours, minutes and
                     ' seconds.
                     Assert.Matches("^\d\dH\d\dM\d\d$", f.Label128.Text)
                     ' Button54 keeps the position before CheckBox4 closes the port; Restart must
                     ' then bring back both the port and the position.
                     f.Button54.PerformClick()
                     f.CheckBox4.Checked = False
                 End Sub)
            f = Restart()
            OnUi(Sub()
                     Assert.Equal(gps.Port, f.ComboBox3.Text)
                     Assert.Equal({shownLatitude, shownLongitude}, {f.TextBox69.Text, f.TextBox70.Text})
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EmailSettingsAreKeptAndTheTestMailArrivesOnlyWithTheRightLogin()
        Using server As New MailServer("operator", "secret")
            Dim f = StartProgram()
            OnUi(Sub()
                     TypeMailSettings(f, "secret")
                     ' Button68 keeps the typed settings, and Restart checks that all four, the
                     ' password included, come back.
                     f.Button68.PerformClick()
                 End Sub)
            f = Restart()
            OnUi(Sub()
                     Assert.Equal({"operator@localhost", "localhost", "operator", "secret"}, {f.TextBox71.Text, f.TextBox72.Text, f.TextBox74.Text, f.TextBox73.Text})
                     ShowTabOf(f.Button67)
                     ' Sent with the right password; the second press, with a wrong one, must add
                     ' nothing, so one mail is expected in all.
                     f.Button67.PerformClick()
                     ' A refused login shows nothing and sends nothing.
                     f.TextBox73.Text = "wrong"
                     f.Button67.PerformClick()
                 End Sub)
            ' Messages lists the server's mail files sorted by name, and it is read only after the
            ' UI work has finished.
            Dim mails = server.Messages
            Assert.Single(mails)
            Assert.Contains("e-mail test", mails(0))
            Assert.Contains("To: operator@localhost", mails(0))
        End Using
    End Sub
End Class
