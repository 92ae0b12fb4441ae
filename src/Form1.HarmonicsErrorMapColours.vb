' Drives a signal-generator tab with five harmonic frequency boxes, a bar-chart preview of the
' harmonic bands, and serial commands that start, retune and stop output. It also builds an error
' map from measured trace files, saves it to error_map.csv, reloads it, and uses it in Cal to
' adjust power readings by interpolation. The generator's run state is read back from
' Button107.Enabled: update_harmonics_preview resends the frequency only while that button is
' disabled, so start, stop and every retune depend on it. Button toggles choose a trace slot, and
' a few settings and nine colours are kept in the per-user registry.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typing a 4th-harmonic value derives the fundamental as a quarter of it, checks it against
    ''' min_freq/max_freq in MHz, and rewrites all five harmonic boxes. The box turns red when the
    ''' value is out of range.
    ''' </summary>
    Private Sub TextBox87_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox87.TextChanged
        If RadioButton4.Checked = True Then
            Dim centrefreq As Double
            ' Val skips the spaces that Format inserts, so a formatted value reads back to the
            ' same number. For example, "400 000 000" gives 100000000 Hz, which is 100 MHz for the
            ' range check.
            centrefreq = Val(TextBox87.Text) / 4
            If centrefreq / 1000000 >= min_freq And centrefreq / 1000000 <= max_freq Then
                TextBox87.BackColor = Color.LimeGreen
                ' The "## ### ### ###" pattern groups the whole-hertz value in threes with spaces.
                ' The box being edited is rewritten as well, and this raises its own TextChanged
                ' again with the formatted text.
                TextBox84.Text = Format((centrefreq * 1), "## ### ### ###")
                TextBox85.Text = Format((centrefreq * 2), "## ### ### ###")
                TextBox86.Text = Format((centrefreq * 3), "## ### ### ###")
                TextBox87.Text = Format((centrefreq * 4), "## ### ### ###")
                TextBox88.Text = Format((centrefreq * 5), "## ### ### ###")
                update_harmonics_preview()
            Else
                TextBox87.BackColor = Color.Red
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as the 4th-harmonic handler, but the typed value is divided by 5 to get the
    ''' fundamental.
    ''' </summary>
    Private Sub TextBox88_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox88.TextChanged
        If RadioButton5.Checked = True Then
            Dim centrefreq As Double
            centrefreq = Val(TextBox88.Text) / 5
            If centrefreq / 1000000 >= min_freq And centrefreq / 1000000 <= max_freq Then
                TextBox88.BackColor = Color.LimeGreen
                TextBox84.Text = Format((centrefreq * 1), "## ### ### ###")
                TextBox85.Text = Format((centrefreq * 2), "## ### ### ###")
                TextBox86.Text = Format((centrefreq * 3), "## ### ### ###")
                TextBox87.Text = Format((centrefreq * 4), "## ### ### ###")
                TextBox88.Text = Format((centrefreq * 5), "## ### ### ###")
                update_harmonics_preview()
            Else
                TextBox88.BackColor = Color.Red
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each of the five radio handlers enables only the harmonic box that belongs to its button and
    ''' disables the other four, so only one box takes input at a time.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = Me.Enabled Then
            TextBox84.Enabled = True
            TextBox85.Enabled = False
            TextBox86.Enabled = False
            TextBox87.Enabled = False
            TextBox88.Enabled = False
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = Me.Enabled Then
            TextBox84.Enabled = False
            TextBox85.Enabled = True
            TextBox86.Enabled = False
            TextBox87.Enabled = False
            TextBox88.Enabled = False
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked = Me.Enabled Then
            TextBox84.Enabled = False
            TextBox85.Enabled = False
            TextBox86.Enabled = True
            TextBox87.Enabled = False
            TextBox88.Enabled = False
        End If

    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked = Me.Enabled Then
            TextBox84.Enabled = False
            TextBox85.Enabled = False
            TextBox86.Enabled = False
            TextBox87.Enabled = True
            TextBox88.Enabled = False
        End If
    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked = Me.Enabled Then
            TextBox84.Enabled = False
            TextBox85.Enabled = False
            TextBox86.Enabled = False
            TextBox87.Enabled = False
            TextBox88.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Starts output only when Button1 reads "START". It then locks this button, enables the stop
    ''' button (Button103), and sends the frequency command.
    ''' </summary>
    Private Sub Button107_Click(sender As System.Object, e As System.EventArgs) Handles Button107.Click

        Dim cmd() As Byte = {143, 120}
        Dim cmd2 As String
        If Button1.Text = "START" Then
            Button107.Enabled = 0
            Button107.BackColor = Color.Green
            Button103.Enabled = 1

            ' Closing first ensures the port is free before OpenComPort reopens it for this one
            ' command.
            CloseComPort()


            ' The fundamental in hertz, with spaces stripped, is offset by (calibration / 10) *
            ' freq_corrector. Trim removes the leading space that Str puts on positive numbers.
            cmd2 = Trim(Str(Val(TextBox84.Text.Replace(" ", "")) + ((calibration / 10) * freq_corrector)))
            ' The command expects ten digits, so the value is zero-padded on the left. For
            ' example, 100000000 becomes "0100000000" when the offset is zero.
            Do While Len(cmd2) < 10
                cmd2 = "0" & cmd2
            Loop

            Debug.Print(cmd2)
            OpenComPort()
            ' Only the first byte of cmd is written before the text command. This handler puts "f"
            ' directly in front of the padded digits.
            mySerialPort.Write(cmd, 0, 1)
            mySerialPort.Write("f" & cmd2)
            CloseComPort()
            update_harmonics_preview()
        End If



    End Sub

    ''' <summary>
    ''' Stops output. It restores the start button so that update_harmonics_preview no longer
    ''' resends frequencies, then writes the lead byte and a fixed command string.
    ''' </summary>
    Private Sub Button103_Click(sender As System.Object, e As System.EventArgs) Handles Button103.Click
        Dim cmd() As Byte = {143, 120}
        Dim cmd2 As String
        Button103.Enabled = 0
        Button107.Enabled = 1
        Button107.BackColor = Color.Transparent
        CloseComPort()

        cmd2 = "x440000000001000000001"
        Debug.Print(cmd2)
        OpenComPort()
        mySerialPort.Write(cmd, 0, 1)
        mySerialPort.Write(cmd2)
        CloseComPort()

    End Sub

    ''' <summary>
    ''' Maps the chosen harmonic name to a multiplier and shows the tunable range for that harmonic.
    ''' For example, with min 100 and max 300, "3rd Harmonic" gives "(300 MHz - 900 MHz)". Unmatched
    ''' text keeps the multiplier at 1.
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged
        Dim mult As Integer = 1

        If ComboBox7.Text = "Fundamental" Then
            mult = 1
        ElseIf ComboBox7.Text = "2nd Harmonic" Then
            mult = 2
        ElseIf ComboBox7.Text = "3rd Harmonic" Then
            mult = 3
        ElseIf ComboBox7.Text = "4th Harmonic" Then
            mult = 4
        ElseIf ComboBox7.Text = "5th Harmonic" Then
            mult = 5
        End If
        Label126.Text = "(" & Trim(CDbl(Str(min_freq)) * mult) & " MHz - " & Trim(CDbl(Str(max_freq)) * mult) & " MHz)"
    End Sub
    ''' <summary>
    ''' Redraws the harmonic preview into bmp4 through grafico4, then pushes it to PictureBox10. If
    ''' the generator is running, it also resends the current fundamental frequency, so every retune
    ''' path that calls this method also retunes the hardware.
    ''' </summary>
    Public Sub update_harmonics_preview()
        Dim blackbrush As New SolidBrush(Color.Black)
        Dim bluebrush As New SolidBrush(Color.Blue)
        Dim redbrush As New SolidBrush(Color.Red)
        Dim orangebrush As New SolidBrush(Color.Orange)
        Dim yellowbrush As New SolidBrush(Color.Yellow)
        Dim pinkbrush As New SolidBrush(Color.Pink)
        Dim whitebrush As New SolidBrush(Color.White)
        Dim x As Integer

        ' Pixels per MHz, chosen so that 1000 pixels cover five times the span. For example, min
        ' 100 and max 300 gives ratiox = 1000 / 1000 = 1, so the fundamental band spans pixels 100
        ' to 300.
        Dim ratiox As Single = 1000 / ((max_freq - min_freq) * 5)
        grafico4.Clear(Color.Black)

        ' The bands go from 5th to fundamental, each with a lower top edge, and band n runs from n
        ' times min to n times max. Later bands paint over earlier ones, so the fundamental ends
        ' up in front.
        grafico4.FillRectangle(pinkbrush, min_freq * 5 * ratiox, 40, (max_freq - min_freq) * 5 * ratiox, 200)
        grafico4.FillRectangle(yellowbrush, min_freq * 4 * ratiox, 60, (max_freq - min_freq) * 4 * ratiox, 200)
        grafico4.FillRectangle(orangebrush, min_freq * 3 * ratiox, 80, (max_freq - min_freq) * 3 * ratiox, 200)
        grafico4.FillRectangle(redbrush, min_freq * 2 * ratiox, 100, (max_freq - min_freq) * 2 * ratiox, 200)
        grafico4.FillRectangle(whitebrush, min_freq * 1 * ratiox, 120, (max_freq - min_freq) * 1 * ratiox, 200)

        ' Random-height green strokes between y 180 and 200 draw a noise floor across the full
        ' 1000-pixel width.
        For x = 1 To 1000
            grafico4.DrawLine(cor_verde, x, 180 + 0 - (Rnd() * 20), x, 200 + 0)
        Next

        Dim fundamental_x As Integer
        ' The fundamental's x position uses the same MHz-to-pixel scale, and each harmonic marker
        ' sits at an integer multiple of it.
        fundamental_x = Val(TextBox84.Text.Replace(" ", "")) / 1000000 * ratiox


        ' Each marker is three lines wide. Odd harmonics rise to y 20 and even ones only to 80, so
        ' neighbouring markers stay apart.
        grafico4.DrawLine(cor_verde, (fundamental_x * 1) - 1, 24, (fundamental_x * 1) - 1, 200)
        grafico4.DrawLine(cor_verde, (fundamental_x * 1) + 0, 20, (fundamental_x * 1) + 0, 200)
        grafico4.DrawLine(cor_verde, (fundamental_x * 1) + 1, 24, (fundamental_x * 1) + 1, 200)

        grafico4.DrawLine(cor_verde, (fundamental_x * 2) - 1, 84, (fundamental_x * 2) - 1, 200)
        grafico4.DrawLine(cor_verde, (fundamental_x * 2), 80, (fundamental_x * 2), 200)
        grafico4.DrawLine(cor_verde, (fundamental_x * 2) + 1, 84, (fundamental_x * 2) + 1, 200)

        grafico4.DrawLine(cor_verde, (fundamental_x * 3) - 1, 24, (fundamental_x * 3) - 1, 200)
        grafico4.DrawLine(cor_verde, (fundamental_x * 3), 20, (fundamental_x * 3), 200)
        grafico4.DrawLine(cor_verde, (fundamental_x * 3) + 1, 24, (fundamental_x * 3) + 1, 200)

        grafico4.DrawLine(cor_verde, (fundamental_x * 4) - 1, 84, (fundamental_x * 4) - 1, 200)
        grafico4.DrawLine(cor_verde, (fundamental_x * 4), 80, (fundamental_x * 4), 200)
        grafico4.DrawLine(cor_verde, (fundamental_x * 4) + 1, 84, (fundamental_x * 4) + 1, 200)

        grafico4.DrawLine(cor_verde, (fundamental_x * 5) - 1, 24, (fundamental_x * 5) - 1, 200)
        grafico4.DrawLine(cor_verde, (fundamental_x * 5), 20, (fundamental_x * 5), 200)
        grafico4.DrawLine(cor_verde, (fundamental_x * 5) + 1, 24, (fundamental_x * 5) + 1, 200)

        ' Ten labels, one every 100 pixels. Each step is (max-min)*5/10 MHz, divided by 1000 to
        ' get GHz and rounded by adding 0.5 before Int. With a 200 MHz span, the label at x = 300
        ' reads "0GHz" because 0.3 + 0.5 truncates to 0.
        For x = 0 To 9
            grafico4.DrawString(Trim(Str(Int(((max_freq - min_freq) * 5 / 10) * x / 1000 + 0.5))) & "GHz", New Font("Tahoma", 10), blackbrush, New Point(x * 100, 180))
        Next

        grafico4.DrawString("F", New Font("Tahoma", 10), whitebrush, New Point(fundamental_x * 1, 10))
        grafico4.DrawString("2", New Font("Tahoma", 10), redbrush, New Point(fundamental_x * 2, 10))
        grafico4.DrawString("3", New Font("Tahoma", 10), orangebrush, New Point(fundamental_x * 3, 10))
        grafico4.DrawString("4", New Font("Tahoma", 10), yellowbrush, New Point(fundamental_x * 4, 10))
        grafico4.DrawString("5", New Font("Tahoma", 10), pinkbrush, New Point(fundamental_x * 5, 10))

        ' Brushes are created on every call and disposed here. The fonts made for DrawString are
        ' not disposed here.
        PictureBox10.Image = bmp4
        blackbrush.Dispose() : bluebrush.Dispose() : redbrush.Dispose() : orangebrush.Dispose() : yellowbrush.Dispose() : pinkbrush.Dispose() : whitebrush.Dispose()
        ' Generator running: resend the same "f"-prefixed, padded frequency as Button107.
        If Button107.Enabled = 0 Then
            Dim cmd() As Byte = {143, 120}
            Dim cmd2 As String

            cmd2 = Trim(Str(Val(TextBox84.Text.Replace(" ", "")) + ((calibration / 10) * freq_corrector)))
            Do While Len(cmd2) < 10
                cmd2 = "0" & cmd2
            Loop
            cmd2 = "f" & cmd2

            Debug.Print(cmd2)
            OpenComPort()
            mySerialPort.Write(cmd, 0, 1)
            mySerialPort.Write(cmd2)
            CloseComPort()

        End If
    End Sub

    ''' <summary>
    ''' The scroll bar value is taken as the fundamental in MHz. It fills all five boxes with no
    ''' range check and marks the fundamental box green.
    ''' </summary>
    Private Sub HScrollBar2_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar2.Scroll
        Dim tunefreq As Double
        tunefreq = CDbl(HScrollBar2.Value) * 1000000
        TextBox84.BackColor = Color.LimeGreen
        TextBox84.Text = Format((tunefreq * 1), "## ### ### ###")
        TextBox85.Text = Format((tunefreq * 2), "## ### ### ###")
        TextBox86.Text = Format((tunefreq * 3), "## ### ### ###")
        TextBox87.Text = Format((tunefreq * 4), "## ### ### ###")
        TextBox88.Text = Format((tunefreq * 5), "## ### ### ###")
        update_harmonics_preview()
    End Sub
    ''' <summary>
    ''' Adjusts a power reading using the loaded error map. Row 0 holds the trace dBm levels and
    ''' column 0 the frequencies. The method finds the frequency interval and power interval that
    ''' bracket the input and adds a bilinear blend of the four corner offsets. If nothing brackets
    ''' the input, the correction stays 0 and the power is returned unchanged.
    ''' </summary>
    Public Function Cal(ByVal freq As Single, ByVal power As Single) As Single
        Dim correction As Single = 0
        Dim tlx, tly, brx, bry As Single
        Dim tlvalue, trvalue, blvalue, brvalue, xval1, xval2 As Single
        Dim i As Integer
        ' The loop starts at row 1 because, after read_error_map, row 0 holds the dBm headings
        ' rather than measurements.
        For i = 1 To error_map_size
            If freq >= error_map_data(i, 0) And freq <= error_map_data(i + 1, 0) Then
                tlx = error_map_data(i, 0)
                brx = error_map_data(i + 1, 0)
                ' The search runs from the last level downward and takes the first j whose level
                ' is at or above the power. Column j+1 is then the other edge of the band.
                For j = (error_map_size_y) - 1 To 1 Step -1
                    If power <= error_map_data(0, j) Then
                        tly = error_map_data(0, j)
                        bry = error_map_data(0, j + 1)
                        ' Each corner offset is the nominal trace level minus the value measured
                        ' at that frequency.
                        tlvalue = tly - error_map_data(i, j)
                        blvalue = bry - error_map_data(i, j + 1)
                        trvalue = tly - error_map_data(i + 1, j)
                        brvalue = bry - error_map_data(i + 1, j + 1)
                        ' The offsets are blended across frequency first. The weights are the
                        ' distances to the opposite edge, so a frequency halfway between two rows
                        ' weights both rows by half the interval.
                        xval1 = (brx - freq) * tlvalue + (freq - tlx) * trvalue
                        xval2 = (brx - freq) * blvalue + (freq - tlx) * brvalue
                        ' The blend is then taken across power and normalised by the area of the
                        ' cell. For example, with tlx 100, brx 200, tly -10, bry -20, power -15
                        ' and all offsets 2: xval1 = xval2 = 200, and (200*-5 + 200*-5) /
                        ' (100*-10) = 2.
                        correction = (1 / ((brx - tlx) * (bry - tly))) * (xval1 * (bry - power) + xval2 * (power - tly))
                        Cal = power + correction
                        Exit Function
                    End If
                Next
            End If
        Next
        Cal = power + correction

    End Function


    ''' <summary>
    ''' Writes the collected traces to error_map.csv in the working directory. The first line is the
    ''' level count and the second is errormapyvalue. After that comes one line per frequency row
    ''' holding the frequency followed by its levels.
    ''' </summary>
    Private Sub Button108_Click(sender As System.Object, e As System.EventArgs) Handles Button108.Click
        Dim writer As New System.IO.StreamWriter("error_map.csv")
        Dim csvline As String
        writer.WriteLine(error_map_size_y)
        writer.WriteLine(errormapyvalue)
        For x = 0 To error_map_size - 1
            csvline = Trim(Str(error_map_data(x, 0)))
            For y = 1 To error_map_size_y
                csvline = csvline & "," & Trim(Str(error_map_data(x, y)))
            Next
            writer.WriteLine(csvline)
        Next
        writer.Close()
        ' Reloading rebuilds the in-memory map in file layout. The errormapyvalue line becomes row
        ' 0, which is the dBm axis that Cal reads, and the traces shift down to rows 1 and up.
        read_error_map()
        MsgBox("Error Map created successfully!")
        Button110.Enabled = True
        ' The map is finished, so adding and saving are locked until Button110 starts a new map.
        Button108.Enabled = False
        Button109.Enabled = False
        Me.ListBox5.Items.Clear()
    End Sub

    ''' <summary>
    ''' Loads error_map.csv if it exists. The first line gives the level count, and every later
    ''' line, including the heading line, becomes one row. error_map_size ends up as that number of
    ''' rows.
    ''' </summary>
    Public Sub read_error_map()
        If System.IO.File.Exists("error_map.csv") Then
            Dim errormapreader As New System.IO.StreamReader("error_map.csv")
            Dim str As String

            error_map_size = 0
            error_map_size_y = Val(errormapreader.ReadLine)
            Do While Not errormapreader.EndOfStream()
                str = errormapreader.ReadLine
                ' A trailing comma ensures the last field still has a separator for InStr to find.
                str = str & ","
                error_map_data(error_map_size, 0) = Val(str)
                ' Val reads the leading number of the remaining text, and Mid then drops
                ' everything up to the next comma. This fills columns 0 to error_map_size_y in
                ' order.
                For y = 0 To error_map_size_y
                    error_map_data(error_map_size, y) = Val(str)
                    str = Mid(str, InStr(str, ",") + 1)
                Next
                error_map_size += 1
            Loop
            errormapreader.Close()
        End If

    End Sub

    ''' <summary>
    ''' Adds one measured trace file as the next column of the map and records its dBm level, as
    ''' entered by the user, in errormapyvalue.
    ''' </summary>
    Private Sub Button109_Click(sender As System.Object, e As System.EventArgs) Handles Button109.Click
        Dim filenamee As String
        Dim yvalue As String
        OpenFileDialog5.FileName = ""
        ' A cancelled dialog adds no trace.
        If OpenFileDialog5.ShowDialog() <> DialogResult.OK Then Exit Sub
        yvalue = InputBox("What is the dBm value of this trace?")
        ' The level count is raised before reading the file and is used directly as the column
        ' index for this trace.
        error_map_size_y += 1
        Me.ListBox5.Items.Add(yvalue)
        Me.ListBox5.SelectedIndex = Me.ListBox5.Items.Count() - 1
        errormapyvalue = errormapyvalue & "," & yvalue
        filenamee = OpenFileDialog5.FileName
        If filenamee <> "" Then
            Dim s1 As New System.IO.StreamReader(filenamee)
            Dim counter As Integer = 0
            Dim traceline As String = ""
            ' The first two lines of the trace file are skipped as headers. Each remaining line is
            ' parsed as a frequency, a comma, and then a level.
            traceline = s1.ReadLine
            traceline = s1.ReadLine
            Do While Not s1.EndOfStream()
                traceline = s1.ReadLine
                ' The first trace defines the frequency column. Every later trace must repeat the
                ' same frequencies, compared as trimmed text, or the whole map is reset.
                If error_map_size_y = 1 Then
                    error_map_data(counter, 0) = Val(traceline)
                Else
                    If Trim(Str(error_map_data(counter, 0))) <> Trim(Str(Val(traceline))) Then
                        MsgBox("This trace does not match the previous traces!", MsgBoxStyle.Critical)
                        Me.ListBox5.Items.Clear()
                        error_map_size = 0
                        error_map_size_y = 0
                        errormapyvalue = ""
                        MsgBox("Please add traces to the error map")
                        s1.Close()
                        Exit Sub
                    End If
                End If
                traceline = Mid(traceline, InStr(traceline, ",") + 1)
                error_map_data(counter, error_map_size_y) = Val(traceline)
                counter += 1
            Loop
            ' Row count must match as well. The first trace sets error_map_size, and a later trace
            ' with a different length also resets the map.
            If error_map_size_y = 1 Then
                error_map_size = counter
            Else
                If error_map_size <> counter Then
                    MsgBox("This trace does not match the previous traces!", MsgBoxStyle.Critical)
                    Me.ListBox5.Items.Clear()
                    error_map_size = 0
                    error_map_size_y = 0
                    errormapyvalue = ""
                    MsgBox("Please add traces to the error map")
                    s1.Close()
                    Exit Sub
                End If
            End If
            s1.Close()
        End If
        ' Saving is enabled once at least one trace has loaded without a mismatch.
        Button108.Enabled = True
    End Sub

    ''' <summary>
    ''' Starts a new map. errormapyvalue is set to "0" so that the saved heading line begins with a
    ''' placeholder in the frequency column, lining up the levels with columns 1 and up.
    ''' </summary>
    Private Sub Button110_Click(sender As System.Object, e As System.EventArgs) Handles Button110.Click
        Me.ListBox5.Items.Clear()
        error_map_size = 0
        error_map_size_y = 0
        errormapyvalue = "0"
        MsgBox("Please add traces to the error map")
        Button109.Enabled = True
        Button110.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves the compensation switch as "YES" or "NO" under the application's per-user registry
    ''' key.
    ''' </summary>
    Private Sub CheckBox18_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox18.CheckedChanged
        If CheckBox18.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Error Compensation", "YES")
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Error Compensation", "NO")
        End If
    End Sub

    ''' <summary>
    ''' Stores the attenuation text exactly as typed, with no validation.
    ''' </summary>
    Private Sub Button111_Click(sender As System.Object, e As System.EventArgs) Handles Button111.Click
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Attenuation", TextBox90.Text)
    End Sub

    ''' <summary>
    ''' Buttons 93 and 95 to 98 act as one exclusive toggle group. Picking a grey button makes it
    ''' orange, turns the others grey, and sets save_trace to that button's slot. Clicking the
    ''' orange one again clears it and sets save_trace to 0.
    ''' </summary>
    Private Sub Button93_Click(sender As System.Object, e As System.EventArgs) Handles Button93.Click
        If Button93.BackColor = Color.Gray Then
            Button93.BackColor = Color.Orange
            Button95.BackColor = Color.Gray
            Button96.BackColor = Color.Gray
            Button97.BackColor = Color.Gray
            Button98.BackColor = Color.Gray
            save_trace = 1
        Else
            Button93.BackColor = Color.Gray
            save_trace = 0
        End If
    End Sub

    Private Sub Button95_Click(sender As System.Object, e As System.EventArgs) Handles Button95.Click
        If Button95.BackColor = Color.Gray Then
            Button93.BackColor = Color.Gray
            Button95.BackColor = Color.Orange
            Button96.BackColor = Color.Gray
            Button97.BackColor = Color.Gray
            Button98.BackColor = Color.Gray
            save_trace = 2
        Else
            Button95.BackColor = Color.Gray
            save_trace = 0
        End If
    End Sub

    Private Sub Button96_Click(sender As System.Object, e As System.EventArgs) Handles Button96.Click
        If Button96.BackColor = Color.Gray Then
            Button93.BackColor = Color.Gray
            Button95.BackColor = Color.Gray
            Button96.BackColor = Color.Orange
            Button97.BackColor = Color.Gray
            Button98.BackColor = Color.Gray
            save_trace = 3
        Else
            Button96.BackColor = Color.Gray
            save_trace = 0
        End If
    End Sub

    Private Sub Button97_Click(sender As System.Object, e As System.EventArgs) Handles Button97.Click
        If Button97.BackColor = Color.Gray Then
            Button93.BackColor = Color.Gray
            Button95.BackColor = Color.Gray
            Button96.BackColor = Color.Gray
            Button97.BackColor = Color.Orange
            Button98.BackColor = Color.Gray
            save_trace = 4
        Else
            Button97.BackColor = Color.Gray
            save_trace = 0
        End If
    End Sub

    Private Sub Button98_Click(sender As System.Object, e As System.EventArgs) Handles Button98.Click
        If Button98.BackColor = Color.Gray Then
            Button93.BackColor = Color.Gray
            Button95.BackColor = Color.Gray
            Button96.BackColor = Color.Gray
            Button97.BackColor = Color.Gray
            Button98.BackColor = Color.Orange
            ' This button sets slot 6 rather than 5.
            save_trace = 6
        Else
            Button98.BackColor = Color.Gray
            save_trace = 0
        End If
    End Sub

    ''' <summary>
    ''' Only raises export_trace; this handler does nothing else with it.
    ''' </summary>
    Private Sub Button99_Click(sender As System.Object, e As System.EventArgs) Handles Button99.Click
        export_trace = True
    End Sub

    ''' <summary>
    ''' Opens the colour dialog modally. If accepted, the dialog's colours are saved; otherwise the
    ''' saved colours are put back onto the dialog, discarding the edits.
    ''' </summary>
    Private Sub Button100_Click(sender As System.Object, e As System.EventArgs) Handles Button100.Click
        Form8.ShowDialog()
        If Form8.accept = True Then
            store_colours()
        Else
            recall_colours()
        End If
    End Sub
    ''' <summary>
    ''' Saves each of the nine dialog colours as an ARGB integer under "Colour 1" to "Colour 9".
    ''' </summary>
    Public Sub store_colours()
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 1", Form8.PictureBox1.BackColor.ToArgb)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 2", Form8.PictureBox2.BackColor.ToArgb)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 3", Form8.PictureBox3.BackColor.ToArgb)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 4", Form8.PictureBox4.BackColor.ToArgb)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 5", Form8.PictureBox5.BackColor.ToArgb)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 6", Form8.PictureBox6.BackColor.ToArgb)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 7", Form8.PictureBox7.BackColor.ToArgb)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 8", Form8.PictureBox8.BackColor.ToArgb)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 9", Form8.PictureBox9.BackColor.ToArgb)

    End Sub

    ''' <summary>
    ''' Copies the nine saved colours onto the dialog's picture boxes. If "Colour 1" is missing, the
    ''' dialog's current colours are stored first so the reads below find saved values.
    ''' </summary>
    Public Sub recall_colours()
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 1", Nothing) = Nothing Then
            store_colours()
        End If

        Form8.PictureBox1.BackColor = Color.FromArgb(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 1", "ff000000"))
        Form8.PictureBox2.BackColor = Color.FromArgb(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 2", "ff00c000"))
        Form8.PictureBox3.BackColor = Color.FromArgb(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 3", "ffff0000"))
        Form8.PictureBox4.BackColor = Color.FromArgb(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 4", "ff0000ff"))
        Form8.PictureBox5.BackColor = Color.FromArgb(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 5", "ff00ffff"))
        Form8.PictureBox6.BackColor = Color.FromArgb(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 6", "fff0f0f0"))
        Form8.PictureBox7.BackColor = Color.FromArgb(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 7", "ff808080"))
        Form8.PictureBox8.BackColor = Color.FromArgb(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 8", "ffffff00"))
        Form8.PictureBox9.BackColor = Color.FromArgb(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Colour 9", "ffff8000"))

    End Sub

End Class
