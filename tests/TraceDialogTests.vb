Imports System.IO
Imports System.Reflection

''' <summary>Jobs 12, 13 and 31 (colours): the Trace group's dialogs Form6, Form7 and Form8.</summary>
Public Class TraceDialogTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ''' <summary>
    ''' Starts the program with a LIVE sweep of 500 points (a ramp of raw levels, as the board's
    ''' answer leaves it in d), copies it into memory with the strip under LIVE, lets
    ''' <paramref name="lower"/> counts off LIVE, sets Form6 through its icon button and turns MATH on.
    ''' </summary>
    Private Function MathOnLiveMemory(ByVal lower As Integer, ByVal setForm6 As Action) As TorveTix.Form1
        Dim f = StartProgram()
        OnUi(Sub()
                 Dim d = CType(GetField(f, "d"), Single(,))
                 SetField(f, "steps", 500)
                 For i = 0 To 499
                     d(i * 4, 1) = 200 + i Mod 100
                 Next
                 Pump(300)
                 f.Button93.PerformClick()
                 Pump(400)
                 For i = 0 To 499
                     d(i * 4, 1) -= lower
                 Next
                 WhenShown(TorveTix.My.MyProject.Forms.Form6, setForm6)
                 f.Button91.PerformClick()
                 f.Button92.PerformClick()
                 Pump(400)
             End Sub)
        Return f
    End Function

    <Fact>
    Public Sub LiveMinusMemoryDrawsFlatMathTraceAtZeroDbWithCaption()
        Dim f = MathOnLiveMemory(0, Sub() TorveTix.My.MyProject.Forms.Form6.Button1.PerformClick())
        OnUi(Sub()
                 Dim trace6 = CType(GetField(f, "trace6"), Point())
                 ' 0 dB on the starting scale, 5 dB at row 0 to -90 dB at row 500.
                 Dim zero As Single = -500 / 95 * (0 - 5)
                 Assert.Equal(998, trace6(499).X)
                 Assert.All(trace6, Sub(p) Assert.InRange(p.Y, zero - 1, zero + 1))
                 Assert.True(TextShown(f, "LIVE - MEM", 10, Color.White, New Point(110, 10), 500))
             End Sub)
    End Sub

    <Fact>
    Public Sub SwrModeDrawsSwrTraceAndScale()
        ' LIVE 105 counts (20.1 dB) under the reference: return loss 20 dB is SWR 1.22, drawn 100
        ' rows per unit up from row 550 on the fine scale.
        Dim f = MathOnLiveMemory(105, Sub()
                                          TorveTix.My.MyProject.Forms.Form6.CheckBox1.Checked = True
                                          TorveTix.My.MyProject.Forms.Form6.Button1.PerformClick()
                                      End Sub)
        OnUi(Sub()
                 Dim trace6 = CType(GetField(f, "trace6"), Point())
                 Assert.All(trace6, Sub(p) Assert.InRange(p.Y, 550 - 122 - 1, 550 - 122 + 1))
                 Assert.True(TextShown(f, "SWR Measurement", 10, Color.White, New Point(110, 10), 500))
                 Assert.True(TextShown(f, "5.00 SWR", 8, Color.Gray, New Point(950, 50)))
                 ' On the mirrored view (negative LOF) a point marker at column 600 stands on point
                 ' 200 of 35-4400 MHz, and names its frequency.
                 f.TextBox7.Text = "-100"
                 ClickSpectrum(f, MouseButtons.Right, 600)
                 Pump(400)
                 Dim marked = CType(GetField(f, "trace6"), Point())(200)
                 Assert.Equal(600, marked.X)
                 Assert.True(TextShown(f, "1781.000 MHz", 8, Color.Red, New Point(606, marked.Y - 30)))
             End Sub)
        ' Impedance instead of SWR: 50 Ohm x (1.22 - 1) is 11.1 Ohm, exported as the plot gives it.
        OnUi(Sub()
                 f.TextBox7.Text = "0"
                 Dim form6 = TorveTix.My.MyProject.Forms.Form6
                 WhenShown(form6, Sub()
                                      form6.CheckBox2.Checked = True
                                      form6.Button1.PerformClick()
                                  End Sub)
                 f.Button91.PerformClick()
                 Pump(400)
             End Sub)
        Dim lines = Export(f, Function(form7) form7.RadioButton5)
        Assert.StartsWith("WELNEFEN Simple Spectrum Analyser - Exported Impedance Trace on ", lines(0))
        Assert.Equal("Frequency,Ohm", lines(1))
        Assert.All(lines.Skip(2), Sub(l) Assert.InRange(Val(l.Split(","c)(1)), 10.5, 11.7))
    End Sub

    ''' <summary>Exports through the Trace group's icon button the trace chosen in Form7, with the "," separator.</summary>
    Private Function Export(ByVal f As TorveTix.Form1, ByVal trace As Func(Of TorveTix.Form7, RadioButton)) As String()
        Dim csv = Path.Combine(Environment.CurrentDirectory, Guid.NewGuid.ToString("N") & ".csv")
        OnUi(Sub()
                 Dim form7 = TorveTix.My.MyProject.Forms.Form7
                 WhenShown(form7, Sub()
                                      trace(form7).PerformClick()
                                      form7.RadioButton10.PerformClick()
                                      form7.Button1.PerformClick()
                                      AnswerFileDialog(csv)
                                  End Sub)
                 f.Button99.PerformClick()
                 Pump(1000)
             End Sub)
        Return File.ReadAllLines(csv)
    End Function

    ' The first point, raw 200, exported from the normal view, the full-screen waterfall and the
    ' mirrored view (negative LOF): always the start frequency and the same level.
    <Fact>
    Public Sub ExportWithCommaWritesHeaderAndOneRowPerPoint()
        Dim f = StartProgram()
        OnUi(Sub()
                 Dim d = CType(GetField(f, "d"), Single(,))
                 SetField(f, "steps", 500)
                 d(0, 1) = 200
             End Sub)
        Dim lines = Export(f, Function(form7) form7.RadioButton1)
        Assert.StartsWith("WELNEFEN Simple Spectrum Analyser - Exported LIVE Trace on ", lines(0))
        Assert.Equal("Frequency,dBm", lines(1))
        Assert.Equal(2 + 500, lines.Length)
        Assert.All(lines.Skip(2), Sub(l) Assert.Equal(2, l.Split(","c).Length))
        For Each view In {"normal", "full screen", "mirrored"}
            If view = "full screen" Then OnUi(Sub() ClickOn(f.PictureBox2))
            If view = "mirrored" Then OnUi(Sub()
                                               ClickOn(f.PictureBox2)
                                               f.TextBox7.Text = "-100"
                                           End Sub)
            If view <> "normal" Then lines = Export(f, Function(form7) form7.RadioButton1)
            ' The full-screen waterfall draws 0.95 dB a row.
            Dim first = lines(2).Split(","c), tolerance = If(view = "full screen", 1, 0.2)
            Assert.Equal(35, Val(first(0)))
            Assert.InRange(Val(first(1)), 200 * 0.191187 - 87.139634 - tolerance, 200 * 0.191187 - 87.139634 + tolerance)
        Next
    End Sub

    <Fact>
    Public Sub ColourChosenWithOkIsStoredAndDrawnCancelIsNot()
        Dim f = StartProgram()
        Dim navy = Color.FromArgb(0, 0, 90), olive = Color.FromArgb(90, 90, 0)
        Assert.Equal(Color.FromArgb(0, 192, 0).ToArgb, CInt(RegistryValue("Colour 2")))
        OnUi(Sub()
                 Dim form8 = TorveTix.My.MyProject.Forms.Form8
                 For Each closer In {form8.Button1, form8.Button2}
                     Dim chosen = If(closer Is form8.Button1, navy, olive)
                     WhenShown(form8, Sub()
                                          WhenDialogShown(Sub(dialog)
                                                              dialog.Color = chosen
                                                              CType(GetField(dialog, "okButton"), Button).PerformClick()
                                                          End Sub)
                                          ClickOn(form8.PictureBox1)
                                          closer.PerformClick()
                                      End Sub)
                     f.TabControl1.SelectedTab = f.TabPage3
                     f.Button100.PerformClick()
                     f.TabControl1.SelectedTab = f.TabPage1
                     Pump(400)
                     Assert.Equal(navy.ToArgb, CInt(RegistryValue("Colour 1")))
                     Assert.Equal(navy.ToArgb, form8.PictureBox1.BackColor.ToArgb)
                     Assert.Equal(navy.ToArgb, CType(GetField(f, "bmp"), Bitmap).GetPixel(550, 260).ToArgb)
                 Next
             End Sub)
    End Sub

    ''' <summary>
    ''' Whether the spectrum shows the text as drawing it alone on the background, as often as
    ''' the program does (the captions once per sweep point), gives it.
    ''' </summary>
    Private Function TextShown(ByVal f As TorveTix.Form1, ByVal text As String, ByVal size As Single, ByVal colour As Color, ByVal at As Point, Optional ByVal times As Integer = 1) As Boolean
        Dim bmp = CType(GetField(f, "bmp"), Bitmap)
        Dim back = TorveTix.My.MyProject.Forms.Form8.PictureBox1.BackColor
        Dim alone As New Bitmap(bmp.Width, bmp.Height)
        Using g = Graphics.FromImage(alone)
            g.Clear(back)
            For n = 1 To times
                g.DrawString(text, New Font("Tahoma", size), New SolidBrush(colour), at)
            Next
        End Using
        Dim ink = 0, same = 0
        For x = at.X To Math.Min(at.X + 200, bmp.Width - 1)
            For y = at.Y To at.Y + 25
                If alone.GetPixel(x, y).ToArgb <> back.ToArgb Then
                    ink += 1
                    If bmp.GetPixel(x, y).ToArgb = alone.GetPixel(x, y).ToArgb Then same += 1
                End If
            Next
        Next
        Return ink > 0 AndAlso same >= 0.9 * ink
    End Function

End Class
