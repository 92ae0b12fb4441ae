Imports System.Reflection

''' <summary>The jobs that tune the board's output: signal source, harmonics signal source and sweep generator.</summary>
Public Class GeneratorTests
    Implements IDisposable

    Private ReadOnly board As New Board()

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
        board.Dispose()
    End Sub

    <Fact>
    Public Sub SignalSourceDigitsStartStopAndPresetTuning()
        Dim f = StartWithBoard(board)
        OnUi(Sub()
                 ShowTabOf(f.Button9)
                 ' 0 138 000 000 Hz becomes 0 433 920 000 Hz: 1 up 3, 8 up 5 (past 9), 0 down 1, 0 up 2.
                 For Each b In {f.Button11, f.Button11, f.Button11, f.Button13, f.Button13, f.Button13, f.Button13, f.Button13, f.Button25, f.Button15, f.Button15}
                     b.PerformClick()
                 Next
                 f.Button9.PerformClick()
                 Assert.False(f.Button9.Enabled)
                 f.Button90.PerformClick()
                 ' The second preset holds 138.000 MHz.
                 f.Button74.PerformClick()
                 f.Button9.PerformClick()
                 f.Button90.PerformClick()
                 ' A preset whose MHz value times 1000 falls just below the whole kHz in binary.
                 f.CheckBox8.Checked = True
                 KeypadTests.Answer(TorveTix.My.MyProject.Forms.Form3, "2", "5", "6", ".", "0", "2", "5", "MHz")
                 f.Button75.PerformClick()
                 f.CheckBox8.Checked = False
                 f.Button75.PerformClick()
                 f.Button9.PerformClick()
             End Sub)
        Pump(300)
        Assert.Equal({"f0433920000", "x440000000001000000001", "f0138000000", "x440000000001000000001", "f0256025000"}, board.Commands)
    End Sub

    <Fact>
    Public Sub HarmonicsBoxesPreviewAndFrequencyCommands()
        Dim f = StartWithBoard(board)
        OnUi(Sub()
                 Dim boxes = {f.TextBox84, f.TextBox85, f.TextBox86, f.TextBox87, f.TextBox88}
                 ShowTabOf(f.Button107)
                 f.RadioButton2.Checked = True
                 Assert.Equal({False, True, False, False, False}, boxes.Select(Function(b) b.Enabled))
                 f.TextBox85.Text = "867840000"
                 Assert.Equal({433920000.0, 867840000.0, 1301760000.0, 1735680000.0, 2169600000.0}, boxes.Select(Function(b) Val(b.Text)))
                 ' Five markers at whole multiples of the fundamental's column: 433.92 MHz of 5 x 4365
                 ' MHz over 1000 columns is column 20.
                 Dim preview = New Bitmap(f.PictureBox10.Image)
                 For n = 1 To 5
                     Assert.Equal(Color.Green.ToArgb, preview.GetPixel(20 * n, 150).ToArgb)
                 Next
                 f.Button107.PerformClick()
                 f.HScrollBar2.Value = 1000
                 GetType(ScrollBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.HScrollBar2, {New ScrollEventArgs(ScrollEventType.ThumbPosition, 1000)})
                 Assert.Equal({1000000000.0, 2000000000.0, 3000000000.0, 4000000000.0, 5000000000.0}, boxes.Select(Function(b) Val(b.Text)))
                 f.Button103.PerformClick()
                 ' Band n runs from n x 138 to n x 4400 MHz: the fundamental's white band ends at
                 ' column 206, where the 2nd harmonic's red band goes on.
                 f.ComboBox4.SelectedItem = "ADF4350 (138MHz-4.4GHz)"
                 f.TextBox85.Text = "867840000"
                 preview = New Bitmap(f.PictureBox10.Image)
                 Assert.Equal(Color.White.ToArgb, preview.GetPixel(203, 150).ToArgb)
                 Assert.Equal(Color.Red.ToArgb, preview.GetPixel(210, 150).ToArgb)
             End Sub)
        Pump(300)
        Assert.Equal({"f0433920000", "f1000000000", "x440000000001000000001"}, board.Commands.Distinct())
    End Sub

    <Fact>
    Public Sub SweepGeneratorSendsSteppedFrequencies()
        Dim f = StartWithBoard(board)
        OnUi(Sub()
                 ShowTabOf(f.Button33)
                 ' 430 to 440 MHz on the 2nd harmonic: the fundamental steps 215, 217, 219 MHz.
                 f.TextBox16.Text = "430"
                 f.TextBox17.Text = "440"
                 f.TextBox18.Text = "2"
                 f.TextBox19.Text = "20"
                 f.ComboBox7.Text = "2nd Harmonic"
                 f.Button33.PerformClick()
                 Pump(400)
                 f.Button33.PerformClick()
                 Assert.Equal("START", f.Button33.Text)
                 Assert.Contains(Trim(f.Label99.Text), {"430.000 MHz", "434.000 MHz", "438.000 MHz"})
             End Sub)
        Pump(200)
        Dim commands = board.Commands
        Assert.InRange(commands.Length, 6, 20)
        Assert.Equal({"f0215000000", "f0217000000", "f0219000000", "f0215000000"}, commands.Take(4))
        Assert.All(commands, Sub(c) Assert.Contains(c, {"f0215000000", "f0217000000", "f0219000000"}))
    End Sub
End Class
