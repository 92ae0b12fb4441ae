Imports System.IO

''' <summary>The data files shipped beside the program: presets.ini, "Reflectometer VoP.ini" and "transponder names.txt".</summary>
Public Class DataFileTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    <Fact>
    Public Sub PresetListSetsStartStopAndLof()
        ' A blank line and a line that is no preset, as an editor may leave them, are passed over.
        Dim f = StartProgram(Sub(work)
                                 Dim presets = Path.Combine(work, "presets.ini")
                                 File.WriteAllLines(presets, File.ReadAllLines(presets).Concat({"", "no preset"}))
                             End Sub)
        OnUi(Sub()
                 f.Button105.PerformClick()
                 Assert.Equal({"FM broadcast", "Ku low band IF"}, f.ListBox4.Items.Cast(Of String))
                 f.ListBox4.SelectedIndex = 1
                 Assert.Equal({"950.000", "1950.000", "9750"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox7.Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub CableSetsVopAndCalculatedCableIsAdded()
        Dim f = StartProgram()
        OnUi(Sub()
                 ' The NEXT buttons step the measurement panels round to the reflectometer.
                 For Each nextPanel In {f.Button57, f.Button94, f.Button58, f.Button59}
                     nextPanel.PerformClick()
                 Next
                 f.ListBox3.SelectedIndex = 0
                 Assert.Equal("66", f.TextBox83.Text)
                 ' Marker 2 minus marker 1 is 10 MHz; a 12.5 m cable, typed with a decimal comma,
                 ' then gives v/c 83 %.
                 f.TextBox6.Text = "10"
                 Answer("12,5", "OK", "Yes", "Test cable")
                 f.Button102.PerformClick()
                 Assert.Equal(3, f.ListBox3.Items.Count)
             End Sub)
        Assert.Equal("Test cable          ;83%", File.ReadAllLines("Reflectometer VoP.ini").Last())
    End Sub

    ' A file of another kind in transponder_lists, with neither [SATTYPE] nor [DVB], is read to
    ' its end and names no satellite.
    <Fact>
    Public Sub SatelliteListFolderWithAFileOfAnotherKindStillStarts()
        Dim lists = Path.Combine(Application.StartupPath, "transponder_lists")
        Directory.CreateDirectory(lists)
        File.WriteAllLines(Path.Combine(lists, "notes.txt"), {"not a satellite list"})
        Try
            Dim started = Task.Run(Function() StartProgram())
            Assert.True(started.Wait(20000), "the start did not end")
            Assert.Equal(16, CInt(GetField(started.Result, "total_satellite")))
        Finally
            File.Delete(Path.Combine(lists, "notes.txt"))
        End Try
    End Sub

    <Fact>
    Public Sub TransponderNameInsideTheRangeIsDrawn()
        Dim f = StartProgram()
        Dim shown As Bitmap = Nothing
        OnUi(Sub()
                 f.TextBox1.Text = "950"
                 f.TextBox2.Text = "1950"
                 f.CheckBox13.Checked = True
                 Pump(700)
                 shown = New Bitmap(f.PictureBox1.Image)
             End Sub)
        ' "994,..." lies at column (994 - 950) / 1000 * 1000 = 44: a red line from top to bottom.
        For Each row In {150, 250, 350}
            Assert.Equal(Color.Red.ToArgb, shown.GetPixel(44, row).ToArgb)
        Next
    End Sub
End Class

''' <summary>Answers the message boxes, input boxes and file dialogs the program opens.</summary>
Public Module Dialogs
    ''' <summary>
    ''' Answers the next modal dialogs in turn: a message box gets the button named by its
    ''' answer, an input box or file dialog gets the answer typed, then OK or Open.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray answers() As String)
        Dim left As New Queue(Of String)(answers)
        Dim answered As New List(Of Form)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               answered.RemoveAll(Function(o) Not o.Visible)
                               For Each o In Application.OpenForms.Cast(Of Form).Where(Function(w) w.Visible AndAlso w.Modal AndAlso Not answered.Contains(w)).ToList()
                                   answered.Add(o)
                                   Dim a = left.Dequeue()
                                   Dim buttons = o.Controls.OfType(Of Button)()
                                   Dim pressed = buttons.FirstOrDefault(Function(b) b.Text = a)
                                   If pressed Is Nothing Then
                                       Dim box As Control = o.Controls.OfType(Of TextBox).FirstOrDefault
                                       If box Is Nothing Then box = o.Controls.OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                       box.Text = a
                                       pressed = buttons.First(Function(b) b.Text = "OK" OrElse b.Text = "Open")
                                   End If
                                   pressed.PerformClick()
                                   If left.Count = 0 Then t.Dispose() : Exit For
                               Next
                           End Sub
        t.Start()
    End Sub
End Module
