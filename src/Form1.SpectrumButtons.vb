' Handles the main form's spectrum buttons: applying a preset or marker-bounded frequency span,
' moving the dB display limits, toggling trace colours, raising load/save/delete flags, and
' stepping and sending a ten-digit generator frequency over the serial port. Each span handler
' copies start, stop and offset into TextBox1, TextBox2 and TextBox7, recomputes the step in
' TextBox24 from the point count in ComboBox8, resets the markers, the trace array d and avg, and
' calls update_center_frequency last. The digit buttons edit a frequency held one digit per label,
' and Button9 joins those labels, corrects the value and sends it.
Imports System
Imports System.IO.Ports
Imports System.Math
Imports System.Drawing
Imports System.Net.Sockets
Imports System.Runtime.InteropServices.Marshal
Imports System.Threading.Thread

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the preset held in TextBox31, TextBox30 and TextBox44; a red TextBox31 is read as
    ''' the invalid-range flag, so nothing changes and a message is shown.
    ''' </summary>
    Private Sub Button36_Click(sender As System.Object, e As System.EventArgs) Handles Button36.Click
        If TextBox31.BackColor = Color.Red Then
            MsgBox("Invalid frequency range!" & vbCrLf & "Correct preset frequencies in Setup tab.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        TextBox1.Text = TextBox31.Text
        TextBox2.Text = TextBox30.Text
        TextBox7.Text = TextBox44.Text
        ' Step equals (stop - start) / points, formatted to three decimals; Replace turns a
        ' culture decimal comma into a point so Val can read it back. Example: start 100, stop
        ' 200, ComboBox8 "1000" gives "0.100". A zero or non-numeric ComboBox8 makes Val return 0,
        ' and Double division then yields Infinity or NaN instead of raising.
        TextBox24.Text = Replace(Format((Val(TextBox2.Text) - Val(TextBox1.Text)) / (Val(ComboBox8.Text)), "0.000"), ",", ".")
        ' Marker positions run on a 0 to 1000 scale, so 0 and 1000 put the two markers at the
        ' start and stop of the new span.
        marker = 0
        marker1 = 1000
        ' Clears indices 1 to 4000 of trace columns 1 to 4, with column 2 set to 255 rather than 0.
        For scn = 1 To 4000
            d(scn, 1) = 0
            d(scn, 2) = 255
            d(scn, 3) = 0
            d(scn, 4) = 0
        Next scn
        ' avg goes back to 1 along with the cleared traces, so nothing from the old span carries
        ' over.
        avg = 1
        ' Called only after TextBox1 and TextBox2 hold the new span, so it works from the new
        ' limits.
        update_center_frequency()
    End Sub

    ''' <summary>
    ''' Same sequence for the preset in TextBox28, TextBox27 and TextBox43, but it also refreshes
    ''' the marker frequency boxes.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        If TextBox28.BackColor = Color.Red Then
            MsgBox("Invalid frequency range!" & vbCrLf & "Correct preset frequencies in Setup tab.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        TextBox1.Text = TextBox28.Text
        TextBox2.Text = TextBox27.Text
        TextBox7.Text = TextBox43.Text
        TextBox24.Text = Replace(Format((Val(TextBox2.Text) - Val(TextBox1.Text)) / (Val(ComboBox8.Text)), "0.000"), ",", ".")
        marker = 0
        marker1 = 1000
        ' Marker frequency equals start + (stop - start) / 1000 * position, truncated by Int.
        ' Example: start 100, stop 250, marker1 1000 gives 100 + 0.15 * 1000 = 250. Str adds a
        ' leading space to non-negative numbers.
        TextBox4.Text = Str(Int(Val(TextBox1.Text) + ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) * marker))
        TextBox5.Text = Str(Int(Val(TextBox1.Text) + ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) * marker1))

        For scn = 1 To 4000
            d(scn, 1) = 0
            d(scn, 2) = 255
            d(scn, 3) = 0
            d(scn, 4) = 0
        Next scn
        avg = 1
        update_center_frequency()
    End Sub

    ''' <summary>
    ''' Preset taken from TextBox37, TextBox36 and TextBox42.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If TextBox37.BackColor = Color.Red Then
            MsgBox("Invalid frequency range!" & vbCrLf & "Correct preset frequencies in Setup tab.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        TextBox1.Text = TextBox37.Text
        TextBox2.Text = TextBox36.Text
        TextBox7.Text = TextBox42.Text
        TextBox24.Text = Replace(Format((Val(TextBox2.Text) - Val(TextBox1.Text)) / (Val(ComboBox8.Text)), "0.000"), ",", ".")
        marker = 0
        marker1 = 1000
        TextBox4.Text = Str(Int(Val(TextBox1.Text) + ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) * marker))
        TextBox5.Text = Str(Int(Val(TextBox1.Text) + ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) * marker1))
        For scn = 1 To 4000
            d(scn, 1) = 0
            d(scn, 2) = 255
            d(scn, 3) = 0
            d(scn, 4) = 0
        Next scn
        avg = 1
        update_center_frequency()
    End Sub

    ''' <summary>
    ''' Preset taken from TextBox34, TextBox33 and TextBox41; the marker boxes TextBox4 and TextBox5
    ''' are left as they were.
    ''' </summary>
    Private Sub Button37_Click(sender As System.Object, e As System.EventArgs) Handles Button37.Click
        If TextBox34.BackColor = Color.Red Then
            MsgBox("Invalid frequency range!" & vbCrLf & "Correct preset frequencies in Setup tab.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        TextBox1.Text = TextBox34.Text
        TextBox2.Text = TextBox33.Text
        TextBox7.Text = TextBox41.Text
        TextBox24.Text = Replace(Format((Val(TextBox2.Text) - Val(TextBox1.Text)) / (Val(ComboBox8.Text)), "0.000"), ",", ".")
        marker = 0
        marker1 = 1000
        For scn = 1 To 4000
            d(scn, 1) = 0
            d(scn, 2) = 255
            d(scn, 3) = 0
            d(scn, 4) = 0
        Next scn
        avg = 1
        update_center_frequency()
    End Sub

    ''' <summary>
    ''' Preset taken from TextBox57, TextBox56 and TextBox49.
    ''' </summary>
    Private Sub Button43_Click(sender As System.Object, e As System.EventArgs) Handles Button43.Click
        If TextBox57.BackColor = Color.Red Then
            MsgBox("Invalid frequency range!" & vbCrLf & "Correct preset frequencies in Setup tab.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        TextBox1.Text = TextBox57.Text
        TextBox2.Text = TextBox56.Text
        TextBox24.Text = Replace(Format((Val(TextBox2.Text) - Val(TextBox1.Text)) / (Val(ComboBox8.Text)), "0.000"), ",", ".")
        marker = 0
        marker1 = 1000
        TextBox4.Text = Str(Int(Val(TextBox1.Text) + ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) * marker))
        TextBox5.Text = Str(Int(Val(TextBox1.Text) + ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) * marker1))
        ' Written after TextBox4 and TextBox5, so if the text changes, the TextChanged handler
        ' computes the shifted marker boxes from the new marker frequencies.
        TextBox7.Text = TextBox49.Text
        For scn = 1 To 4000
            d(scn, 1) = 0
            d(scn, 2) = 255
            d(scn, 3) = 0
            d(scn, 4) = 0
        Next scn
        avg = 1
        update_center_frequency()
    End Sub

    ''' <summary>
    ''' Preset taken from TextBox54, TextBox53 and TextBox48, offset again written after the
    ''' markers.
    ''' </summary>
    Private Sub Button44_Click(sender As System.Object, e As System.EventArgs) Handles Button44.Click
        If TextBox54.BackColor = Color.Red Then
            MsgBox("Invalid frequency range!" & vbCrLf & "Correct preset frequencies in Setup tab.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        TextBox1.Text = TextBox54.Text
        TextBox2.Text = TextBox53.Text
        TextBox24.Text = Replace(Format((Val(TextBox2.Text) - Val(TextBox1.Text)) / (Val(ComboBox8.Text)), "0.000"), ",", ".")
        marker = 0
        marker1 = 1000
        TextBox4.Text = Str(Int(Val(TextBox1.Text) + ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) * marker))
        TextBox5.Text = Str(Int(Val(TextBox1.Text) + ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) * marker1))
        TextBox7.Text = TextBox48.Text
        For scn = 1 To 4000
            d(scn, 1) = 0
            d(scn, 2) = 255
            d(scn, 3) = 0
            d(scn, 4) = 0
        Next scn
        avg = 1
        update_center_frequency()
    End Sub

    ''' <summary>
    ''' Preset taken from TextBox51, TextBox50 and TextBox47, offset again written after the
    ''' markers.
    ''' </summary>
    Private Sub Button42_Click(sender As System.Object, e As System.EventArgs) Handles Button42.Click
        If TextBox51.BackColor = Color.Red Then
            MsgBox("Invalid frequency range!" & vbCrLf & "Correct preset frequencies in Setup tab.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        TextBox1.Text = TextBox51.Text
        TextBox2.Text = TextBox50.Text
        TextBox24.Text = Replace(Format((Val(TextBox2.Text) - Val(TextBox1.Text)) / (Val(ComboBox8.Text)), "0.000"), ",", ".")
        marker = 0
        marker1 = 1000
        TextBox4.Text = Str(Int(Val(TextBox1.Text) + ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) * marker))
        TextBox5.Text = Str(Int(Val(TextBox1.Text) + ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) * marker1))
        TextBox7.Text = TextBox47.Text
        For scn = 1 To 4000
            d(scn, 1) = 0
            d(scn, 2) = 255
            d(scn, 3) = 0
            d(scn, 4) = 0
        Next scn
        avg = 1
        update_center_frequency()
    End Sub

    ''' <summary>
    ''' Zooms to the span between the two marker frequencies. With a negative offset the markers
    ''' must be in descending order and are swapped so TextBox1 gets the lower. Example: offset -10,
    ''' TextBox4 300, TextBox5 200 gives start 200, stop 300. In the wrong order the span stays, but
    ''' traces and markers are still reset.
    ''' </summary>
    Private Sub Button39_Click(sender As System.Object, e As System.EventArgs) Handles Button39.Click
        If Val(TextBox7.Text) < 0 Then
            If Val(TextBox4.Text) >= Val(TextBox5.Text) Then
                TextBox1.Text = TextBox5.Text
                TextBox2.Text = TextBox4.Text
            End If
        Else
            If Val(TextBox5.Text) >= Val(TextBox4.Text) Then
                TextBox1.Text = TextBox4.Text
                TextBox2.Text = TextBox5.Text
            End If
        End If

        TextBox24.Text = Replace(Format((Val(TextBox2.Text) - Val(TextBox1.Text)) / (Val(ComboBox8.Text)), "0.000"), ",", ".")
        marker = 0
        marker1 = 1000

        For sw = 1 To 4000
            d(sw, 1) = 0
            d(sw, 2) = 255
            d(sw, 3) = 0
            d(sw, 4) = 0
        Next sw
        avg = 1
        update_center_frequency()
    End Sub

    ''' <summary>
    ''' Raising the top limit only widens the range, so the only check is the +200 cap.
    ''' </summary>
    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles Button17.Click
        dbmax = dbmax + 5
        If dbmax > 200 Then
            dbmax = 200
        End If
        Label33.Text = Trim(Str(dbmax)) & " dB"
    End Sub

    ''' <summary>
    ''' Clamps to -200 first and then to dbmin + 10; the second check runs last and wins, keeping at
    ''' least 10 dB of range. Example: dbmin -100, dbmax -90, one press gives -95, then clamps back
    ''' to -90.
    ''' </summary>
    Private Sub Button19_Click(sender As System.Object, e As System.EventArgs) Handles Button19.Click
        dbmax = dbmax - 5
        If dbmax < -200 Then
            dbmax = -200
        End If
        If dbmax < dbmin + 10 Then
            dbmax = dbmin + 10
        End If
        Label33.Text = Trim(Str(dbmax)) & " dB"
    End Sub

    ''' <summary>
    ''' Mirror of the dbmax-down case: capped at 200, then kept at least 10 dB below dbmax.
    ''' </summary>
    Private Sub Button20_Click(sender As System.Object, e As System.EventArgs) Handles Button20.Click
        dbmin = dbmin + 5
        If dbmin > 200 Then
            dbmin = 200
        End If
        If dbmin > dbmax - 10 Then
            dbmin = dbmax - 10
        End If
        Label34.Text = Trim(Str(dbmin)) & " dB"
    End Sub

    ''' <summary>
    ''' Lowering the bottom limit only widens the range, so only the -200 floor applies.
    ''' </summary>
    Private Sub Button18_Click(sender As System.Object, e As System.EventArgs) Handles Button18.Click
        dbmin = dbmin - 5
        If dbmin < -200 Then
            dbmin = -200
        End If
        Label34.Text = Trim(Str(dbmin)) & " dB"
    End Sub

    ''' <summary>
    ''' Auto-scale: each auto level is mapped by x * 0.191187 - 87.139634, floored to a multiple of
    ''' 5, then padded 5 up for max and 5 down for min. Example: auto_dbmax 200 gives -48.90, /5 =
    ''' -9.78, Int floors to -10, so -50 + 5 = -45; auto_dbmin 100 gives -68.02, Int(-13.6) = -14,
    ''' so -70 - 5 = -75.
    ''' </summary>
    Private Sub Button45_Click(sender As System.Object, e As System.EventArgs) Handles Button45.Click
        dbmax = Int((auto_dbmax * 0.191187 - 87.139634) / 5) * 5 + 5
        dbmin = Int((auto_dbmin * 0.191187 - 87.139634) / 5) * 5 - 5

        Debug.Print(dbmax)
        Debug.Print(dbmin)
        ' A 5 dB gap is widened to 10 by lowering dbmin, matching the minimum the manual buttons
        ' keep.
        If dbmax - dbmin = 5 Then dbmin = dbmin - 5

        ' Val then Trim shows the bare number, without the " dB" suffix the manual buttons add.
        Label33.Text = Trim(Val(dbmax))
        Label34.Text = Trim(Val(dbmin))
    End Sub

    ''' <summary>
    ''' Opens Form3 modally with Button15 shown and reads its answer from Form3.Label1 after the
    ''' dialog closes. The answer's unit decides the scaling into MHz: "MHz" is taken as is, "KHz"
    ''' divided by 1000, "Hz" by 1000000. Example: "2.5 KHz" becomes 0.0025.
    ''' </summary>
    Private Sub TextBox7_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TextBox7.MouseClick
        Form3.Button15.Visible = True
        Form3.ShowDialog()
        Dim ts1 As String
        Dim ts2 As String

        ts1 = TextBox7.Text
        ts2 = Form3.Label1.Text
        If ts2 = "CANCEL" Then GoTo r
        If InStr(ts2, " MHz") > 0 Then TextBox7.Text = Trim(Str(Val(ts2))) : GoTo r
        If InStr(ts2, " KHz") > 0 Then TextBox7.Text = Trim(Str(Val(ts2) / 1000)) : GoTo r
        If InStr(ts2, " Hz") > 0 Then TextBox7.Text = Trim(Str(Val(ts2) / 1000000))
r:
        ' Reached on every path, including CANCEL; a value outside ±50000 restores the previous
        ' text kept in ts1.
        If Val(TextBox7.Text) < -50000 Or Val(TextBox7.Text) > 50000 Then TextBox7.Text = ts1
        ' Hides Button15 again so other callers of Form3 see it hidden.
        Form3.Button15.Visible = False
    End Sub

    ''' <summary>
    ''' Shows both marker frequencies shifted by the offset, as the absolute value of the truncated
    ''' sum. Example: marker 100, offset -150 gives Int(-50), shown as 50. The handler runs only
    ''' when the text actually changes.
    ''' </summary>
    Private Sub TextBox7_TextChanged_1(sender As System.Object, e As System.EventArgs) Handles TextBox7.TextChanged
        TextBox39.Text = Str(System.Math.Abs(Int(Val(TextBox4.Text) + Val(TextBox7.Text))))
        TextBox40.Text = Str(System.Math.Abs(Int(Val(TextBox5.Text) + Val(TextBox7.Text))))
        ' A zero offset hides the shifted boxes and their labels, since they would just repeat the
        ' marker values.
        If Val(TextBox7.Text) = 0 Then
            TextBox39.Visible = False
            TextBox40.Visible = False
            Label27.Visible = False
            Label54.Visible = False
        Else
            TextBox39.Visible = True
            TextBox40.Visible = True
            Label27.Visible = True
            Label54.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Each of these toggles keeps its on/off state only in its back colour, switching between its
    ''' own colour and gray.
    ''' </summary>
    Private Sub Button21_Click(sender As System.Object, e As System.EventArgs) Handles Button21.Click
        If Button21.BackColor = Color.Green Then
            Button21.BackColor = Color.Gray
        Else
            Button21.BackColor = Color.Green
        End If
    End Sub

    Private Sub Button22_Click(sender As System.Object, e As System.EventArgs) Handles Button22.Click
        If Button22.BackColor = Color.Red Then
            Button22.BackColor = Color.Gray
        Else
            Button22.BackColor = Color.Red
        End If

    End Sub

    Private Sub Button28_Click(sender As System.Object, e As System.EventArgs) Handles Button28.Click
        If Button28.BackColor = Color.Blue Then
            Button28.BackColor = Color.Gray
        Else
            Button28.BackColor = Color.Blue
        End If
    End Sub

    Private Sub Button31_Click(sender As System.Object, e As System.EventArgs) Handles Button31.Click
        If Button31.BackColor = Color.Cyan Then
            Button31.BackColor = Color.Gray
        Else
            Button31.BackColor = Color.Cyan
        End If
    End Sub

    ''' <summary>
    ''' Unlike the span handlers, this also covers index 0 and copies column 1 into column 4 instead
    ''' of zeroing both.
    ''' </summary>
    Private Sub Button32_Click(sender As System.Object, e As System.EventArgs) Handles Button32.Click
        For scn = 0 To 4000
            d(scn, 2) = 255
            d(scn, 3) = 0
            d(scn, 4) = d(scn, 1)
        Next scn
        avg = 1
        'Resonance SWR
        For sw = 0 To 9
            swr_marker(sw) = 0
        Next sw
        swr_count = 0
    End Sub

    ''' <summary>
    ''' Setting load also drops any pending delete request.
    ''' </summary>
    Private Sub Button41_Click(sender As System.Object, e As System.EventArgs) Handles Button41.Click
        load_spectrum = True
        del_spectrum = False
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        save_spectrum = True
    End Sub

    Private Sub Button40_Click(sender As System.Object, e As System.EventArgs) Handles Button40.Click
        del_spectrum = True
    End Sub

    ''' <summary>
    ''' Disables Button9 and enables Button90, so only one of the pair can be pressed at a time.
    ''' </summary>
    Private Sub Button9_Click_1(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Button9.Enabled = False
        Button9.BackColor = Color.Green
        Button90.Enabled = True
        ' The port is closed first so OpenComPort starts from a closed port, and it is closed
        ' again after sending.
        CloseComPort()
        Dim cmd As Byte() = New Byte() {143, 120}
        ' Label23 is the most significant of the ten digits and Label19 the least; calibration *
        ' 10 * freq_corrector is added before sending. Example: digits 0145000000 with zero
        ' correction give 145000000, Str adds a space, and Trim removes it.
        Dim toSend As String = Trim(Str((Val(Label23.Text & Label22.Text & Label21.Text & Label13.Text & Label14.Text & Label15.Text & Label16.Text & Label17.Text & Label18.Text & Label19.Text) + calibration * 10 * freq_corrector)))
        ' Left-pads to ten digits, so 145000000 becomes "0145000000" and is sent as "f0145000000";
        ' a value longer than ten digits is not cut.
        While Len(toSend) < 10

            toSend = "0" & toSend
        End While
        toSend = "f" & toSend
        Debug.Print(toSend)
        OpenComPort()
        ' Only the first byte of cmd, 143, is written, as a prefix before the text command.
        mySerialPort.Write(cmd, 0, 1)
        mySerialPort.Write(toSend)
        CloseComPort()
    End Sub

    ''' <summary>
    ''' Reverses the Button9 enable state and sends the fixed command text after the same one-byte
    ''' prefix.
    ''' </summary>
    Private Sub Button90_Click(sender As System.Object, e As System.EventArgs) Handles Button90.Click
        Button90.Enabled = False
        Button9.Enabled = True
        Button9.BackColor = Color.Transparent
        CloseComPort()
        Dim cmd As Byte() = New Byte() {143, 120}
        Dim toSend As String = "x440000000001000000001"
        Debug.Print(toSend)
        OpenComPort()
        mySerialPort.Write(cmd, 0, 1)
        mySerialPort.Write(toSend)
        CloseComPort()
    End Sub


    ''' <summary>
    ''' Steps the top digit, wrapping above the first digit of max_freq to 0 and below 0 to that
    ''' digit.
    ''' </summary>
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        Label23.Text = Trim(Str(Val(Label23.Text) + 1))
        Dim mx As Single = Val(Mid(max_freq, 1, 1))
        If Val(Label23.Text) < 0 Then Label23.Text = Trim(Str(mx))
        If Val(Label23.Text) > mx Then Label23.Text = "0"
        ' The ten-digit value is compared with max_freq * 1000000. If it is larger, the next three
        ' digits are copied from max_freq and the rest zeroed. Example: max_freq "4400" and
        ' 4500000000 give 4400000000. The Mid positions line up with the labels only when max_freq
        ' has four digits.
        If Val(Label23.Text & Label22.Text & Label21.Text & Label13.Text & Label14.Text & Label15.Text & Label16.Text & Label17.Text & Label18.Text & Label19.Text) > max_freq * 1000000 Then
            Label22.Text = Mid(max_freq, 2, 1)
            Label21.Text = Mid(max_freq, 3, 1)
            Label13.Text = Mid(max_freq, 4, 1)
            Label14.Text = "0"
            Label15.Text = "0"
            Label16.Text = "0"
            Label17.Text = "0"
            Label18.Text = "0"
            Label19.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Decrement counterpart of Button10: the top digit drops by one, a value below 0 wraps to the
    ''' first digit of max_freq, and the same max_freq clamp follows.
    ''' </summary>
    Private Sub Button30_Click(sender As System.Object, e As System.EventArgs) Handles Button30.Click
        Label23.Text = Trim(Str(Val(Label23.Text) - 1))
        Dim mx As Single = Val(Mid(max_freq, 1, 1))
        If Val(Label23.Text) < 0 Then Label23.Text = Trim(Str(mx))
        If Val(Label23.Text) > mx Then Label23.Text = "0"
        If Val(Label23.Text & Label22.Text & Label21.Text & Label13.Text & Label14.Text & Label15.Text & Label16.Text & Label17.Text & Label18.Text & Label19.Text) > max_freq * 1000000 Then
            Label22.Text = Mid(max_freq, 2, 1)
            Label21.Text = Mid(max_freq, 3, 1)
            Label13.Text = Mid(max_freq, 4, 1)
            Label14.Text = "0"
            Label15.Text = "0"
            Label16.Text = "0"
            Label17.Text = "0"
            Label18.Text = "0"
            Label19.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Steps the second digit. It wraps freely over 0 to 9 while the top digit is below max_freq's
    ''' first digit, and only up to max_freq's second digit once the top digit reaches it.
    ''' </summary>
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        Label22.Text = Trim(Str(Val(Label22.Text) + 1))
        Dim mx As Single = Val(Mid(max_freq, 1, 1))
        Dim mx1 As Single = Val(Mid(max_freq, 2, 1))

        If Val(Label23.Text) < mx Then
            If Val(Label22.Text) < 0 Then Label22.Text = "9"
            If Val(Label22.Text) > 9 Then Label22.Text = "0"
        Else
            If Val(Label22.Text) < 0 Then Label22.Text = Trim(Str(mx1))
            If Val(Label22.Text) > mx1 Then Label22.Text = "0"
        End If
        If Val(Label23.Text & Label22.Text & Label21.Text & Label13.Text & Label14.Text & Label15.Text & Label16.Text & Label17.Text & Label18.Text & Label19.Text) > max_freq * 1000000 Then
            Label22.Text = Mid(max_freq, 2, 1)
            Label21.Text = Mid(max_freq, 3, 1)
            Label13.Text = Mid(max_freq, 4, 1)
            Label14.Text = "0"
            Label15.Text = "0"
            Label16.Text = "0"
            Label17.Text = "0"
            Label18.Text = "0"
            Label19.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Decrement counterpart of Button11, with the same wrap ranges and the same clamp to max_freq.
    ''' </summary>
    Private Sub Button29_Click(sender As System.Object, e As System.EventArgs) Handles Button29.Click
        Label22.Text = Trim(Str(Val(Label22.Text) - 1))
        Dim mx As Single = Val(Mid(max_freq, 1, 1))
        Dim mx1 As Single = Val(Mid(max_freq, 2, 1))

        If Val(Label23.Text) < mx Then
            If Val(Label22.Text) < 0 Then Label22.Text = "9"
            If Val(Label22.Text) > 9 Then Label22.Text = "0"
        Else
            If Val(Label22.Text) < 0 Then Label22.Text = Trim(Str(mx1))
            If Val(Label22.Text) > mx1 Then Label22.Text = "0"
        End If

        If Val(Label23.Text & Label22.Text & Label21.Text & Label13.Text & Label14.Text & Label15.Text & Label16.Text & Label17.Text & Label18.Text & Label19.Text) > max_freq * 1000000 Then
            Label22.Text = Mid(max_freq, 2, 1)
            Label21.Text = Mid(max_freq, 3, 1)
            Label13.Text = Mid(max_freq, 4, 1)
            Label14.Text = "0"
            Label15.Text = "0"
            Label16.Text = "0"
            Label17.Text = "0"
            Label18.Text = "0"
            Label19.Text = "0"
        End If
    End Sub

End Class
