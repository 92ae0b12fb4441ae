' Runs a serial-attached spectrum analyser from a form. When Button1 is clicked, a loop starts
' that reopens the port on each pass. In sweep mode it sends a fixed-width command, reads the
' returned bytes into the shared array d and updates the LIVE, MIN, MAX and AVG columns. It then
' computes statistics, can log or save the pass, and draws a waterfall. When the span is zero, it
' instead polls a single frequency and plots level against elapsed time. The loop stops when
' another click on Button1, handled during DoEvents, sets its caption back to START. The mouse
' handlers turn the 0 to 1000 pixel position into frequencies, and two preset buttons load a range
' and clear the traces.
Imports System.IO
Imports System.IO.Ports
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits Form

    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        ' All four timers are stopped before the ports are closed, and DoEvents lets already
        ' queued messages run first.
        Timer1.Enabled = False
        Timer2.Enabled = False
        Timer3.Enabled = False
        Timer4.Enabled = False

        Application.DoEvents()


        CloseComPort()

        SerialPort1.Close()

        If CheckBox13.Checked = True Then

            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Show Transponder Name", "Yes")

        Else

            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Show Transponder Name", "No")

        End If


        ' The ini file is opened by relative path, so it goes to the current working directory and
        ' is overwritten. Its line order is fixed: port name, window X, window Y, then seven
        ' spectrum fields only when CheckBox15 is ticked, so it holds either 3 or 10 lines.
        Dim ini_writer As New StreamWriter("WELNEFEN Simple Spectrum Analyser.ini")

        ini_writer.WriteLine(ComboBox1.Text)
        ini_writer.WriteLine(Me.Location.X)
        ini_writer.WriteLine(Me.Location.Y)


        '-------------------------------------------------------------
        'spectrum settings in ini file

        If CheckBox15.Checked = True Then

            ini_writer.WriteLine(TextBox1.Text)
            ini_writer.WriteLine(TextBox25.Text)
            ini_writer.WriteLine(TextBox2.Text)
            ini_writer.WriteLine(TextBox26.Text)
            ini_writer.WriteLine(ComboBox8.Text)
            ini_writer.WriteLine(ComboBox5.Text)
            ini_writer.WriteLine(TextBox7.Text)


        End If


        '-------------------------------------------------------------

        ini_writer.Close()

    End Sub
    ''' <summary>
    ''' Every sweep pass calls this after CloseComPort, so the port settings are applied again on
    ''' each open.
    ''' </summary>
    Private Sub OpenComPort()


        'Esta rutina sin parametro de entrada abre un puerto serial determinado
        'la declaracion y creacion de mySerialPort debe estar en el nivel general del formulario
        'para que no la pierda el objeto

        mySerialPort.BaudRate = 56700   'baudios
        mySerialPort.Parity = Parity.None
        mySerialPort.StopBits = StopBits.One
        mySerialPort.DataBits = 8
        mySerialPort.Handshake = Handshake.None

        Application.DoEvents()

        'Abrimos la comunicacion serial con el objeto mySerialPort, y se abre
        'con las configuraciones que se establecieron más arriba
        Try
            mySerialPort.Open()
        Catch ex As Exception
            ' End terminates the whole application at once, so a missing device never returns
            ' control to the sweep loop.
            MsgBox("The SMA/NWT device was not found! The software will abort." & vbCrLf & _
                   "Upon new start, please verify if the device is connected and/or change the COM-port in the Settings tab.", MsgBoxStyle.Critical)
            End

        End Try

    End Sub
    ''' <summary>
    ''' A failure to close is only reported in a message box and is not passed on, so the caller
    ''' carries on as if the port were closed.
    ''' </summary>
    Private Sub CloseComPort()
        'Esta rutina cierra el puerto serial

        'El manejo de errores se ha colocado por si ocurren en este nivel abajo

        Try
            mySerialPort.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' No sweep starts while another acquisition mode is running: the sweep generator, or a
        ' power measurement (its button is disabled until the result is shown).
        If Button33.Text = "STOP" Or Button34.Enabled = False Then Exit Sub

        ' The same handler both starts and stops the sweep. A second click, handled inside one of
        ' the DoEvents calls in the loop below, takes the Else branch and sets the caption to
        ' START, which ends the While loop.
        If Button1.Text = "START" Then

            Button1.Text = "STOP"

            Button1.BackColor = Color.Red

            Dim i As Integer

            ' Resets the traces for indexes 1 to 4000: LIVE 0, MIN 255 in both bytes (65535
            ' combined, so the first reading always replaces it), MAX 0 and AVG 0. Index 0 is not
            ' touched.
            For i = 1 To 4000

                d(i, 1) = 0
                d(i, 2) = 255
                d(i, 3) = 0
                d(i, 4) = 0

            Next

            ' With avg at 1, the first pass copies LIVE straight into the average column.
            avg = 1
            If wx = 0 Then Label113.Text = Format(TimeOfDay().Hour, "00") & "H" & Format(TimeOfDay().Minute, "00") & "M" & Format(TimeOfDay().Second, "00")


            While Button1.Text = "STOP"
                ' The port is closed at the top of every pass and reopened by whichever branch
                ' follows, so each pass starts from a fresh open.
                CloseComPort()

                ' Maps the trace chooser to a column of d. Any other text keeps column 1.
                Dim trace_selected As Byte = 1

                If ComboBox6.Text = "LIVE" Then trace_selected = 1
                If ComboBox6.Text = "MIN" Then trace_selected = 2
                If ComboBox6.Text = "MAX" Then trace_selected = 3
                If ComboBox6.Text = "AVG" Then trace_selected = 4
                If ComboBox6.Text = "MATH" Then trace_selected = 6


                ' A positive span selects the sweep branch. Zero or a non-numeric span selects the
                ' fixed-frequency time plot in the Else branch.
                If Val(TextBox26.Text) > 0 Then

                    OpenComPort()

                    Dim cmd(1) As Byte
                    Dim sweep As String

                    cmd(0) = &H8F
                    cmd(1) = &H78

                    ' Worked value: 100 in TextBox1, with freq_corrector 1 and calibration 0,
                    ' gives 10000000. Int truncates any fraction.
                    start_f = Int(Val(TextBox1.Text) * 1000 * 100 * freq_corrector + calibration)
                    end_f = Int(Val(TextBox2.Text) * 1000 * 100 * freq_corrector + calibration)

                    ' The step count is clamped to 100..1000 through its string form; VB converts
                    ' the string for the comparisons. For example, "50" becomes 100 and "2000"
                    ' becomes 1000.
                    steps = Val(ComboBox8.Text)

                    steps_digits = steps.ToString

                    If steps_digits < 100 Then steps_digits = 100
                    If steps_digits > 1000 Then steps_digits = 1000

                    steps = CInt(steps_digits)

                    ' The increment is truncated, so the sweep can end slightly below end_f. For
                    ' example, 10000000 to 20000000 in 400 steps gives 25000.
                    increment = Int((end_f - start_f) / steps)

                    start_digits = start_f.ToString
                    increment_digits = increment.ToString

                    ' Zero padding gives fixed widths of 9, 8 and 4 digits. For example, 10000000
                    ' becomes "010000000", 25000 becomes "00025000" and 400 becomes "0400".
                    Do While Len(start_digits) < 9
                        start_digits = "0" & start_digits
                    Loop

                    Do While Len(increment_digits) < 8
                        increment_digits = "0" & increment_digits
                    Loop

                    Do While Len(steps_digits) < 4
                        steps_digits = "0" & steps_digits
                    Loop

                    ' With attenuator "0", the ADF4351 model gets an "a" command with "10"
                    ' appended, and any other model gets the shorter "x" command. Any other
                    ' attenuator value always uses "a" followed by that value.
                    If ComboBox5.Text = "0" Then
                        If ComboBox4.Text = "LTDZ 35-4400M with ADF4351" Then
                            ' default ADF4351 attenuator set:
                            sweep = ("a" & start_digits & increment_digits & steps_digits & "10")
                        Else
                            sweep = ("x" & start_digits & increment_digits & steps_digits)
                        End If

                    Else
                        sweep = ("a" & start_digits & increment_digits & steps_digits & ComboBox5.Text)

                    End If

                    Dim dummy As Integer = 0
                    Dim pair_byte_count As Integer = 0

                    ' On the very first sweep the command is sent once, and whatever comes back
                    ' during 200000 polling iterations is discarded. The real command is then sent
                    ' again below.
                    If first_time = True Then
                        ' Only the first byte of cmd, &H8F, is written. It goes before every
                        ' command string.
                        mySerialPort.Write(cmd, 0, 1)
                        mySerialPort.Write(sweep)
                        Application.DoEvents()

                        For i = 1 To 200000

                            If mySerialPort.BytesToRead > 0 Then dummy = mySerialPort.ReadByte()
                            Application.DoEvents()

                        Next

                        dummy = 0
                        first_time = False
                    End If

                    mySerialPort.Write(cmd, 0, 1)
                    mySerialPort.Write(sweep)


                    Dim bytes_since_filter As Integer = 0


                    ' These track the lowest and highest combined value of the selected column
                    ' over this pass. They become the AUTO levels only if the pass completes.
                    Dim low_level As Integer = 1024
                    Dim high_level As Integer = 0




                    Dim c As Single
                    Dim cs As Single
                    Dim ct As Single


                    ' first_time is already False here, so the loop reads steps*4 bytes; 400 steps
                    ' gives 1600 bytes. ReadByte blocks until each byte arrives.
                    While (dummy < (steps * 4) And first_time = False) Or (first_time = True And dummy < 867)

                        ' Pressing STOP pushes the counter to the end, so the loop finishes after
                        ' this one last byte is read.
                        If Button1.Text <> "STOP" Then dummy = steps * 4

                        d(dummy, 1) = mySerialPort.ReadByte()
                        pair_byte_count = pair_byte_count + 1

                        ' Each second byte completes a sample: the low byte is at dummy-1 and the
                        ' high byte at dummy.
                        If pair_byte_count = 2 Then

                            ' The offset is applied in level terms, then converted back to raw and
                            ' split into bytes. For example, raw 500 gives about 8.45, minus 10
                            ' gives about -1.55, and back to raw gives about 447.7, which is high
                            ' byte 1 with the remainder of about 191.7 as the low byte.
                            If Val(TextBox90.Text) <> 0 Then

                                c = (d(dummy - 1, 1) + d(dummy, 1) * 256) * 0.191187 - 87.139634
                                c = c - Val(TextBox90.Text)
                                c = (c + 87.139634) / 0.191187

                                d(dummy - 1, 1) = c - Int(c / 256) * 256
                                d(dummy, 1) = Int(c / 256)

                            End If

                            ' ct interpolates a frequency linearly from the byte position between
                            ' the start and stop fields. The Cal result is converted back to raw
                            ' and split into bytes as above.
                            If CheckBox18.Checked = True Then


                                cs = (d(dummy - 1, 1) + d(dummy, 1) * 256) * 0.191187 - 87.139634
                                ct = Val(TextBox1.Text) + dummy * (Val(TextBox2.Text) - Val(TextBox1.Text)) / (steps * 4)
                                c = Cal(ct, cs)
                                c = (c + 87.139634) / 0.191187

                                d(dummy - 1, 1) = c - Int(c / 256) * 256
                                d(dummy, 1) = Int(c / 256)

                            End If


                            ' The selected column is read before the MIN, MAX and AVG updates
                            ' below, so for those traces the level comes from the previous pass.
                            If d(dummy - 1, trace_selected) + 256 * d(dummy, trace_selected) > high_level Then high_level = d(dummy - 1, trace_selected) + 256 * d(dummy, trace_selected)
                            If d(dummy - 1, trace_selected) + 256 * d(dummy, trace_selected) < low_level Then low_level = d(dummy - 1, trace_selected) + 256 * d(dummy, trace_selected)

                            ' Comparisons use the combined 16-bit value, but the copies are made
                            ' byte by byte into the MIN and MAX columns.
                            If d(dummy - 1, 1) + 256 * d(dummy, 1) < d(dummy - 1, 2) + 256 * d(dummy, 2) Then

                                d(dummy - 1, 2) = d(dummy - 1, 1)
                                d(dummy, 2) = d(dummy, 1)

                            End If

                            If d(dummy - 1, 1) + 256 * d(dummy, 1) > d(dummy - 1, 3) + 256 * d(dummy, 3) Then

                                d(dummy - 1, 3) = d(dummy - 1, 1)
                                d(dummy, 3) = d(dummy, 1)

                            End If

                            ' Running mean per byte. For example, with avg 3, a stored 100 and a
                            ' new 140 give (300 + 140) / 4 = 110.
                            If avg = 1 Then
                                d(dummy - 1, 4) = d(dummy - 1, 1)
                                d(dummy, 4) = d(dummy, 1)
                            Else
                                d(dummy - 1, 4) = (d(dummy - 1, 4) * avg + d(dummy - 1, 1)) / (avg + 1)
                                d(dummy, 4) = (d(dummy, 4) * avg + d(dummy, 1)) / (avg + 1)
                            End If

                            pair_byte_count = 0

                        End If

                        bytes_since_filter = bytes_since_filter + 1


                        ' The filter and satellite matching run every 200 bytes, or after every
                        ' byte when an attenuator value other than "0" is chosen.
                        If (bytes_since_filter = 200) Or ComboBox5.Text <> "0" Then

                            bytes_since_filter = 0

                            If CheckBox17.Checked = True Then

                                ' steps_gain is the byte distance between the compared points,
                                ' rounded down to a multiple of 4 and at least 1. For example,
                                ' span 10 with 400 steps gives 0.5 / 0.025 = 20, which is kept.
                                ' Span 100 gives 2, which drops to 0 and is then raised to 1.
                                Dim steps_gain As Single = Int(0.5 / (Val(TextBox26.Text) / Val(ComboBox8.Text)))
                                If ComboBox8.Text = "1000" Then steps_gain = Int(0.6 / (Val(TextBox26.Text) / Val(ComboBox8.Text)))

                                Do Until steps_gain Mod 4 = 0
                                    steps_gain = steps_gain - 1
                                Loop

                                If steps_gain < 1 Then steps_gain = 1


                                Dim dat01, dat02, dat03 As Single

                                ' Walks the 4-byte groups whose third compared point still lies
                                ' inside the pass.
                                For t = 0 To steps * 4 - 4 Step 4

                                    If (t + steps_gain * 2) < steps * 4 Then

                                        dat01 = ((d(t, 1) + d(t + 1, 1) * 256) * 0.191187 - 87.139634) * 10 / 10
                                        dat02 = ((d(t + steps_gain, 1) + d(t + steps_gain + 1, 1) * 256) * 0.191187 - 87.139634) * 10 / 10
                                        dat03 = ((d(t + steps_gain * 2, 1) + d(t + steps_gain * 2 + 1, 1) * 256) * 0.191187 - 87.139634) * 10 / 10


                                        ' A dip is found when the two outer points are within 2 dB
                                        ' of each other and the middle point is more than 5 dB
                                        ' below the first.
                                        If dat01 > dat03 - 2 And dat01 < dat03 + 2 Then

                                            If dat02 < dat01 - 5 Then

                                                ' The bytes from t through t+2*steps_gain+1 in
                                                ' columns 1 to 5 are overwritten with the pair at t,
                                                ' which flattens the dip. t then skips past the
                                                ' filled region.
                                                For t1 = 1 To 5

                                                    For t2 = t To t + 2 * steps_gain + 1 Step 2
                                                        d(t2, t1) = d(t, t1)
                                                        d(t2 + 1, t1) = d(t + 1, t1)
                                                    Next
                                                Next

                                                t = t + 2 * steps_gain
                                            End If

                                        End If

                                    End If

                                Next

                            End If


                            Application.DoEvents()

                            If CheckBox7.Checked = True Then match_satellite()

                        End If


                        ' Copies each byte, taken from column trace, into w at column wx as it is
                        ' read.
                        w(dummy, wx) = d(dummy, trace)

                        dummy = dummy + 1

                    End While

                    first_time = False

                    ' A pass cut short by STOP leaves the AUTO levels of the last complete pass.
                    If Button1.Text = "STOP" Then
                        auto_dbmax = high_level
                        auto_dbmin = low_level
                    End If

                    ' The counter grows once per pass, so each later pass has less weight in the
                    ' average.
                    avg = avg + 1

                    CloseComPort()

                    ' save_spectrum works as a one-shot request. If the dialog is cancelled, the
                    ' file name is empty and nothing is written.
                    If save_spectrum = True Then

                        save_spectrum = False


                        SaveFileDialog2.ShowDialog()

                        Dim nume As String
                        Dim wr1 As StreamWriter

                        nume = SaveFileDialog2.FileName

                        If nume <> "" Then

                            wr1 = New StreamWriter(nume)

                            ' Writes the raw LIVE bytes, one per line, for every index read in
                            ' this pass.
                            For i = 0 To dummy - 1

                                wr1.WriteLine(d(i, 1))

                            Next

                            wr1.Close()


                        End If


                    End If

                    Dim x_axis_grid0 As Boolean = True

                    Dim sum2 As Single = 0
                    Dim a1 As Single = 0
                    Dim min_raw As Single = 9999
                    Dim max_raw As Single = -9999

                    ' Statistics use the pair at every fourth byte index. The sum uses LIVE, while
                    ' the minimum and maximum use the selected column, and f_max keeps the byte
                    ' index of the maximum.
                    For i = 0 To steps * 4 - 4 Step 4

                        sum2 = sum2 + d(i, 1) + d(i + 1, 1) * 256
                        If d(i, trace_selected) + d(i + 1, trace_selected) * 256 < min_raw Then min_raw = d(i, trace_selected) + d(i + 1, trace_selected) * 256

                        If d(i, trace_selected) + d(i + 1, trace_selected) * 256 > max_raw Then

                            max_raw = d(i, trace_selected) + d(i + 1, trace_selected) * 256
                            f_max = i

                        End If


                    Next

                    ' After the For loop, i equals steps*4, so i/4 is the number of pairs that
                    ' were summed.
                    sum2 = sum2 / (i / 4)

                    ' Levels are shown truncated to one decimal place with Int, so negative values
                    ' move away from zero. For example, -50.37 shows as -50.4.
                    TextBox65.Text = Str(Int((min_raw * 0.191187 - 87.139634) * 10) / 10)
                    TextBox66.Text = Str(Int((max_raw * 0.191187 - 87.139634) * 10) / 10)
                    TextBox67.Text = Str(Int((sum2 * 0.191187 - 87.139634) * 10) / 10)
                    ' These lines are stored relative to dbmax.
                    treshold = sum2 * 0.191187 - 87.139634 - dbmax
                    minline = min_raw * 0.191187 - 87.139634 - dbmax
                    maxline = max_raw * 0.191187 - 87.139634 - dbmax

                    '----------------------------------- MODULUL DE LOGGER ------------------------------------
                    ' LOGGER RECORD:

                    If logger_record = True Then

                        ' Frequence Logger

                        Dim wr As New StreamWriter(LOG_Filename, True)
                        Dim t As Integer

                        ' Appends steps*4-3 raw LIVE bytes, then two text fields and the time of
                        ' day, so each pass adds a record of fixed length to the log.
                        For t = 0 To steps * 4 - 4

                            wr.WriteLine(d(t, 1))

                        Next

                        wr.WriteLine(TextBox69.Text)
                        wr.WriteLine(TextBox70.Text)

                        wr.WriteLine(Format(TimeOfDay().Hour, "00") & ":" & Format(TimeOfDay().Minute, "00") & ":" & Format(TimeOfDay().Second, "00"))

                        wr.Close()

                    End If

                    'LOGGER RECORD END.

                    '-----------------------------END OF RECORD MODULE -----------------------------

                    If Val(TextBox7.Text) < 0 Then

                        ' A negative value in TextBox7 selects the inverted waterfall. The marker
                        ' handlers also mirror the X position for the same case.
                        draw_waterfallInverted()

                    Else

                        draw_waterfall()

                    End If

                Else

                    CloseComPort()

                    OpenComPort()


                    Dim y_data(1000) As Single
                    Dim cmd(1) As Byte


                    ' In zero-span mode the fixed frequency comes from TextBox25. It is sent once
                    ' with the "f" command, and every sample after that is requested with "m".
                    start_f = Int(Val(TextBox25.Text) * 1000 * 100 * freq_corrector + calibration)

                    start_digits = start_f.ToString

                    Do While Len(start_digits) < 9
                        start_digits = "0" & start_digits
                    Loop

                    cmd(0) = &H8F
                    cmd(1) = &H78
                    Dim sweep As String
                    sweep = "f" & start_digits


                    mySerialPort.Write(cmd, 0, 1)
                    mySerialPort.Write(sweep)
                    sweep = "m"


                    Dim datos2 As Byte


                    Dim sw As New Stopwatch

                    ' The span is checked again on each screen refresh, so entering a non-zero
                    ' span leaves this loop and the outer loop returns to sweep mode.
                    While Val(TextBox26.Text) = 0

                        Dim stepps As Integer = Val(ComboBox8.Text)

                        Dim sw0 As Stopwatch = Stopwatch.StartNew()
                        sw0.Reset()

                        sw0.Start()

                        ' Reads stepps+1 samples. Each "m" request is answered by a low byte and
                        ' then a high byte.
                        For t = 0 To stepps

                            mySerialPort.Write(cmd, 0, 1)

                            mySerialPort.Write(sweep)

                            y_data(t) = mySerialPort.ReadByte
                            datos2 = mySerialPort.ReadByte
                            y_data(t) = y_data(t) + 256 * datos2


                        Next

                        sw0.Stop()

                        ' scaley is truncated to an Integer. For example, dbmax 0 and dbmin -100
                        ' give -5, so a level of -50 is drawn at y = 250 on the 500-pixel-high
                        ' plot.
                        Dim scaley As Integer = -500 / (dbmax - dbmin)
                        ReDim trace1(stepps)


                        For t = 0 To stepps
                            ' The samples are spread evenly across 1000 pixels, whatever their
                            ' count.
                            trace1(t).X = t * (1000 / stepps)
                            trace1(t).Y = scaley * (y_data(t) * 0.191187 - 87.139634 - dbmax)

                        Next

                        grafico.Clear(Color.Black)
                        grafico.DrawCurve(Pens.Green, trace1, 1)

                        Dim myPen1 As New Pen(Color.Gray)
                        myPen1.DashStyle = DashStyle.Dash

                        For t = 0 To 9
                            grafico.DrawLine(myPen1, 100 * t, 0, 100 * t, 500)
                            ' The labels split the measured read time into tenths. For example,
                            ' 200 ms gives 20ms, 40ms and so on up to 200ms.
                            grafico.DrawString(Str(Int(sw0.ElapsedMilliseconds * (t + 1) / 10)) & "ms", New Font("Tahoma", 12), Brushes.DarkGray, New Point(100 * (t + 1) - 2, 480))

                        Next


                        ' Draws eleven grid lines from dbmin to dbmax in tenths of the range, each
                        ' labelled with its truncated level.
                        For db = dbmin To dbmax Step (dbmax - dbmin) / 10

                            grafico.DrawLine(myPen1, 0, (db - dbmax) * scaley, 1000, (db - dbmax) * scaley)
                            grafico.DrawString(Str(Int(db)) & "dB", New Font("Tahoma", 12), Brushes.DarkGray, New Point(10, (db - dbmax) * scaley))

                        Next
                        myPen1.Dispose()

                        PictureBox1.Image = bmp
                        Application.DoEvents()

                        ' STOP leaves the whole handler from here, closing only mySerialPort and
                        ' skipping the SerialPort1.Close after the outer loop.
                        If Button1.Text <> "STOP" Then CloseComPort() : Exit Sub

                    End While

                End If

            End While


            SerialPort1.Close()


        Else

            ' This only changes the caption. The running loop sees it at its next check and exits.
            Button1.Text = "START"

            Button1.BackColor = Color.Lime
        End If


    End Sub

    Private Sub PictureBox1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick


        If e.Button = Windows.Forms.MouseButtons.Right Then

            ' Right clicks store X positions in a ring of ten entries; the index wraps from 9 back
            ' to 0.
            swr_marker(swr_count) = e.X
            swr_count = swr_count + 1
            If swr_count > 9 Then swr_count = 0

        Else

            ' Left clicks alternate between the first marker (TextBox4) and the second (TextBox5).
            ' Both use the position from the last mouse move, not e.X.
            If mark = False Then

                mark = True

                If Val(TextBox7.Text) < 0 Then
                    ' The position is mirrored as 1000 - x. Frequency = start + span/1000 * x; for
                    ' example, start 100, stop 200 and x 250 give 125.000.
                    marker = 1000 - old_marker
                    TextBox4.Text = Format(Val(TextBox1.Text) + (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 * marker, ".000")
                    TextBox23.Text = TextBox4.Text
                    ' The second field adds the TextBox7 offset and shows the absolute value, so a
                    ' negative offset larger than the frequency still gives a positive result.
                    TextBox39.Text = Format(Math.Abs(Val(TextBox1.Text) + (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 * marker + Val(TextBox7.Text)), ".000")
                Else
                    marker = old_marker
                    TextBox4.Text = Format(Val(TextBox1.Text) + (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 * marker, ".000")
                    TextBox23.Text = TextBox4.Text
                    TextBox39.Text = Format(Math.Abs(Val(TextBox1.Text) + (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 * marker + Val(TextBox7.Text)), ".000")

                End If


            Else

                mark = False

                If Val(TextBox7.Text) < 0 Then
                    marker1 = 1000 - old_marker

                    TextBox5.Text = Format(Val(TextBox1.Text) + (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 * marker1, ".000")
                    TextBox22.Text = TextBox5.Text
                    TextBox40.Text = Format(Math.Abs(Val(TextBox1.Text) + (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 * marker1 + Val(TextBox7.Text)), ".000")
                Else
                    marker1 = old_marker
                    TextBox5.Text = Format(Val(TextBox1.Text) + (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 * marker1, ".000")
                    TextBox22.Text = TextBox5.Text
                    TextBox40.Text = Format(Math.Abs(Val(TextBox1.Text) + (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 * marker1 + Val(TextBox7.Text)), ".000")
                End If
            End If

            ' The comma is replaced so the difference shows a point as the decimal separator even
            ' when the locale uses a comma.
            TextBox6.Text = Replace(Format(Val(TextBox5.Text) - Val(TextBox4.Text), ".000"), ",", ".")
        End If
    End Sub

    Private Sub PictureBox1_MouseMove1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove

        ' The last mouse position is stored here for the click handler.
        old_marker = e.X

        Dim span_start, span_stop As Single

        span_start = Val(TextBox1.Text)
        span_stop = Val(TextBox2.Text)

        Dim a1 As Single = Int((span_stop - span_start) / 10 * 100) / 100

        If Val(TextBox7.Text) < 0 Then

            TextBox59.Text = Replace(Format(Math.Abs(((span_stop - span_start) * (1000 - old_marker)) / 1000 + span_start + Val(TextBox7.Text)), ".000"), ",", ".")

        Else

            TextBox59.Text = Replace(Format(Math.Abs(((span_stop - span_start) * old_marker) / 1000 + span_start + Val(TextBox7.Text)), ".000"), ",", ".")


        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' A red start field marks a preset range that is not valid, and the preset is refused.
        If TextBox11.BackColor = Color.Red Then
            MsgBox("Invalid frequency range!" & vbCrLf & "Correct preset frequencies in Setup tab.", MsgBoxStyle.Critical)
            Exit Sub
        End If


        TextBox1.Text = TextBox11.Text
        TextBox2.Text = TextBox12.Text

        ' Step size is the span divided by the chosen step count, shown with three decimals.
        TextBox24.Text = Replace(Format(((Val(TextBox2.Text) - Val(TextBox1.Text)) / Val(ComboBox8.Text)), "0.000"), ",", ".")

        ' The markers are reset to the two edges of the 0 to 1000 pixel range.
        marker = 0
        marker1 = 1000


        ' Int truncates, so these marker fields show whole units even when the preset edges have
        ' fractions.
        TextBox4.Text = Str(Int(Val(TextBox1.Text) + ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 * marker)))
        TextBox5.Text = Str(Int(Val(TextBox1.Text) + ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 * marker1)))

        TextBox7.Text = TextBox46.Text


        Dim t As Integer
        ' Clears the traces and restarts averaging in the same way as starting a sweep, so old
        ' MIN, MAX and AVG data never mix with the new range.
        For t = 1 To 4000

            d(t, 1) = 0
            d(t, 2) = 255
            d(t, 3) = 0
            d(t, 4) = 0

        Next

        avg = 1

        update_center_frequency()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        ' The same check as the other preset, this time applied to TextBox14.
        If TextBox14.BackColor = Color.Red Then
            MsgBox("Invalid frequency range!" & vbCrLf & "Correct preset frequencies in Setup tab.", MsgBoxStyle.Critical)
            Exit Sub
        End If


        TextBox1.Text = TextBox14.Text
        TextBox2.Text = TextBox13.Text


        ' This preset loads its own offset from TextBox45 into TextBox7, which changes the marker
        ' frequencies and the waterfall direction.
        TextBox7.Text = TextBox45.Text

        TextBox24.Text = Replace(Format(((Val(TextBox2.Text) - Val(TextBox1.Text)) / Val(ComboBox8.Text)), "0.000"), ",", ".")

        marker = 0
        marker1 = 1000

        Dim t As Integer
        ' Clears the traces in the same way as the other preset and the sweep start.
        For t = 1 To 4000

            d(t, 1) = 0
            d(t, 2) = 255
            d(t, 3) = 0
            d(t, 4) = 0

        Next

        avg = 1

        update_center_frequency()

    End Sub

End Class
