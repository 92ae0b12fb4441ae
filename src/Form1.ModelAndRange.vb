' Responds to the user's choice of synthesizer model and to edits of the sweep range, keeping the
' form's shared state consistent. Choosing a model writes it to the per-user registry and sets
' min_freq, max_freq and freq_corrector. It then rewrites the start and stop boxes, whose
' TextChanged handlers normalize the text and call update_center_frequency. The start, stop and
' TextBox25 frequency boxes open Form3 as a modal entry pad and accept its reply only inside the
' model's limits. Other handlers validate and store nine named frequency presets, save the
' spectrum bitmap, redraw on a timer, toggle the full-screen waterfall and recompute the
' per-sample frequency step shown beside each sample count.
Imports System
Imports System.IO
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each recognized model string sets the limits in MHz. Text matching none of them leaves
    ''' min_freq, max_freq and freq_corrector unchanged, but the rest of the handler still runs,
    ''' rewriting the boxes and clearing d. Because TextChanged is handled as well, typing into the
    ''' combo runs this on every keystroke.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged, ComboBox4.TextChanged

        If ComboBox4.Text = "ADF4350 (138MHz-4.4GHz)" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "ADF Version", "ADF4350")
            min_freq = 138
            max_freq = 4400
            freq_corrector = 1
        End If

        If ComboBox4.Text = "ADF4351 (35MHz-4.4GHz)" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "ADF Version", "ADF4351")
            min_freq = 35
            max_freq = 4400
            freq_corrector = 1
        End If

        If ComboBox4.Text = "D6 JTGP-1033 with ADF4351" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "ADF Version", "ADF4351 - NWT Clone")
            min_freq = 35
            max_freq = 4400
            freq_corrector = 1
            ' Only the two board entries that set first_time raise it; the other models leave it
            ' as it was.
            first_time = True
        End If

        If ComboBox4.Text = "LTDZ 35-4400M with ADF4351" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "ADF Version", "LTDZ 35-4400M with ADF4351")
            min_freq = 35
            max_freq = 4400
            freq_corrector = 1
            first_time = True
        End If

        If ComboBox4.Text = "MAX2870 (21MHz-6.2GHz)" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "ADF Version", "MAX2870")
            min_freq = 21
            max_freq = 6200
            freq_corrector = 1
        End If

        ' The three AD9xxx entries are the only ones that set freq_corrector to 10.
        If ComboBox4.Text = "AD9951 (40KHz-160MHz)" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "ADF Version", "AD9951")
            min_freq = 0.04
            max_freq = 160
            freq_corrector = 10
        End If

        If ComboBox4.Text = "AD9858 (0.1MHz-550MHz)" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "ADF Version", "AD9858")
            min_freq = 0.1
            max_freq = 550
            freq_corrector = 10
        End If

        If ComboBox4.Text = "AD9857 (0.05MHz-600MHz)" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "ADF Version", "AD9857")
            min_freq = 0.05
            max_freq = 600
            freq_corrector = 10
        End If

        ' Assigning the start and stop boxes fires their TextChanged handlers, which reformat each
        ' value to three decimals and call update_center_frequency, so the center value follows
        ' the new range.
        TextBox1.Text = Trim(Str(min_freq))

        TextBox2.Text = Trim(Str(max_freq))

        ' The step per sample is the span divided by the ComboBox8 sample count: for 35 to 4400
        ' MHz and 1000 samples, 4365 / 1000 gives 4.365. The comma replacement keeps a period as
        ' the decimal separator on locales that format with a comma, since Val reads only periods.
        TextBox24.Text = Replace(Format((Val(TextBox2.Text) - Val(TextBox1.Text)) / Val(ComboBox8.Text), "0.000"), ",", ".")

        ' marker and marker1 are positions on a 0 to 1000 scale across the span; 0 and 1000 put
        ' them at the two ends.
        marker = 0

        marker1 = 1000

        ' The marker frequency is start + span / 1000 * position, truncated by Int. With 35 to
        ' 4400 and marker 0 this gives 35.000; the next line, with marker1 at 1000, gives 35 +
        ' 4.365 * 1000 = 4400.000.
        TextBox4.Text = Format((Int(Val(TextBox1.Text) + ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) * marker)), ".000")

        TextBox5.Text = Format(((Int(Val(TextBox1.Text) + ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) * marker1))), ".000")

        ' Rows 1 to 4000 of d each get the values 0, 255, 0, 0 in columns 1 to 4 whenever this
        ' handler runs.
        For j As Integer = 1 To 4000

            d(j, 1) = 0
            d(j, 2) = 255
            d(j, 3) = 0
            d(j, 4) = 0

        Next

        avg = 1

        update_center_frequency()

        ' The five labels show the range multiplied by 1 to 5. Str yields text and the
        ' multiplication converts it back to a number, so for 35 to 4400 the second line reads 70
        ' MHz - 8800 MHz.
        Label117.Text = Trim(Str(min_freq)) + " MHz" + " - " + Trim(Str(max_freq)) + " MHz"
        Label118.Text = Trim(Str(min_freq) * 2) + " MHz" + " - " + Trim(Str(max_freq) * 2) + " MHz"
        Label120.Text = Trim(Str(min_freq) * 3) + " MHz" + " - " + Trim(Str(max_freq) * 3) + " MHz"
        Label122.Text = Trim(Str(min_freq) * 4) + " MHz" + " - " + Trim(Str(max_freq) * 4) + " MHz"
        Label124.Text = Trim(Str(min_freq) * 5) + " MHz" + " - " + Trim(Str(max_freq) * 5) + " MHz"

        ' k stays 1 when ComboBox7 holds none of the five listed texts, so Label126 then repeats
        ' the fundamental range.
        Dim k As Integer
        k = 1

        If ComboBox7.Text = "Fundamental" Then
            k = 1
        ElseIf ComboBox7.Text = "2nd Harmonic" Then
            k = 2
        ElseIf ComboBox7.Text = "3rd Harmonic" Then
            k = 3
        ElseIf ComboBox7.Text = "4th Harmonic" Then
            k = 4
        ElseIf ComboBox7.Text = "5th Harmonic" Then
            k = 5
        End If

        Label126.Text = "(" + Trim(Str(min_freq) * k) + " MHz" + " - " + Trim(Str(max_freq) * k) + " MHz" + ")"

    End Sub

    ''' <summary>
    ''' Checks the nine start/end pairs in order and stops at the first whose start exceeds its end,
    ''' painting only that pair red and writing nothing. Val reads an empty box as 0, so an empty
    ''' start never fails, while an empty end fails against any positive start. Red boxes from an
    ''' earlier failed click stay red until a click where every pair passes.
    ''' </summary>
    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click

        If Val(TextBox11.Text) > Val(TextBox12.Text) Then
            TextBox11.BackColor = Color.Red
            TextBox12.BackColor = Color.Red
            Exit Sub
        ElseIf Val(TextBox14.Text) > Val(TextBox13.Text) Then
            TextBox14.BackColor = Color.Red
            TextBox13.BackColor = Color.Red
            Exit Sub
        ElseIf Val(TextBox31.Text) > Val(TextBox30.Text) Then
            TextBox31.BackColor = Color.Red
            TextBox30.BackColor = Color.Red
            Exit Sub
        ElseIf Val(TextBox28.Text) > Val(TextBox27.Text) Then
            TextBox28.BackColor = Color.Red
            TextBox27.BackColor = Color.Red
            Exit Sub
        ElseIf Val(TextBox37.Text) > Val(TextBox36.Text) Then
            TextBox37.BackColor = Color.Red
            TextBox36.BackColor = Color.Red
            Exit Sub
        ElseIf Val(TextBox34.Text) > Val(TextBox33.Text) Then
            TextBox34.BackColor = Color.Red
            TextBox33.BackColor = Color.Red
            Exit Sub
        ElseIf Val(TextBox57.Text) > Val(TextBox56.Text) Then
            TextBox57.BackColor = Color.Red
            TextBox56.BackColor = Color.Red
            Exit Sub
        ElseIf Val(TextBox54.Text) > Val(TextBox53.Text) Then
            TextBox54.BackColor = Color.Red
            TextBox53.BackColor = Color.Red
            Exit Sub
        ElseIf Val(TextBox51.Text) > Val(TextBox50.Text) Then
            TextBox51.BackColor = Color.Red
            TextBox50.BackColor = Color.Red
            Exit Sub
        Else
            ' Only when all nine pairs pass are all eighteen boxes reset to light blue and the
            ' values stored.
            TextBox11.BackColor = Color.LightBlue
            TextBox12.BackColor = Color.LightBlue
            TextBox14.BackColor = Color.LightBlue
            TextBox13.BackColor = Color.LightBlue
            TextBox31.BackColor = Color.LightBlue
            TextBox30.BackColor = Color.LightBlue
            TextBox28.BackColor = Color.LightBlue
            TextBox27.BackColor = Color.LightBlue
            TextBox37.BackColor = Color.LightBlue
            TextBox36.BackColor = Color.LightBlue
            TextBox34.BackColor = Color.LightBlue
            TextBox33.BackColor = Color.LightBlue
            TextBox57.BackColor = Color.LightBlue
            TextBox56.BackColor = Color.LightBlue
            TextBox54.BackColor = Color.LightBlue
            TextBox53.BackColor = Color.LightBlue
            TextBox51.BackColor = Color.LightBlue
            TextBox50.BackColor = Color.LightBlue

            TextBox12.BackColor = Color.LightBlue

            ' Names, starts (FnS), ends (FnE) and LOFn values are stored as raw box text under
            ' numbered keys. Pair n uses the same boxes that were checked as pair n above; for
            ' example, preset 1 is TextBox10 with TextBox11 to TextBox12.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset1", TextBox10.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset2", TextBox15.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset3", TextBox32.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset4", TextBox29.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset5", TextBox38.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset6", TextBox35.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset7", TextBox58.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset8", TextBox55.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset9", TextBox52.Text)

            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F1S", TextBox11.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F2S", TextBox14.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F3S", TextBox31.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F4S", TextBox28.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F5S", TextBox37.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F6S", TextBox34.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F7S", TextBox57.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F8S", TextBox54.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F9S", TextBox51.Text)

            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F1E", TextBox12.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F2E", TextBox13.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F3E", TextBox30.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F4E", TextBox27.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F5E", TextBox36.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F6E", TextBox33.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F7E", TextBox56.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F8E", TextBox53.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F9E", TextBox50.Text)

            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF1", TextBox46.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF2", TextBox45.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF3", TextBox44.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF4", TextBox43.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF5", TextBox42.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF6", TextBox41.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF7", TextBox49.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF8", TextBox48.Text)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF9", TextBox47.Text)

            ' preset_buttons is called only after every value has been written.
            preset_buttons()
        End If
    End Sub

    ''' <summary>
    ''' Writes bmp as PNG whatever extension the chosen name has; a cancelled dialog or an empty
    ''' name writes nothing.
    ''' </summary>
    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click

        Dim path As String

        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        path = SaveFileDialog1.FileName

        If path = "" Then

            Exit Sub

        End If

        bmp.Save(path, System.Drawing.Imaging.ImageFormat.Png)

    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick

        ' The timer stays off while a draw runs, so no further Tick is handled until the draw
        ' returns; it is then re-enabled.
        Timer4.Enabled = False

        ' A negative TextBox7 value selects the inverted drawing routine. Zero or a non-numeric
        ' box, which Val reads as 0, uses the normal one.
        If Val(TextBox7.Text) < 0 Then
            DrawSpectrumInverted()
        Else
            DrawSpectrum()
        End If

        Timer4.Enabled = True

    End Sub


    ''' <summary>
    ''' Toggles full-screen waterfall. Each toggle clears one drawing surface and resets wx and
    ''' waterfall_row. Label113 records the switch time in the form 14H05M09.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        wx = 0
        Label113.Text = Format(TimeOfDay.Hour, "00") + "H" + Format(TimeOfDay.Minute, "00") + "M" + Format(TimeOfDay.Second, "00")

        ' Leaving full screen clears grafico2, and entering it clears grafico. Either way the
        ' waterfall restarts at row 0.
        If waterfall_full_screen = True Then
            waterfall_full_screen = False
            grafico2.Clear(Color.Black)
            waterfall_row = 0
        Else
            waterfall_full_screen = True
            grafico.Clear(Color.Black)
            waterfall_row = 0
        End If


        Exit Sub

    End Sub

    Private Sub ComboBox8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox8.SelectedIndexChanged

        ' Uses the same span / sample-count step as the model handler; for example, 0 to 160 MHz
        ' over 400 samples gives 0.400.
        TextBox24.Text = Replace(Format((Val(TextBox2.Text) - Val(TextBox1.Text)) / Val(ComboBox8.Text), "0.000"), ",", ".")

        ' reset_trace is raised because the sample count changed.
        reset_trace = True

    End Sub

    ''' <summary>
    ''' Power Meter Samples: the RBW its range (TextBox23 to TextBox22) gives, as ComboBox8 does for
    ''' the spectrum.
    ''' </summary>
    Private Sub ComboBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.TextChanged

        ' For 100 to 200 MHz and 500 samples, 100 / 500 gives 0.200. Only TextChanged is handled
        ' here.
        TextBox61.Text = Replace(Format((Val(TextBox22.Text) - Val(TextBox23.Text)) / Val(ComboBox2.Text), "0.000"), ",", ".")

    End Sub

    Private Sub TextBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseClick


        ' Form3 is shown modally and its Label1 text is read afterwards; the literal CANCEL means
        ' no value was entered.
        Form3.ShowDialog()

        Dim aux As String
        Dim aux_freq As String

        aux = Form3.Label1.Text
        aux_freq = TextBox1.Text

        If aux = "CANCEL" Then
            Exit Sub
        End If

        ' Val reads only the leading number, so 250 KHz becomes 250 / 1000 = 0.25, formatted as
        ' .250. Text with none of the three unit suffixes leaves aux_freq at the current box
        ' value.
        If InStr(aux, " MHz") > 0 Then
            aux_freq = Replace(Format(Val(aux), ".000"), ",", ".")

        ElseIf InStr(aux, " KHz") > 0 Then
            aux_freq = Replace(Format(Val(aux) / 1000, ".000"), ",", ".")

        ElseIf InStr(aux, " Hz") > 0 Then
            aux_freq = Replace(Format(Val(aux) / 1000000, ".000"), ",", ".")

        End If

        ' The start is accepted only inside the model's limits and not above the stop box;
        ' otherwise TextBox1 keeps its text. An accepted value fires TextBox1_TextChanged.
        If (Val(aux_freq) >= min_freq And Val(aux_freq) <= max_freq And Val(aux_freq) <= Val(TextBox2.Text)) Then
            TextBox1.Text = aux_freq
        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

        ' Commas become periods before Val, which accepts only a period, and the formatted result
        ' is converted back the same way, so 100,5 becomes 100.500. Assigning the result raises
        ' this handler again, but the text is then already in this form and comes out unchanged.
        TextBox1.Text = Replace(Format(Val(Replace(TextBox1.Text, ",", ".")), ".000"), ",", ".")

        ToolTip1.SetToolTip(TextBox1, Me.TextBox1.Text + " MHz")

        update_center_frequency()

    End Sub


    Private Sub TextBox2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox2.MouseClick

        Form3.ShowDialog()

        Dim aux As String
        Dim aux_freq As String

        aux = Form3.Label1.Text

        aux_freq = TextBox2.Text

        If aux = "CANCEL" Then
            Exit Sub
        End If

        If InStr(aux, " MHz") > 0 Then
            aux_freq = Replace(Format(Val(aux), ".000"), ",", ".")

        ElseIf InStr(aux, " KHz") > 0 Then
            aux_freq = Replace(Format(Val(aux) / 1000, ".000"), ",", ".")

        ElseIf InStr(aux, " Hz") > 0 Then
            aux_freq = Replace(Format(Val(aux) / 1000000, ".000"), ",", ".")

        End If

        ' Mirrors the start check: the stop must lie within the model limits and not below the
        ' start box.
        If (Val(aux_freq) >= min_freq And Val(aux_freq) <= max_freq And Val(aux_freq) >= Val(TextBox1.Text)) Then
            TextBox2.Text = aux_freq
        End If

    End Sub


    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

        ' Uses the same comma-to-period normalization as the start box, so the stop value also
        ' ends in three decimals before update_center_frequency runs.
        TextBox2.Text = Replace(Format(Val(Replace(TextBox2.Text, ",", ".")), ".000"), ",", ".")

        ToolTip1.SetToolTip(TextBox2, Me.TextBox2.Text + " MHz")

        update_center_frequency()

    End Sub

    Private Sub TextBox25_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox25.MouseClick

        Form3.ShowDialog()

        Dim aux As String
        Dim aux_freq As String

        aux = Form3.Label1.Text

        aux_freq = TextBox25.Text

        If aux = "CANCEL" Then
            Exit Sub
        End If

        If InStr(aux, " MHz") > 0 Then
            aux_freq = Replace(Format(Val(aux), ".000"), ",", ".")

        ElseIf InStr(aux, " KHz") > 0 Then
            aux_freq = Replace(Format(Val(aux) / 1000, ".000"), ",", ".")

        ElseIf InStr(aux, " Hz") > 0 Then
            aux_freq = Replace(Format(Val(aux) / 1000000, ".000"), ",", ".")

        End If

        ' TextBox25 is checked only against the model limits, with no relation to the start or
        ' stop boxes.
        If (Val(aux_freq) >= min_freq And Val(aux_freq) <= max_freq) Then
            TextBox25.Text = aux_freq
        End If

    End Sub
End Class
