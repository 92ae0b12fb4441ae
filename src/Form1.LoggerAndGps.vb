Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub TextBox25_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox25.TextChanged
        ' While center is set, text changes made elsewhere are ignored and no edges are
        ' recomputed.
        If center Then Exit Sub
        ' Val reads only a dot as the decimal point and Format may write a comma under some
        ' cultures, so commas are swapped on both sides.
        TextBox25.Text = Replace(Format(Val(Replace(TextBox25.Text, ",", ".")), ".000"), ",", ".")
        center2 = True
        ' Start is centre minus half the span: centre 100 and span 20 give 90.000 to 110.000.
        TextBox1.Text = Replace(Format((Val(Replace(TextBox25.Text, ",", ".")) - (0.5 * Val(Replace(TextBox26.Text, ",", ".")))), ".000"), ",", ".")
        ' If the start falls below min_freq it is pinned there and the stop is mirrored about the
        ' centre, so the centre stays and the span shrinks. With min_freq 1, centre 5 and span 20,
        ' the start is 1, the stop 9 and the span 8.
        If Val(TextBox1.Text) < min_freq Then
            TextBox1.Text = Trim(Str(min_freq))
            TextBox2.Text = Replace(Format(((2 * Val(Replace(TextBox25.Text, ",", "."))) - Val(Replace(TextBox1.Text, ",", "."))), ".000"), ",", ".")
            TextBox26.Text = Replace(Format((Val(Replace(TextBox2.Text, ",", ".")) - Val(Replace(TextBox1.Text, ",", "."))), ".000"), ",", ".")
        Else
            TextBox2.Text = Replace(Format((Val(Replace(TextBox25.Text, ",", ".")) + (0.5 * Val(Replace(TextBox26.Text, ",", ".")))), ".000"), ",", ".")
            ' If the stop is clamped to max_freq, the start is mirrored the same way. With
            ' max_freq 960, centre 950 and span 40, the result is 940 to 960 with span 20.
            If Val(Replace(TextBox2.Text, ",", ".")) > max_freq Then TextBox2.Text = Trim(Str(max_freq))
            TextBox1.Text = Replace(Format((Val(Replace(TextBox25.Text, ",", ".")) - (Val(TextBox2.Text) - Val(Replace(TextBox25.Text, ",", ".")))), ".000"), ",", ".")
            TextBox26.Text = Replace(Format((Val(Replace(TextBox2.Text, ",", ".")) - Val(Replace(TextBox1.Text, ",", "."))), ".000"), ",", ".")
        End If
        TextBox24.Text = Replace(Format((Val(Replace(TextBox2.Text, ",", ".")) - Val(Replace(TextBox1.Text, ",", "."))) / Val(ComboBox8.Text), ".000"), ",", ".")
        marker = 0
        marker1 = 1000
        ' Column 1 is the current reading, 2 the minimum (seeded at 255 so any reading lowers it),
        ' 3 the maximum (seeded at 0) and 4 the running average. avg = 1 makes the next sweep seed
        ' the average.
        For i = 1 To 4000
            d(i, 1) = 0
            d(i, 2) = 255
            d(i, 3) = 0
            d(i, 4) = 0
        Next
        avg = 1
        center2 = False
        ToolTip1.SetToolTip(TextBox25, TextBox25.Text & " MHz")
        update_center_frequency()
    End Sub

    Private Sub TextBox26_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox26.MouseClick
        Form3.ShowDialog()
        Dim a$ = TextBox26.Text, b$ = Form3.Label1.Text
        If b <> "CANCEL" Then
            ' Val reads the leading number and the unit suffix sets the scale, so "250 KHz"
            ' becomes 0.250. Text with no suffix leaves the span unchanged.
            If InStr(b, " MHz") > 0 Then
                a = Replace(Format(Val(b), ".000"), ",", ".")
            Else
                If InStr(b, " KHz") > 0 Then
                    a = Replace(Format(Val(b) / 1000, ".000"), ",", ".")
                Else
                    If InStr(b, " Hz") > 0 Then a = Replace(Format(Val(b) / 1000000, ".000"), ",", ".")
                End If
            End If
            ' A span above max_freq is ignored.
            If Val(a) <= max_freq Then TextBox26.Text = a
        End If
    End Sub

    Private Sub TextBox26_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox26.TextChanged
        If center Then Exit Sub
        center2 = True
        ' Unlike a centre edit, this clamps start and stop separately, so a clamp moves the centre
        ' and TextBox26 keeps the requested span.
        TextBox1.Text = Replace(Format((Val(Replace(TextBox25.Text, ",", ".")) - (0.5 * Val(Replace(TextBox26.Text, ",", ".")))), "0.000"), ",", ".")
        If Val(Replace(TextBox1.Text, ",", ".")) < min_freq Then TextBox1.Text = Trim(Str(min_freq))
        TextBox2.Text = Replace(Format((Val(Replace(TextBox25.Text, ",", ".")) + (0.5 * Val(Replace(TextBox26.Text, ",", ".")))), "0.000"), ",", ".")
        If Val(Replace(TextBox2.Text, ",", ".")) > max_freq Then TextBox2.Text = Trim(Str(max_freq))
        TextBox24.Text = Replace(Format((Val(Replace(TextBox2.Text, ",", ".")) - Val(Replace(TextBox1.Text, ",", "."))) / Val(ComboBox8.Text), "0.000"), ",", ".")
        marker = 0
        marker1 = 1000
        For i = 1 To 4000
            d(i, 1) = 0
            d(i, 2) = 255
            d(i, 3) = 0
            d(i, 4) = 0
        Next
        avg = 1
        center2 = False
        ToolTip1.SetToolTip(TextBox26, TextBox26.Text & " MHz")
        update_center_frequency()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        TextBox26.Text = Replace(Format(Val(Replace(TextBox26.Text, ",", ".")) * 2, ".000"), ",", ".")
        ' The doubled span is capped at the full range, max_freq - min_freq.
        If Val(TextBox26.Text) > max_freq - min_freq Then TextBox26.Text = Trim(Str(max_freq - min_freq))
        update_center_frequency()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Halving has no lower limit.
        TextBox26.Text = Replace(Format(Val(Replace(TextBox26.Text, ",", ".")) / 2, ".000"), ",", ".")
        update_center_frequency()
    End Sub

    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        Dim ansUpdateExit As Byte
        ansUpdateExit = MsgBox("Are you sure you want to update the activation code?" & vbCr & vbLf & "The software will terminate after updating the activation code!", MsgBoxStyle.YesNo)
        If ansUpdateExit = vbYes Then
            Dim hostname As String
            hostname = TextBox63.Text                                                       ' register the software activation code into registry
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Activation Code", hostname)
            MsgBox("The software will be terminated now!", MsgBoxStyle.Information)
            End
        End If
    End Sub

    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click
        Form4.ShowDialog()
        Dim grill(16, 16) As String

        grill(1, 1) = "0" : grill(2, 1) = "1" : grill(3, 1) = "2" : grill(4, 1) = "3"
        grill(5, 1) = "4" : grill(6, 1) = "5" : grill(7, 1) = "6" : grill(8, 1) = "7"
        grill(9, 1) = "8" : grill(10, 1) = "9" : grill(11, 1) = "A" : grill(12, 1) = "B"
        grill(13, 1) = "C" : grill(14, 1) = "D" : grill(15, 1) = "E" : grill(16, 1) = "F"

        Dim a$ = Form4.ComboBox1.Text
        Dim x As Integer, y As Integer, p As Integer, k As Integer

        grill(1, 1) = "0" : grill(2, 1) = "1" : grill(3, 1) = "2" : grill(4, 1) = "3"
        grill(5, 1) = "4" : grill(6, 1) = "5" : grill(7, 1) = "6" : grill(8, 1) = "7"
        grill(9, 1) = "8" : grill(10, 1) = "9" : grill(11, 1) = "A" : grill(12, 1) = "B"
        grill(13, 1) = "C" : grill(14, 1) = "D" : grill(15, 1) = "E" : grill(16, 1) = "F"
        For y = 1 To 15 : For x = 1 To 15
                grill(x, y + 1) = grill(x + 1, y)
            Next : grill(16, y + 1) = grill(1, y) : Next

        Dim key$ = "F625A810BC2F52", awal$, b$, ckey$, oriChar$, encChar$
        awal = a : b = "" : ckey = ""
        While Len(ckey) < Len(awal)
            ckey = ckey + key
        End While
        For k = 1 To Len(awal)
            oriChar = Mid(awal, k, 1)
            encChar = Mid(ckey, k, 1)
            For p = 1 To 16
                If oriChar = grill(p, 1) Then x = p
            Next
            For p = 1 To 16
                If encChar = grill(1, p) Then y = p
            Next
            b = b + grill(x, y)
        Next
        TextBox62.Text = b
        Clipboard.SetText(b, TextDataFormat.Text)
    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        Form2.Show()
        Me.Hide()
    End Sub

    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        SaveFileDialog3.ShowDialog()
        LOG_Filename = SaveFileDialog3.FileName
        If LOG_Filename = "" Then Exit Sub
        GroupBox3.Enabled = False
        GroupBox9.Enabled = False
        Button49.Text = "Recording..."
        ' This overwrites any existing file with the three header lines. The sweep lines are added
        ' while logger_record is set.
        Dim sw5 As New StreamWriter(LOG_Filename)
        sw5.WriteLine(TextBox1.Text)
        sw5.WriteLine(TextBox2.Text)
        sw5.WriteLine(ComboBox8.Text)
        sw5.Close()
        logger_play = False
        logger_record = True
    End Sub

    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        Timer2.Enabled = False
        CheckBox4.Checked = False
        System.Windows.Forms.Application.DoEvents()
        logger_record = False
        logger_play = True
        GroupBox3.Enabled = False
        GroupBox9.Enabled = False
        OpenFileDialog3.FileName = ""
        OpenFileDialog3.ShowDialog()
        Dim filenames2 = OpenFileDialog3.FileName
        If filenames2 = "" Then logger_play = False : GroupBox3.Enabled = True : GroupBox9.Enabled = True : Exit Sub
        Button50.Text = "Playing..."
        ' The file is reopened and replayed from the start until Stop clears logger_play.
        Do While logger_play
            For i = 1 To 4000
                d(i, 1) = 0
                d(i, 2) = 255
                d(i, 3) = 0
                d(i, 4) = 0
            Next
            avg = 1
            Dim sr As New IO.StreamReader(filenames2, True)
            Dim sweep As String, j As Integer, k As Integer, x_index As Byte
            auto_dbmax = 0
            auto_dbmin = 1024
            ' The header order matches what the Record button writes: start, stop, steps.
            TextBox1.Text = sr.ReadLine : start_f = Val(TextBox1.Text)
            TextBox2.Text = sr.ReadLine : end_f = Val(TextBox2.Text)
            steps = Val(sr.ReadLine)
            ComboBox8.Text = steps
            steps_digits = steps.ToString
            ' The step count read from the file is held between 100 and 1000.
            If steps_digits < 100 Then steps_digits = 100
            If steps_digits > 1000 Then steps_digits = 1000
            steps = steps_digits
            increment = Int((end_f - start_f) / steps)
            start_digits = start_f.ToString
            increment_digits = increment.ToString
            While Len(start_digits) < 9 : start_digits = "0" + start_digits : End While
            While Len(increment_digits) < 8 : increment_digits = "0" + increment_digits : End While
            While Len(steps_digits) < 4 : steps_digits = "0" + steps_digits : End While
            sweep = "x" + start_digits + increment_digits + steps_digits
            j = 0 : k = 0 : db_min = 255 : db_max = 0 : x_index = 0
            Do Until sr.EndOfStream = True
                ' Each sweep is (steps * 4) - 3 reading lines, 397 for 100 steps, followed by
                ' three text lines.
                For j = 0 To (steps * 4) - 4
                    d(j, 1) = Val(sr.ReadLine) : If j Mod 2 = 1 AndAlso d(j - 1, 1) + d(j, 1) * 256 > auto_dbmax Then auto_dbmax = d(j - 1, 1) + d(j, 1) * 256
                    If j Mod 2 = 1 AndAlso d(j - 1, 1) + d(j, 1) * 256 < auto_dbmin Then auto_dbmin = d(j - 1, 1) + d(j, 1) * 256
                    If j Mod 2 = 1 AndAlso d(j - 1, 1) + d(j, 1) * 256 < d(j - 1, 2) + d(j, 2) * 256 Then d(j - 1, 2) = d(j - 1, 1) : d(j, 2) = d(j, 1)
                    If j Mod 2 = 1 AndAlso d(j - 1, 1) + d(j, 1) * 256 > d(j - 1, 3) + d(j, 3) * 256 Then d(j - 1, 3) = d(j - 1, 1) : d(j, 3) = d(j, 1)
                    If avg = 1 Then d(j, 4) = d(j, 1) Else d(j, 4) = (d(j, 4) * avg + d(j, 1)) / (avg + 1)
                    w(j, wx) = d(j, trace)
                    ' Yielding on each reading keeps the window responsive and lets Stop be seen.
                    System.Windows.Forms.Application.DoEvents()
                Next
                If CheckBox7.Checked Then match_satellite()
                TextBox69.Text = sr.ReadLine
                TextBox70.Text = sr.ReadLine
                Button50.Text = sr.ReadLine
                Label71.Text = TextBox69.Text
                Label72.Text = TextBox70.Text
                Timer1.Enabled = True
                ' Timer1 acts as a one-shot pause between sweeps because its Tick disables it.
                ' Stop during the pause closes the reader and re-enables the groups before
                ' leaving.
                Do While Timer1.Enabled = True
                    System.Windows.Forms.Application.DoEvents()
                    If logger_play = False Then sr.Close() : GroupBox3.Enabled = True : GroupBox9.Enabled = True : Exit Sub
                Loop
                avg = avg + 1
                If save_spectrum Then
                    save_spectrum = False
                    SaveFileDialog2.ShowDialog()
                    Dim filename As String
                    filename = SaveFileDialog2.FileName
                    If filename <> "" Then
                        Dim sw As New StreamWriter(filename)
                        ' After its For loop j is one past the last index, so every reading of the
                        ' current sweep is written.
                        For i5 = 0 To j - 1 : sw.WriteLine(d(i5, 1)) : Next
                        sw.Close()
                    End If
                End If
                Dim doit = True : Dim avev, minmin, maxmax As Single
                avev = 0 : minmin = 9999 : maxmax = -9999
                Dim xb As Integer
                For xb = 0 To (steps * 4) - 4 Step 4          'each point takes 4 rows of d
                    avev = avev + d(xb, 1) + d(xb + 1, 1) * 256
                    If d(xb, 1) + d(xb + 1, 1) * 256 < minmin Then minmin = d(xb, 1) + d(xb + 1, 1) * 256
                    If d(xb, 1) + d(xb + 1, 1) * 256 > maxmax Then maxmax = d(xb, 1) + d(xb + 1, 1) * 256
                Next
                ' xb ends one step past the last sample, so xb / 4 is the number of samples taken:
                ' with 100 steps it runs 0 to 396, leaves the loop at 400, and divides by 100.
                avev = avev / (xb / 4)
                ' The same linear conversion is applied to all three readings, and Int rounds down
                ' to 0.1 dB: reading 200 gives -48.90, which shows as -49.
                TextBox65.Text = Str(Int(((minmin * 0.191187) - 87.139634) * 10) / 10)
                TextBox66.Text = Str(Int(((maxmax * 0.191187) - 87.139634) * 10) / 10)
                TextBox67.Text = Str(Int(((avev * 0.191187) - 87.139634) * 10) / 10)
                ' These lines use the same conversion, taken relative to dbmax.
                treshold = (avev * 0.191187) - 87.139634 - dbmax
                minline = (minmin * 0.191187) - 87.139634 - dbmax
                maxline = (maxmax * 0.191187) - 87.139634 - dbmax

                ' A negative TextBox7 value selects the inverted waterfall.
                If Val(TextBox7.Text) < 0 Then draw_waterfallInverted() Else draw_waterfall()
            Loop
            sr.Close()
        Loop
        GroupBox3.Enabled = True
        GroupBox9.Enabled = True
        Button50.Text = "Play"
    End Sub

    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        logger_record = False
        logger_play = False
        Button49.Text = "Record"
        Button50.Text = "Play"
        Label71.Text = "---"
        Label72.Text = "---"
        GroupBox3.Enabled = True
        GroupBox9.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' A new HScrollBar1 value takes effect only from the next pause, since the interval is set
        ' after the current one has run out.
        Timer1.Interval = HScrollBar1.Value
        Timer1.Enabled = False
    End Sub

    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived 'gps
        ' This handler runs on the serial port's thread and writes only fields, not controls. Any
        ' parse error jumps to the end, leaving gps_data as it was and gps_out unset.
        On Error GoTo 999
        Dim gpsdata$ = ""
        gpsdata = SerialPort1.ReadLine
        gps_debug = gpsdata
        If Len(gpsdata) <= 7 Then gps_out = True : Exit Sub
        If Mid(gpsdata, 1, 6) = "$GPGGA" Or Mid(gpsdata, 1, 6) = "$GNGGA" Then
            ' GGA time hhmmss follows the comma at position 7, so 123519 becomes 12H35M19.
            gpstime = Mid(gpsdata, 8, 2) + "H" + Mid(gpsdata, 10, 2) + "M" + Mid(gpsdata, 12, 2)
            Dim k = gpsdata.Split(",")
            k = gpsdata.Split(",")
            ' Latitude arrives as ddmm.mmmm: two degree digits, then minutes divided by 60 for the
            ' fraction. Longitude uses three degree digits.
            gps_data(0, 0) = Trim(Str(Val(Mid(k(2), 1, 2)) + Val(Mid(k(2), 3)) / 60))
            gps_data(0, 1) = Trim(Str(Val(Mid(k(4), 1, 3)) + Val(Mid(k(4), 4)) / 60))
            If k(3) = "S" Then gps_data(0, 0) = "-" + gps_data(0, 0)
            If k(5) = "W" Then gps_data(0, 1) = "-" + gps_data(0, 1)
        End If
        gps_out = True
999: End Sub

    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        If log_marker1 Then
            Button52.Text = "Start Log on Marker 1" : log_marker1 = False
        Else

            Button52.Text = "Stop Log on Marker 1"
            SaveFileDialog4.ShowDialog() : LogFileToSaveAs = SaveFileDialog4.FileName
            ' Cancelling the dialog restores the button text and leaves logging off.
            If LogFileToSaveAs = "" Then Button52.Text = "Start Log on Marker 1" : Exit Sub
            ' Opened for append, so each logging session adds its own header to the same file.
            Dim sw As New StreamWriter(LogFileToSaveAs, True)
            sw.WriteLine(TextBox4.Text)
            sw.WriteLine(DateTime.Now.ToString)
            sw.WriteLine("---")
            sw.Close()
            System.Windows.Forms.Application.DoEvents()
            log_marker1 = True
        End If
    End Sub

    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        WebBrowser1.ObjectForScripting = Me
        Dim inv As String = "", inv2 As String = "", number As Integer = 0

        OpenFileDialog4.FileName = "" : OpenFileDialog4.ShowDialog() : Dim filenames2 = OpenFileDialog4.FileName : If filenames2 = "" Then Exit Sub
        Label73.Text = OpenFileDialog4.SafeFileName
        Dim sr As New IO.StreamReader(filenames2)
        Label81.Text = sr.ReadLine + " MHz"
        Label82.Text = sr.ReadLine
        inv = sr.ReadLine
        Dim mindb As Single = 20000, maxdb As Single = -20000
        While sr.EndOfStream = False
            inv = sr.ReadLine
            If Val(inv) < mindb Then mindb = Val(inv)
            If Val(inv) > maxdb Then maxdb = Val(inv)
            inv = sr.ReadLine : inv = sr.ReadLine : inv = sr.ReadLine
            number = number + 1
        End While
        sr.Close()
        ' Two passes are made: the first counts the records and finds the min and max, and the
        ' second fills the rows. Each record is four lines after a three-line header.
        Dim tpoint2(number - 1, 3) As String
        Dim i As Integer = 0
        Dim power_dbm As Single, inv5 As String
        ' Power is scaled onto 0..256 for the icon name. With min -90 and max -40, mult is 5.12,
        ' so -65 gives 128.png.
        Dim mult As Single = 256 / (maxdb - mindb)
        Dim sr2 As New IO.StreamReader(filenames2)
        ListBox1.Items.Clear() : ListBox1.Items.Add("N      Latitude      Longitude     Signal Power")
        Dim ii As Integer = 0
        Label81.Text = sr2.ReadLine + " MHz" : Label82.Text = sr2.ReadLine : inv = sr2.ReadLine
        While i <= number - 1
            power_dbm = Val(Replace(sr2.ReadLine, ",", "."))
            tpoint2(ii, 0) = sr2.ReadLine
            tpoint2(ii, 1) = sr2.ReadLine
            tpoint2(ii, 2) = Format(power_dbm, "00.0") + " dBm"
            inv5 = sr2.ReadLine
            tpoint2(ii, 3) = Format(((power_dbm - mindb) * mult), "000") + ".png"
            ListBox1.Items.Add(Format(i, "000") + "   " + tpoint2(ii, 0) + "   " + tpoint2(ii, 1) + "      " + Format(power_dbm, "00.0") + " dbm")
            ' A record with a zero coordinate does not advance ii, so the next record overwrites
            ' its row. The list still shows every record, numbered by i.
            If Val(tpoint2(ii, 0)) <> 0 And Val(tpoint2(ii, 1)) <> 0 Then
                ii = ii + 1
            End If
            i = i + 1
        End While
        sr2.Close()
        Dim myMap As New GoogleMapHelper(WebBrowser1, tpoint2)
        myMap.loadMap()
    End Sub

End Class
