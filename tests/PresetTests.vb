''' <summary>Job 4, the frequency presets, and the span, samples and centre entries of job 3.</summary>
Public Class PresetTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test and disposes it afterwards, so every test begins
    ''' with a freshly started program.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ''' <summary>Clicks the box and answers the keypad it opens with these keys.</summary>
    Private Shared Sub Key(ByVal box As Control, ByVal ParamArray keys() As String)
        ' The keys are set up for Form3 before the click, because the click is what opens the
        ' keypad and the answer must be waiting when it shows.
        KeypadTests.Answer(TorveTix.My.MyProject.Forms.Form3, keys)
        Mouse(box, "MouseClick", MouseButtons.Left, 5, 5)
    End Sub

    <Fact>
    Public Sub ProgrammedPresetSetsTheRangeAfterRestartAndMarkerZooms()
        Dim f = StartProgram()
        OnUi(Sub()
                 ShowTabOf(f.Button38)
                 f.TextBox10.Text = "Band A"
                 ' Band A runs from 500 to 600 MHz with a 9750 MHz LOF, and Button38 stores it.
                 Key(f.TextBox11, "5", "0", "0", "MHz")
                 Key(f.TextBox12, "6", "0", "0", "MHz")
                 Key(f.TextBox46, "9", "7", "5", "0", "MHz")
                 f.Button38.PerformClick()
             End Sub)
        ' The preset has to outlive the restart. The new run returns a new form, so the old
        ' reference is replaced.
        f = Restart()
        OnUi(Sub()
                 ShowTabOf(f.Button2)
                 Assert.Equal("Band A", f.Button2.Text)
                 f.Button2.PerformClick()
                 Assert.Equal({"500.000", "600.000", "9750"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox7.Text})
                 Key(f.TextBox4, "5", "2", "0", "MHz")
                 Key(f.TextBox5, "5", "4", "0", "MHz")
                 ' The marker zoom takes 520 and 540 as the new range, and the centre becomes (520
                 ' + 540) / 2 = 530.
                 f.Button39.PerformClick()
                 Assert.Equal({"520.000", "540.000", "530.000"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox25.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub StartAboveItsEndTurnsRedAndIsRefused()
        Dim f = StartProgram()
        OnUi(Sub()
                 ShowTabOf(f.Button38)
                 Key(f.TextBox14, "5", "0", "0", "MHz")
                 ' The start is keyed as 500 and the end as 400, so the start lies above its end.
                 Key(f.TextBox13, "4", "0", "0", "MHz")
                 f.Button38.PerformClick()
                 Assert.Equal(Color.Red, f.TextBox14.BackColor)
                 ' No F2S value is written, so the refused preset leaves nothing stored.
                 Assert.Null(RegistryValue("F2S"))
                 ShowTabOf(f.Button5)
                 ' The message box that Button5 raises is answered with OK before the click. The
                 ' start then keeps its 35.000 default.
                 Dialogs.Answer("OK")
                 f.Button5.PerformClick()
                 Assert.Equal("35.000", f.TextBox1.Text)
             End Sub)
    End Sub

    ' Span + and - keep the centre; a doubled span stays inside the model's range (35-4400 MHz);
    ' a centre near a limit shrinks the span about it.
    <Fact>
    Public Sub SpanButtonsSamplesAndCentresNearTheLimits()
        Dim f = StartProgram()
        OnUi(Sub()
                 f.TextBox1.Text = "1000"
                 f.TextBox2.Text = "1100"
                 ' Span + doubles the span about the centre. The 100 MHz span around 1050 becomes
                 ' 200, giving 950 to 1150.
                 f.Button8.PerformClick()
                 Assert.Equal({"950.000", "1150.000", "200.000"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox26.Text})
                 f.Button6.PerformClick()
                 ' Two halvings take the span from 200 to 100 to 50, still around 1050, giving
                 ' 1025 to 1075.
                 f.Button6.PerformClick()
                 Assert.Equal({"1025.000", "1075.000", "50.000"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox26.Text})
                 f.ComboBox8.SelectedItem = "1000"
                 ' The step is span divided by samples: 50 / 1000 = 0.050 MHz.
                 Assert.Equal("0.050", f.TextBox24.Text)

                 f.TextBox2.Text = "3400"
                 f.Button8.PerformClick()
                 ' 1025 to 3400 doubled would reach past both limits, so the range is clamped to
                 ' 35 to 4400.
                 Assert.Equal({"35.000", "4400.000", "4365.000"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox26.Text})
                 Key(f.TextBox25, "4", "3", "9", "0", "MHz")
                 ' A 4390 centre is only 10 MHz below the limit, so the half-span shrinks to 10,
                 ' giving 4380 to 4400.
                 Assert.Equal({"4380.000", "4400.000", "20.000"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox26.Text})
                 Key(f.TextBox25, "4", "0", "MHz")
                 ' A 40 centre is 5 MHz above 35, so the range becomes 35 to 45.
                 Assert.Equal({"35.000", "45.000", "10.000"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox26.Text})
             End Sub)
    End Sub
End Class
