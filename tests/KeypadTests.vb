Imports System.Reflection

''' <summary>
''' The entries made through the frequency keypad (Form3) and the number pad (Form5), and the
''' handlers of the Setup, Power Meter and signal-source boxes that had none.
''' </summary>
Public Class KeypadTests
    Implements IDisposable

    ''' <summary>
    ''' Closes the program after each test; xUnit builds and disposes one instance per test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ''' <summary>
    ''' My.Forms' default instance, the same object the program shows, so Answer can watch it;
    ''' CloseProgram does not reset it, so it outlives restarts.
    ''' </summary>
    Private Shared ReadOnly Property Keypad As TorveTix.Form3
        Get
            Return TorveTix.My.MyProject.Forms.Form3
        End Get
    End Property

    Private Shared ReadOnly Property NumberPad As TorveTix.Form5
        Get
            Return TorveTix.My.MyProject.Forms.Form5
        End Get
    End Property

    ''' <summary>
    ''' Presses the keys with these captions when the dialog next opens; one still open afterwards
    ''' is closed as with its X.
    ''' </summary>
    Friend Shared Sub Answer(ByVal dialog As Form, ByVal ParamArray keys() As String)
        ' WhenShown polls from a UI-thread timer every 50 ms, so the keys are pressed while the
        ' dialog's modal loop is running.
        WhenShown(dialog, Sub()
                              For Each k In keys
                                  ' Single needs exactly one button with this caption among the
                                  ' dialog's direct controls; a button inside a panel is not
                                  ' found.
                                  dialog.Controls.OfType(Of Button).Single(Function(b) b.Text = k).PerformClick()
                              Next
                              ' Closing a dialog that is still open ends its modal loop, so the
                              ' click that opened it can return.
                              If dialog.Visible Then dialog.Close()
                          End Sub)
    End Sub

    ''' <summary>A mouse click on a box: its MouseClick handler runs.</summary>
    Private Shared Sub ClickBox(ByVal box As Control)
        ' Invokes the protected OnMouseClick with a left click at (5, 5), which raises the box's
        ' MouseClick handlers.
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    <Fact>
    Public Sub KeypadSetsStartAndSpanAndAbandonedEntriesChangeNothing()
        Dim f = StartProgram()
        OnUi(Sub()
                 ' Answer is queued before ClickBox, because the click opens the keypad modally
                 ' and returns only once it closes.
                 Answer(Keypad, "1", "0", "0", "MHz")
                 ClickBox(f.TextBox1)
                 Assert.Equal("100 MHz", Keypad.Label1.Text)
                 Assert.Equal("100.000", f.TextBox1.Text)
                 ' With the stop at 4400 (checked below), the centre is (100 + 4400) / 2 = 2250
                 ' and the span is 4400 - 100 = 4300.
                 Assert.Equal("2250.000", f.TextBox25.Text)
                 Assert.Equal("4300.000", f.TextBox26.Text)
                 Assert.Equal("8.600", f.TextBox24.Text)

                 ' No unit key is pressed, so Answer closes the keypad as with its X; the label
                 ' shows CANCEL and TextBox2 keeps 4400.
                 Answer(Keypad, "2", "<-", "2")
                 ClickBox(f.TextBox2)
                 Assert.Equal("CANCEL", Keypad.Label1.Text)
                 Answer(Keypad, "5", "CANCEL")
                 ClickBox(f.TextBox1)
                 Assert.Equal("CANCEL", Keypad.Label1.Text)
                 Assert.Equal("100.000", f.TextBox1.Text)
                 Assert.Equal("4400.000", f.TextBox2.Text)

                 ' 1500 kHz gives a 1.5 MHz span around the 2250 centre: 2250 - 0.75 = 2249.250
                 ' and 2250 + 0.75 = 2250.750.
                 Answer(Keypad, "1", "5", "0", "0", "KHz")
                 ClickBox(f.TextBox26)
                 Assert.Equal("1.500", f.TextBox26.Text)
                 Assert.Equal("2249.250", f.TextBox1.Text)
                 Assert.Equal("2250.750", f.TextBox2.Text)
                 ' The keypad is hidden, not disposed, between uses, so the same default instance
                 ' serves every entry.
                 Assert.False(Keypad.IsDisposed)
             End Sub)
    End Sub

    <Fact>
    Public Sub SignKeyGivesNegativeLofWithItsReadouts()
        Dim f = StartProgram()
        OnUi(Sub()
                 ' Pressing "+/-" before the unit makes the entry negative.
                 Answer(Keypad, "5", "1", "5", "0", "+/-", "MHz")
                 ClickBox(f.TextBox7)
                 Assert.Equal("-5150 MHz", Keypad.Label1.Text)
                 Assert.Equal("-5150", f.TextBox7.Text)
                 Assert.True(f.TextBox39.Visible)
                 ' Str puts a leading space before a non-negative number, so the readout is
                 ' compared in that form.
                 Assert.Equal(Str(Math.Abs(Int(Val(f.TextBox4.Text) - 5150))), f.TextBox39.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SixteenthPresetIsProgrammedSavedAndTunedAfterRestart()
        Dim f = StartProgram()
        OnUi(Sub()
                 ShowTabOf(f.Button88)
                 f.CheckBox8.Checked = True
                 Answer(Keypad, "4", "3", "3", ".", "9", "2", "MHz")
                 f.Button88.PerformClick()
                 Assert.Equal("433.920 MHz", f.Button88.Text)
                 ' A cancelled entry must leave the stored preset's caption unchanged.
                 Answer(Keypad, "CANCEL")
                 f.Button88.PerformClick()
                 Assert.Equal("433.920 MHz", f.Button88.Text)
                 ' Button89 keeps the presets, so Restart must show the caption again and the
                 ' click below tunes to it.
                 f.Button89.PerformClick()
             End Sub)
        f = Restart()
        OnUi(Sub()
                 Assert.Equal("433.920 MHz", f.Button88.Text)
                 ShowTabOf(f.Button88)
                 f.Button88.PerformClick()
                 ' The seven digit labels, read in this order, spell 433.920 MHz with a leading
                 ' zero.
                 Assert.Equal("0433920", f.Label23.Text & f.Label22.Text & f.Label21.Text & f.Label13.Text & f.Label14.Text & f.Label15.Text & f.Label16.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub TypedModelSetsLimitsAndIsStored()
        Dim f = StartProgram()
        OnUi(Sub()
                 ShowTabOf(f.ComboBox4)
                 f.Activate()
                 f.ComboBox4.Focus()
                 Pump(100)
             End Sub)
        ' Real keystrokes are sent outside OnUi, so the UI thread is free to take them; the window
        ' is activated and ComboBox4 focused first, and ctrl+a makes the typed text replace the
        ' old one.
        Diagnostics.Process.Start("xdotool", "key ctrl+a type --delay 5 ""MAX2870 (21MHz-6.2GHz)""").WaitForExit()
        OnUi(Sub()
                 Pump(300)
                 Assert.Equal("MAX2870 (21MHz-6.2GHz)", f.ComboBox4.Text)
                 Assert.Equal("21.000", f.TextBox1.Text)
                 Assert.Equal("6200.000", f.TextBox2.Text)
                 ' Only the model name, without the bracketed range, is stored.
                 Assert.Equal("MAX2870", RegistryValue("ADF Version"))
             End Sub)
    End Sub

    <Fact>
    Public Sub TresholdPercentFromNumberPadMovesTheThresholdLine()
        Dim f = StartProgram()
        OnUi(Sub()
                 Answer(NumberPad, "8", "0", "OK")
                 ClickBox(f.TextBox75)
                 Assert.Equal("80", f.TextBox75.Text)
                 f.CheckBox6.Checked = True
                 ' What a sweep of 500 points leaves for the drawing.
                 SetField(f, "steps", 500)
                 ' DrawSpectrum reads these private fields directly, so no sweep has to run before
                 ' it.
                 SetField(f, "treshold", -40.0F)
                 SetField(f, "maxline", -10.0F)
                 f.DrawSpectrum()
                 Assert.Equal(-40, GetField(f, "tresh_trans"))
             End Sub)
    End Sub

    <Fact>
    Public Sub PowerMeterSamplesShowTheirRbw()
        Dim f = StartProgram()
        OnUi(Sub()
                 ' TextBox61 must hold its value as soon as the text is set, with no sweep or
                 ' pumping.
                 f.ComboBox2.Text = "1000"
                 Assert.Equal("4.262", f.TextBox61.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SymbolRateFromNumberPadIsSaved()
        Dim f = StartProgram()
        OnUi(Sub()
                 Answer(NumberPad, "2", "2", "0", "0", "0", "OK")
                 ClickBox(f.TextBox78)
                 ' The cancelled entry must leave TextBox77 at its stored 3000, while the 22000
                 ' entered above is kept.
                 Answer(NumberPad, "5", "CANCEL")
                 ClickBox(f.TextBox77)
                 ShowTabOf(f.Button72)
                 f.Button72.PerformClick()
                 Assert.Equal("22000", RegistryValue("Min. SR for Ku"))
                 Assert.Equal("3000", RegistryValue("Min. SR for C"))
             End Sub)
    End Sub
End Class
