' Handles a group of Form1 controls: a GPS serial link whose readings a timer copies to the
' screen, a trigger mask either loaded from a picture or drawn over a copy of bmp, alarm and test
' e-mail, a ring of panels, several settings kept in the registry, and five frequency preset
' buttons. A mask from either source is reduced to two per-column row limits in blue and red, and
' only then is trigger_active set. The drawing, save and reset handlers rely on Button63 having
' created bmp3 and grafico3 first. Alarm mail is rate-limited by alarm_timeout, which
' send_alarm_mail sets and Timer5 clears.
Imports System.Drawing.Imaging
Imports System.Net.Mail

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the port name to the program's registry key on every selection; the typed-text
    ''' handler below reuses this method.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "GPS Port", ComboBox3.Text)
    End Sub

    ''' <summary>
    ''' A typed port is stored like a chosen one. The designer's "COM1" arrives before the window
    ''' exists and before load_settings reads the stored port, so that one is not stored.
    ''' </summary>
    Private Sub ComboBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.TextChanged
        If Me.Created Then ComboBox3_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        ' The dash string stands for no port. Clearing Checked here raises CheckedChanged again,
        ' so the nested call and the rest of this one both take the closing branch, and
        ' SerialPort.Close does nothing on a port that is already closed.
        If ComboBox3.Text = "- - - - -" Then CheckBox4.Checked = False

        If CheckBox4.Checked = True Then
            ' PortName must be set before Open; Timer2 then starts refreshing the GPS fields from
            ' gps_data.
            SerialPort1.PortName = ComboBox3.Text
            SerialPort1.Open()
            Timer2.Enabled = True
        Else
            SerialPort1.Close()
            Timer2.Enabled = False
            ' Clears the debug text so a stale message does not stay after the link stops.
            Label75.Text = ""
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Val reads the stored text with a dot decimal whatever the culture, while Format follows
        ' the current culture, so any comma it produces is turned back into a dot. The pattern has
        ' no digit before the point, so 0.5 shows as .50000 and 48.123456 as 48.12346.
        TextBox69.Text = Replace(Format(Val(gps_data(0, 0)), ".00000"), ",", ".")
        TextBox70.Text = Replace(Format(Val(gps_data(0, 1)), ".00000"), ",", ".")
        Label75.Text = gps_debug
        Label128.Text = gpstime
    End Sub

    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button54.Click
        ' Stores the coordinates as text, exactly as Timer2 last formatted them.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "GPS Latitude", TextBox69.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "GPS Longitude", TextBox70.Text)
    End Sub

    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        ' Builds a printer for this form and opens its preview in fit-to-page mode.
        Dim pfTest As New PrintForm(Me)
        pfTest.PrintPreview(True, PrintForm.PrintMode_ENUM.FitToPage, "PrintForm", Nothing)

    End Sub


    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button56.Click

        ' Previews whatever page WebBrowser1 currently holds.
        WebBrowser1.ShowPrintPreviewDialog()

    End Sub

    ''' <summary>
    ''' Buttons 57, 94, 58, 59 and 101 step through the panels in the ring 11, 21, 16, 17, 23 and
    ''' back to 11, each hiding its own panel and showing the next.
    ''' </summary>
    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click
        GroupBox11.Visible = False
        GroupBox21.Visible = True
    End Sub

    Private Sub Button94_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button94.Click
        GroupBox21.Visible = False
        GroupBox16.Visible = True
    End Sub

    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click
        GroupBox16.Visible = False
        GroupBox17.Visible = True
    End Sub

    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click
        GroupBox17.Visible = False
        GroupBox23.Visible = True
    End Sub

    ''' <summary>
    ''' Closes the ring by returning to the first panel.
    ''' </summary>
    Private Sub Button101_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button101.Click
        GroupBox23.Visible = False
        GroupBox11.Visible = True
    End Sub

    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        Dim oFD As OpenFileDialog = New OpenFileDialog()
        Dim full_file As String = ""
        Dim color_box As Bitmap

        ' The dialog result is not checked; a cancelled dialog leaves FileName empty, which the
        ' next test catches.
        oFD.ShowDialog()
        full_file = oFD.FileName

        If full_file = "" Then Exit Sub

        PictureBox7.Image = Image.FromFile(full_file)
        color_box = PictureBox7.Image

        ' Scans a fixed 1000 by 500 pixel area, so the picture must be at least that large. Only
        ' exact opaque colours count, compared through Color.ToString: R0 G0 B250 for blue and
        ' R250 G0 B0 for red. blue(j) ends as the largest row index of a blue pixel in column j,
        ' or -1 if none; red(j) ends as the smallest row index of a red pixel, or 501 if none.
        ' Example: blue at rows 40 and 60 and red at rows 300 and 320 give blue 60 and red 300.
        For j = 0 To 999
            blue(j) = -1
            For i = 0 To 499
                If color_box.GetPixel(j, i).ToString = "Color [A=255, R=0, G=0, B=250]" Then blue(j) = i
            Next
            red(j) = 501
            For i = 499 To 0 Step -1
                If color_box.GetPixel(j, i).ToString = "Color [A=255, R=250, G=0, B=0]" Then red(j) = i
            Next
        Next

        ' Arms the trigger only after both arrays are complete.
        trigger_active = True
    End Sub

    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click
        ' Disarms the trigger and resets the status label to its green OK state.
        trigger_active = False
        Label85.BackColor = Color.Green
        Label85.Text = "STATUS: OK"
    End Sub

    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        ListBox2.Items.Clear()
    End Sub

    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        ' The caption doubles as the editor's open or closed state, so both caption strings must
        ' stay identical to the ones compared here.
        If Button63.Text = "Open Trigger Mask Editor" Then
            ListBox2.Visible = False
            ' The editor draws on a copy, so strokes never touch bmp itself. A new session starts
            ' with no stroke open.
            bmp3 = bmp.Clone
            ' The previous Graphics is bound to the old bmp3, so it is released before a new one
            ' is made for the copy.
            If grafico3 IsNot Nothing Then grafico3.Dispose()
            grafico3 = Graphics.FromImage(bmp3)
            mouse_y_down = -1 : mouse_y_up = -1
            PictureBox8.Image = bmp3
            PictureBox8.Visible = True
            Button64.Visible = True
            Button65.Visible = True
            Button66.Visible = True
            Button63.Text = "Close Trigger Mask Editor"
        Else
            ' Closing only hides the editor; bmp3 and grafico3 stay, and reopening replaces them
            ' with a fresh copy of bmp.
            ListBox2.Visible = True
            PictureBox8.Visible = False
            Button64.Visible = False
            Button65.Visible = False
            Button66.Visible = False
            Button63.Text = "Open Trigger Mask Editor"
        End If
    End Sub

    Private Sub PictureBox8_MouseMove1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseMove
        ' Left-drag draws blue and right-drag draws red, each continuing from the last point of
        ' its own stroke. A y value of -1 means no stroke is open, so the first move starts the
        ' line at the cursor with a zero-length segment. The middle button ends both strokes so
        ' the next drag does not join the old one.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If mouse_y_up = -1 Then
                mouse_x_up = e.X
                mouse_y_up = e.Y
            End If
            grafico3.DrawLine(cor_trigger_blue, mouse_x_up, mouse_y_up, e.X, e.Y)
            mouse_x_up = e.X
            mouse_y_up = e.Y
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If mouse_y_down = -1 Then
                mouse_x_down = e.X
                mouse_y_down = e.Y
            End If
            grafico3.DrawLine(cor_trigger_red, mouse_x_down, mouse_y_down, e.X, e.Y)
            mouse_x_down = e.X
            mouse_y_down = e.Y
        End If
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            mouse_y_down = -1
            mouse_y_up = -1
        End If
        PictureBox8.Image = bmp3
    End Sub

    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button64.Click
        ' A cancelled dialog leaves without saving; the file is written as PNG whatever extension
        ' was typed.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim file_name As String = SaveFileDialog1.FileName

        If file_name = "" Then Exit Sub

        bmp3.Save(file_name, Imaging.ImageFormat.Png)
    End Sub

    Private Sub Button65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button65.Click
        ' Discards all strokes by starting over from a fresh copy of bmp. grafico3 is disposed
        ' without a null check, so this relies on the editor having been opened.
        bmp3 = bmp.Clone
        grafico3.Dispose()
        grafico3 = Graphics.FromImage(bmp3)
        PictureBox8.Image = bmp3
        ' Also ends any open stroke so the next drag does not connect to a point on the discarded
        ' image.
        mouse_y_down = -1
        mouse_y_up = -1
    End Sub

    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        ' PictureBox7 now holds the same bitmap object as the editor, so later strokes show in
        ' both, but blue and red change only when this button runs again. After a reset, bmp3 is a
        ' new bitmap and PictureBox7 keeps the old one.
        PictureBox7.Image = PictureBox8.Image
        Dim color_box As Bitmap = PictureBox7.Image

        ' Same scan and colour rules as Button60, applied to the edited copy.
        For j = 0 To 999
            blue(j) = -1
            For i = 0 To 499
                If color_box.GetPixel(j, i).ToString = "Color [A=255, R=0, G=0, B=250]" Then blue(j) = i
            Next
            red(j) = 501
            For i = 499 To 0 Step -1
                If color_box.GetPixel(j, i).ToString = "Color [A=255, R=250, G=0, B=0]" Then red(j) = i
            Next
        Next

        trigger_active = True
    End Sub

    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button67.Click
        ' Sends one test message: the address in TextBox71 is both recipient and sender, TextBox74
        ' and TextBox73 supply login and password, and SSL is required.
        Dim myMail As New System.Net.Mail.MailMessage

        myMail.To.Add(TextBox71.Text)
        myMail.From = New System.Net.Mail.MailAddress(TextBox71.Text)

        myMail.Subject = "WELNEFEN Simple Spectrum Analyser - e-mail test"
        myMail.Body = "The e-mail settings are correct!"
        myMail.IsBodyHtml = True
        Dim SMTP As New System.Net.Mail.SmtpClient
        SMTP.Host = TextBox72.Text

        SMTP.Credentials = New System.Net.NetworkCredential(TextBox74.Text, TextBox73.Text)
        SMTP.EnableSsl = True
        ' From here on any error, including a refused connection or login, is passed over, so the
        ' test gives no feedback either way.
        On Error Resume Next
        SMTP.Send(myMail)

    End Sub

    Sub send_alarm_mail(ByVal alarm_message As String)
        ' alarm_timeout blocks further alarms until Timer5 next ticks, so at most one alarm mail
        ' goes out per Timer5 interval; a call during that time is dropped, not queued.
        If alarm_timeout = False Then
            Dim myMail As New System.Net.Mail.MailMessage

            myMail.To.Add(TextBox71.Text)
            myMail.From = New System.Net.Mail.MailAddress(TextBox71.Text)

            myMail.Subject = "WELNEFEN Simple Spectrum Analyser - TRIGGER ALARM!"
            myMail.Body = "An alarm was triggered:<br/>" & alarm_message
            myMail.IsBodyHtml = True

            With myMail
                ' The image tag must be appended before the alternate view is built, because that
                ' view takes the body text as it is at creation. cid:image1 matches the ContentId
                ' set below.
                .Body &= "<br/><img alt="""" src=""cid:image1"">"
                ''path to the image
                Dim filePath As String = "alarm.png"
                Dim avHtml As AlternateView = AlternateView.CreateAlternateViewFromString(myMail.Body, Nothing, System.Net.Mime.MediaTypeNames.Text.Html)
                ' alarm.png is a relative path, so it is resolved against the current working
                ' directory and must exist there when the mail is built.
                Dim img As New LinkedResource(filePath, "image/png")
                img.ContentId = "image1"
                img.TransferEncoding = System.Net.Mime.TransferEncoding.Base64
                avHtml.LinkedResources.Add(img)
                myMail.AlternateViews.Add(avHtml)
            End With
            Dim SMTP As New System.Net.Mail.SmtpClient
            SMTP.Host = TextBox72.Text

            SMTP.Credentials = New System.Net.NetworkCredential(TextBox74.Text, TextBox73.Text)
            SMTP.EnableSsl = True
            On Error Resume Next
            SMTP.Send(myMail)
            ' Disposing the mail closes alarm.png, which the next alarm writes again.
            myMail.Dispose()
            ' The cooldown starts even when sending failed, since errors past On Error Resume Next
            ' do not stop the method.
            alarm_timeout = True
            Timer5.Enabled = True
        End If
    End Sub

    Private Sub Button68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button68.Click

        ' Saves the four fields that both mail routines read: address, server, login and password.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Send To", TextBox71.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "SMTP Server", TextBox72.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Login", TextBox74.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Password", TextBox73.Text)

    End Sub

    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        ' Ends the alarm cooldown and stops the timer so it fires once per alarm.
        alarm_timeout = False
        Timer5.Enabled = False
    End Sub

    Private Sub Button69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button69.Click
        ' Only sets save_transponder; nothing is written here.
        save_transponder = True
    End Sub

    Private Sub Button70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button70.Click
        ' Sensitivity is kept within 0 to 5; clicking past either end leaves it at the limit.
        sensitivity = sensitivity + 1
        If sensitivity > 5 Then sensitivity = 5
        Label95.Text = Trim(Str(sensitivity))
    End Sub

    Private Sub Button71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button71.Click
        ' Lower end of the same 0 to 5 range.
        sensitivity = sensitivity - 1
        If sensitivity < 0 Then sensitivity = 0
        Label95.Text = Trim(Str(sensitivity))
    End Sub

    Private Sub Button72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button72.Click
        ' Each value is stored only if strictly between 0 and 40000; otherwise the box is refilled
        ' from the registry, which leaves it empty if nothing was ever stored.
        ' read_transponder_lists runs in both cases.
        If Val(TextBox78.Text) > 0 And Val(TextBox78.Text) < 40000 Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Min. SR for Ku", TextBox78.Text)
        Else
            TextBox78.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Min. SR for Ku", Nothing)
        End If
        If Val(TextBox77.Text) > 0 And Val(TextBox77.Text) < 40000 Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Min. SR for C", TextBox77.Text)
        Else
            TextBox77.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Min. SR for C", Nothing)
        End If
        read_transponder_lists()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

    End Sub

    Private Sub CheckBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.Click
        ' Click fires for user clicks but not when Checked is set from code, so setting the box in
        ' code does not write the registry.
        If CheckBox2.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Use 3 decimal places", "Yes")
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Use 3 decimal places", "No")
        End If


    End Sub

    Private Sub Button73_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button73.Click
        ' Each of these five buttons holds a preset frequency in MHz in its caption. With
        ' CheckBox8 clear, a click loads the preset into the seven digit labels in kHz steps,
        ' Label23 being the most significant digit; with it set, the keypad dialog replaces the
        ' preset instead.
        Dim qrg As String = Button73.Text
        If CheckBox8.Checked = False Then
            ' Val ignores the trailing MHz text. Example: 950.5 MHz gives 950500.5, Int gives
            ' 950500, and padding makes 0950500, so the labels read 0, 9, 5, 0, 5, 0, 0. Values of
            ' 10000 MHz and up give eight digits and only the first seven are shown.
            qrg = Trim(Str(Int(Val(qrg) * 1000 + 0.5)))
            While Len(qrg) < 7
                qrg = "0" & qrg
            End While

            Label23.Text = Mid(qrg, 1, 1)
            Label22.Text = Mid(qrg, 2, 1)
            Label21.Text = Mid(qrg, 3, 1)
            Label13.Text = Mid(qrg, 4, 1)
            Label14.Text = Mid(qrg, 5, 1)
            Label15.Text = Mid(qrg, 6, 1)
            Label16.Text = Mid(qrg, 7, 1)
        Else
            ' Form3's Label1 carries the entry with a unit suffix, or CANCEL. 2400 KHz becomes
            ' 2.400, and 2400000 Hz also becomes 2.400.
            Form3.ShowDialog()
            Dim kb_freq = Form3.Label1.Text
            If kb_freq <> "CANCEL" Then
                If InStr(kb_freq, " MHz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq), "0.000"), ",", ".")
                ElseIf InStr(kb_freq, " KHz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq) / 1000, "0.000"), ",", ".")
                ElseIf InStr(kb_freq, " Hz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq) / 1000000, "0.000"), ",", ".")
                End If
            End If
            ' If cancelled or no unit matched, qrg is still the old caption, which passes the
            ' range test and is rewritten unchanged; the Replace keeps the suffix from doubling. A
            ' value outside min_freq to max_freq leaves the caption as it was.
            If Val(qrg) >= min_freq And Val(qrg) <= max_freq Then
                Button73.Text = Replace(qrg, " MHz", "") & " MHz"
            End If
        End If
    End Sub

    Private Sub Button74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button74.Click
        Dim qrg As String = Button74.Text
        ' Same steps as Button73, applied to this button's own preset.
        If CheckBox8.Checked = False Then
            qrg = Trim(Str(Int(Val(qrg) * 1000 + 0.5)))
            While Len(qrg) < 7
                qrg = "0" & qrg
            End While

            Label23.Text = Mid(qrg, 1, 1)
            Label22.Text = Mid(qrg, 2, 1)
            Label21.Text = Mid(qrg, 3, 1)
            Label13.Text = Mid(qrg, 4, 1)
            Label14.Text = Mid(qrg, 5, 1)
            Label15.Text = Mid(qrg, 6, 1)
            Label16.Text = Mid(qrg, 7, 1)
        Else
            Form3.ShowDialog()
            Dim kb_freq = Form3.Label1.Text
            If kb_freq <> "CANCEL" Then
                If InStr(kb_freq, " MHz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq), "0.000"), ",", ".")
                ElseIf InStr(kb_freq, " KHz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq) / 1000, "0.000"), ",", ".")
                ElseIf InStr(kb_freq, " Hz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq) / 1000000, "0.000"), ",", ".")
                End If
            End If
            If Val(qrg) >= min_freq And Val(qrg) <= max_freq Then
                Button74.Text = Replace(qrg, " MHz", "") & " MHz"
            End If
        End If
    End Sub

    Private Sub Button75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button75.Click
        Dim qrg As String = Button75.Text
        ' Same steps as Button73, applied to this button's own preset.
        If CheckBox8.Checked = False Then
            qrg = Trim(Str(Int(Val(qrg) * 1000 + 0.5)))
            While Len(qrg) < 7
                qrg = "0" & qrg
            End While

            Label23.Text = Mid(qrg, 1, 1)
            Label22.Text = Mid(qrg, 2, 1)
            Label21.Text = Mid(qrg, 3, 1)
            Label13.Text = Mid(qrg, 4, 1)
            Label14.Text = Mid(qrg, 5, 1)
            Label15.Text = Mid(qrg, 6, 1)
            Label16.Text = Mid(qrg, 7, 1)
        Else
            Form3.ShowDialog()
            Dim kb_freq = Form3.Label1.Text
            If kb_freq <> "CANCEL" Then
                If InStr(kb_freq, " MHz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq), "0.000"), ",", ".")
                ElseIf InStr(kb_freq, " KHz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq) / 1000, "0.000"), ",", ".")
                ElseIf InStr(kb_freq, " Hz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq) / 1000000, "0.000"), ",", ".")
                End If
            End If
            If Val(qrg) >= min_freq And Val(qrg) <= max_freq Then
                Button75.Text = Replace(qrg, " MHz", "") & " MHz"
            End If
        End If
    End Sub

    Private Sub Button76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button76.Click
        Dim qrg As String = Button76.Text
        ' Same steps as Button73, applied to this button's own preset.
        If CheckBox8.Checked = False Then
            qrg = Trim(Str(Int(Val(qrg) * 1000 + 0.5)))
            While Len(qrg) < 7
                qrg = "0" & qrg
            End While

            Label23.Text = Mid(qrg, 1, 1)
            Label22.Text = Mid(qrg, 2, 1)
            Label21.Text = Mid(qrg, 3, 1)
            Label13.Text = Mid(qrg, 4, 1)
            Label14.Text = Mid(qrg, 5, 1)
            Label15.Text = Mid(qrg, 6, 1)
            Label16.Text = Mid(qrg, 7, 1)
        Else
            Form3.ShowDialog()
            Dim kb_freq = Form3.Label1.Text
            If kb_freq <> "CANCEL" Then
                If InStr(kb_freq, " MHz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq), "0.000"), ",", ".")
                ElseIf InStr(kb_freq, " KHz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq) / 1000, "0.000"), ",", ".")
                ElseIf InStr(kb_freq, " Hz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq) / 1000000, "0.000"), ",", ".")
                End If
            End If
            If Val(qrg) >= min_freq And Val(qrg) <= max_freq Then
                Button76.Text = Replace(qrg, " MHz", "") & " MHz"
            End If
        End If
    End Sub

    Private Sub Button77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button77.Click
        Dim qrg As String = Button77.Text
        ' Same steps as Button73, applied to this button's own preset.
        If CheckBox8.Checked = False Then
            qrg = Trim(Str(Int(Val(qrg) * 1000 + 0.5)))
            While Len(qrg) < 7
                qrg = "0" & qrg
            End While

            Label23.Text = Mid(qrg, 1, 1)
            Label22.Text = Mid(qrg, 2, 1)
            Label21.Text = Mid(qrg, 3, 1)
            Label13.Text = Mid(qrg, 4, 1)
            Label14.Text = Mid(qrg, 5, 1)
            Label15.Text = Mid(qrg, 6, 1)
            Label16.Text = Mid(qrg, 7, 1)
        Else
            Form3.ShowDialog()
            Dim kb_freq = Form3.Label1.Text
            If kb_freq <> "CANCEL" Then
                If InStr(kb_freq, " MHz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq), "0.000"), ",", ".")
                ElseIf InStr(kb_freq, " KHz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq) / 1000, "0.000"), ",", ".")
                ElseIf InStr(kb_freq, " Hz") > 0 Then
                    qrg = Replace(Format(Val(kb_freq) / 1000000, "0.000"), ",", ".")
                End If
            End If
            If Val(qrg) >= min_freq And Val(qrg) <= max_freq Then
                Button77.Text = Replace(qrg, " MHz", "") & " MHz"
            End If
        End If
    End Sub


End Class
