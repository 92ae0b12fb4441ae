' Drives a serial-connected board both as a stepped signal source and as a power meter, all from
' the form's controls. Up and down buttons change one decimal digit at a time in a ten-label
' frequency readout, wrapping between 9 and 0, and clamp the readout once it exceeds max_freq ×
' 1000000. A start button checks a range, and Timer3 then sends one frequency command per tick,
' stepping through the range and wrapping back to its start. A measure button sends one sweep
' command, reads the reply and shows the integrated power. Each serial exchange opens the port,
' writes, and closes it again, and none of these features runs while Button1 reads STOP.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

''' <summary>
''' Raises Label21, the third of the ten readout digits, which read left to right as Label23,
''' Label22, Label21, then Label13 to Label19. A 9 goes to 0 without carrying into Label22, so of
''' the two wrap checks only the greater-than-9 one can fire here.
''' </summary>
Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
    Label21.Text = Trim(Str(Val(Label21.Text) + 1))
    If Val(Label21.Text) < 0 Then Label21.Text = "9"
    If Val(Label21.Text) > 9 Then Label21.Text = "0"
    ' The ten label texts are joined into one number and compared with max_freq × 1000000. When it
    ' is larger, Label22, Label21 and Label13 take characters 2, 3 and 4 of max_freq's text, every
    ' lower digit becomes 0, and Label23 is left unchanged.
    If Val(Label23.Text + Label22.Text + Label21.Text + Label13.Text + Label14.Text + Label15.Text + Label16.Text + Label17.Text + Label18.Text + Label19.Text) > max_freq * 1000000 Then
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
''' Lowers Label21 without borrowing, so 0 wraps to 9. Because that wrap raises the value, the limit
''' check is still needed.
''' </summary>
Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
    Label21.Text = Trim(Str(Val(Label21.Text) - 1))
    If Val(Label21.Text) < 0 Then Label21.Text = "9"
    If Val(Label21.Text) > 9 Then Label21.Text = "0"
    If Val(Label23.Text + Label22.Text + Label21.Text + Label13.Text + Label14.Text + Label15.Text + Label16.Text + Label17.Text + Label18.Text + Label19.Text) > max_freq * 1000000 Then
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
''' Same pattern for Label13, the fourth digit, going up.
''' </summary>
Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
    Label13.Text = Trim(Str(Val(Label13.Text) + 1))
    If Val(Label13.Text) < 0 Then Label13.Text = "9"
    If Val(Label13.Text) > 9 Then Label13.Text = "0"
    If Val(Label23.Text + Label22.Text + Label21.Text + Label13.Text + Label14.Text + Label15.Text + Label16.Text + Label17.Text + Label18.Text + Label19.Text) > max_freq * 1000000 Then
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
''' Label13 going down, with 0 wrapping to 9.
''' </summary>
Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
    Label13.Text = Trim(Str(Val(Label13.Text) - 1))
    If Val(Label13.Text) < 0 Then Label13.Text = "9"
    If Val(Label13.Text) > 9 Then Label13.Text = "0"
    If Val(Label23.Text + Label22.Text + Label21.Text + Label13.Text + Label14.Text + Label15.Text + Label16.Text + Label17.Text + Label18.Text + Label19.Text) > max_freq * 1000000 Then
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
''' Label14, the fifth digit, going up.
''' </summary>
Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
    Label14.Text = Trim(Str(Val(Label14.Text) + 1))
    If Val(Label14.Text) < 0 Then Label14.Text = "9"
    If Val(Label14.Text) > 9 Then Label14.Text = "0"
    If Val(Label23.Text + Label22.Text + Label21.Text + Label13.Text + Label14.Text + Label15.Text + Label16.Text + Label17.Text + Label18.Text + Label19.Text) > max_freq * 1000000 Then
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
''' Label14 going down.
''' </summary>
Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
    Label14.Text = Trim(Str(Val(Label14.Text) - 1))
    If Val(Label14.Text) < 0 Then Label14.Text = "9"
    If Val(Label14.Text) > 9 Then Label14.Text = "0"
    If Val(Label23.Text + Label22.Text + Label21.Text + Label13.Text + Label14.Text + Label15.Text + Label16.Text + Label17.Text + Label18.Text + Label19.Text) > max_freq * 1000000 Then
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
''' Label15, the sixth digit, going up.
''' </summary>
Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
    Label15.Text = Trim(Str(Val(Label15.Text) + 1))
    If Val(Label15.Text) < 0 Then Label15.Text = "9"
    If Val(Label15.Text) > 9 Then Label15.Text = "0"
    If Val(Label23.Text + Label22.Text + Label21.Text + Label13.Text + Label14.Text + Label15.Text + Label16.Text + Label17.Text + Label18.Text + Label19.Text) > max_freq * 1000000 Then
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
''' Label15 going down.
''' </summary>
Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
    Label15.Text = Trim(Str(Val(Label15.Text) - 1))
    If Val(Label15.Text) < 0 Then Label15.Text = "9"
    If Val(Label15.Text) > 9 Then Label15.Text = "0"
    If Val(Label23.Text + Label22.Text + Label21.Text + Label13.Text + Label14.Text + Label15.Text + Label16.Text + Label17.Text + Label18.Text + Label19.Text) > max_freq * 1000000 Then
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
''' Label16, the seventh digit, going up.
''' </summary>
Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
    Label16.Text = Trim(Str(Val(Label16.Text) + 1))
    If Val(Label16.Text) < 0 Then Label16.Text = "9"
    If Val(Label16.Text) > 9 Then Label16.Text = "0"
    If Val(Label23.Text + Label22.Text + Label21.Text + Label13.Text + Label14.Text + Label15.Text + Label16.Text + Label17.Text + Label18.Text + Label19.Text) > max_freq * 1000000 Then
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
''' Label16 going down.
''' </summary>
Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
    Label16.Text = Trim(Str(Val(Label16.Text) - 1))
    If Val(Label16.Text) < 0 Then Label16.Text = "9"
    If Val(Label16.Text) > 9 Then Label16.Text = "0"
    If Val(Label23.Text + Label22.Text + Label21.Text + Label13.Text + Label14.Text + Label15.Text + Label16.Text + Label17.Text + Label18.Text + Label19.Text) > max_freq * 1000000 Then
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
''' Pressing while the caption is STOP halts Timer3 and closes the port. Otherwise the entered range
''' is divided by the chosen harmonic number, so the board is tuned to the fundamental: for example,
''' 900 to 1200 on 3rd Harmonic becomes 300 to 400. step_freq is used as entered, so it steps the
''' fundamental.
''' </summary>
Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
    Dim g As Integer = 1
    If Button1.Text = "STOP" Then MsgBox("Please stop live spectrum in first tab first!", vbCritical) : Exit Sub
    If Button33.Text = "STOP" Then Timer3.Enabled = False : CloseComPort() : Button33.Text = "START" : Button33.BackColor = Color.Transparent : Exit Sub
    CloseComPort()

    If ComboBox7.Text = "Fundamental" Then g = 1
    If ComboBox7.Text = "2nd Harmonic" Then g = 2
    If ComboBox7.Text = "3rd Harmonic" Then g = 3
    If ComboBox7.Text = "4th Harmonic" Then g = 4
    If ComboBox7.Text = "5th Harmonic" Then g = 5

    start_freq = Val(TextBox16.Text) / g
    end_freq = Val(TextBox17.Text) / g
    step_freq = Val(TextBox18.Text)
    pause_freq = Val(TextBox19.Text)
    ' Rejects a start below min_freq, an end above max_freq, a reversed range, or a step that is
    ' not positive or is wider than the range, which also rules out an empty range. The pause must
    ' be 10 to 10000, and it becomes the Timer3 interval in milliseconds.
    If start_freq < min_freq Or start_freq > end_freq Or end_freq > max_freq Or end_freq < start_freq Or step_freq <= 0 Or step_freq > end_freq - start_freq Or pause_freq < 10 Or pause_freq > 10000 Then MsgBox("Invalid parameters!", vbCritical) : Exit Sub
    Button33.Text = "STOP"
    ' Every start begins again from start_freq.
    current_freq = start_freq

    Timer3.Interval = CInt(pause_freq)
    Timer3.Enabled = True
    Button33.BackColor = Color.Green
End Sub

''' <summary>
''' The guards make a tick do nothing while Button1 reads STOP or after Button33 is back to START.
''' </summary>
Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
    Dim c As Integer
    Dim toSend, digits As String
    Dim cmd() As Byte = {143, 120}
    Dim i As Integer = 1

    If Button1.Text = "STOP" Then Exit Sub
    If Button33.Text = "START" Then Exit Sub
    c = 0
    ' current_freq is in MHz. Rounded × 1000 it gives kHz, the appended "000" makes it Hz, and the
    ' result is padded to 10 digits. For example, 433.92 MHz becomes "f0433920000".
    c = Int(current_freq * 1000 + 0.5)
    digits = Trim(Str(c)) + "000"

    ' Left-pads with zeros; a string that already has ten or more digits is sent as it is.
    While Len(digits) < 10
        digits = "0" + digits
    End While
    toSend = "f" + digits
    Debug.Print(toSend)

    OpenComPort()
    ' Only the first byte of cmd is written, ahead of the text command.
    mySerialPort.Write(cmd, 0, 1)
    mySerialPort.Write(toSend)

    ' The frequency advances only after sending, so the first tick sends start_freq. A value past
    ' end_freq wraps back to start_freq, so the sweep repeats until stopped: 300 to 400 with step
    ' 40 sends 300, 340, 380, then 300 again.
    current_freq = current_freq + step_freq
    If current_freq > end_freq Then current_freq = start_freq
    CloseComPort()
    If ComboBox7.Text = "Fundamental" Then i = 1
    If ComboBox7.Text = "2nd Harmonic" Then i = 2
    If ComboBox7.Text = "3rd Harmonic" Then i = 3
    If ComboBox7.Text = "4th Harmonic" Then i = 4
    If ComboBox7.Text = "5th Harmonic" Then i = 5

    ' Shows the frequency the next tick will send, multiplied back by the harmonic number so it
    ' matches the range the user entered; i stays 1 for any other ComboBox7 text.
    Label99.Text = Format(current_freq * i, "## ### ### ###.000") + " MHz"
End Sub

''' <summary>
''' Sends a single sweep command, reads the whole reply and integrates the readings. While the
''' stepped source is running, a press only stops it.
''' </summary>
Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
    Dim toSend2 As String
    Dim cmd() As Byte
    If Button1.Text = "STOP" Then Exit Sub
    If Button33.Text = "STOP" Then Timer3.Enabled = False : CloseComPort() : Button33.Text = "START" : Exit Sub
    CloseComPort()
    start_freq = Val(TextBox23.Text)
    end_freq = Val(TextBox22.Text)
    If start_freq < min_freq Or start_freq > end_freq Or end_freq > max_freq Or end_freq <= start_freq Then MsgBox("Invalid parameters!", vbCritical) : Exit Sub
    cmd = New Byte() {143, 120}
    Button34.Enabled = False : Button34.BackColor = Color.Red

    ' Frequencies are sent as integers in units of MHz × 100000, after freq_corrector and
    ' calibration are applied. For example, 100 MHz with a corrector of 1 and calibration 0 gives
    ' 10000000, which is padded below to nine digits as 010000000.
    start_f = Int(start_freq * 1000 * 100 * freq_corrector + calibration)
    end_f = Int(end_freq * 1000 * 100 * freq_corrector + calibration)

    ' The count is held to 100..1000, as the board takes it; the reading and averaging below use
    ' the same count.
    steps = Math.Min(Math.Max(Val(ComboBox2.Text), 100), 1000)
    ' Truncated, so steps × increment can fall short of end_f − start_f.
    increment = Int((end_f - start_f) / steps)

    start_digits = start_f.ToString
    increment_digits = increment.ToString
    steps_digits = steps.ToString

    If steps_digits < 100 Then steps_digits = 100
    If steps_digits > 1000 Then steps_digits = 1000

    While Len(start_digits) < 9
        start_digits = "0" + start_digits
    End While
    While Len(increment_digits) < 8
        increment_digits = "0" + increment_digits
    End While
    While Len(steps_digits) < 4
        steps_digits = "0" + steps_digits
    End While

    ' The command is a letter, then 9 digits of start, 8 of increment and 4 of step count. This
    ' ComboBox4 choice uses "a" plus a trailing "10"; every other choice uses "x".
    If ComboBox4.Text = "LTDZ 35-4400M with ADF4351" Then
        toSend2 = "a" + start_digits + increment_digits + steps_digits + "10"

    Else

        toSend2 = "x" + start_digits + increment_digits + steps_digits

    End If

    Debug.Print(toSend2)

    OpenComPort()
    mySerialPort.Write(cmd, 0, 1)
    mySerialPort.Write(toSend2)

    Dim yy As Integer = 0
    Dim max1, min1 As Single
    max1 = 1024
    min1 = Nothing
    ' Reads four bytes per step into column 1 of d, one ReadByte at a time, and does not finish
    ' until steps × 4 bytes have arrived. DoEvents lets the form keep handling events between
    ' bytes.
    While yy < steps * 4
        Application.DoEvents()
        d(yy, 1) = mySerialPort.ReadByte
        yy += 1
    End While

    CloseComPort()

    Dim level, sum As Double
    Dim i As Integer
    sum = 0
    ' Only the first two bytes of each four-byte group are used, low byte first. The value is
    ' scaled to a dB level by the fixed factor and offset, converted to linear power, and added to
    ' the sum.
    For i = 0 To steps * 4 - 4 Step 4
        level = (d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634
        sum = sum + 10 ^ (level / 10)
    Next
    ' Scales the sum by span ÷ increment ÷ 100 and by 1/steps. With start_f 10000000, end_f
    ' 20000000 and 100 steps, increment is 100000, the first factor is 1, and the result is
    ' sum/100, shown in dB here and in linear form below.
    level = 10 * Math.Log10((end_f / 10 - start_f / 10) / increment / 10 * (1 / steps) * sum)

    ' Replace turns a comma decimal separator from the current culture into a point.
    Label46.Text = Replace(Format(level, "###0.00"), ",", ".")

    sum = (end_f / 10 - start_f / 10) / increment / 10 * (1 / steps) * sum
    Label47.Text = Replace(Format(sum, "##0.000000"), ",", ".")

    ' Dividing by 100000 turns the span and step back into MHz. Because they include
    ' freq_corrector and calibration, they can differ from the entered range.
    TextBox60.Text = Str((end_f - start_f) / 100000)
    TextBox61.Text = Str(increment / 100000)

    Button34.BackColor = Color.Transparent
    Button34.Enabled = True
    Exit Sub
End Sub

''' <summary>
''' Saves the chosen port name under the current user's registry key and makes mySerialPort a new
''' port with that name; the write and read calls in this file go through mySerialPort.
''' </summary>
Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Port", ComboBox1.Text)
    mySerialPort = New System.IO.Ports.SerialPort(ComboBox1.Text)
End Sub

End Class
