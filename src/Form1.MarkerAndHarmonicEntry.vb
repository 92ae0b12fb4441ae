' Frequency entry handlers for the main form's marker, limit, bandwidth and harmonic fields. Most
' click handlers open Form3 as a modal keypad and read its result from Form3.Label1, which holds
' either "CANCEL" or a number followed by " MHz", " KHz" or " Hz". The handlers convert that
' result to MHz and reject values outside each field's range by restoring the previous text. The
' marker handlers also turn the entered frequency into a 0 to 1000 position across the span set by
' TextBox1 and TextBox2. The harmonic boxes keep a fundamental and its multiples in step, and the
' checked radio button chooses which box drives the others.
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Imports System.Security.Permissions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "controls"
    ''' <summary>
    ''' Shows Button15 on the keypad only while this dialog is open, then hides it again. The
    ''' accepted range is -50000 to 50000 MHz. Val reads only the leading number, so "12.5 KHz"
    ''' gives 12.5, which is divided by 1000 to give 0.0125. Str puts a leading space before
    ''' positive numbers, which Trim removes. The " Hz" test comes last, but "KHz" has no space
    ''' before "Hz", so a kilohertz result can never match it.
    ''' </summary>
    Private Sub TextBox45_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox45.MouseClick
        Form3.Button15.Visible = True
        Form3.ShowDialog()
        ' The old text is still unchanged at this point, because the dialog only writes to
        ' Form3.Label1. That lets an out-of-range entry be undone.
        Dim og_f As String = TextBox45.Text
        Dim f As String = Form3.Label1.Text
        If f <> "CANCEL" Then
            If InStr(f, " MHz") > 0 Then
                TextBox45.Text = Trim(Str(Val(f)))
            Else
                If InStr(f, " KHz") > 0 Then
                    TextBox45.Text = Trim(Str(Val(f) / 1000.0))
                Else
                    If InStr(f, " Hz") > 0 Then
                        TextBox45.Text = Trim(Str(Val(f) / 1000000.0))
                    End If
                End If
            End If
        End If
        ' The check also runs after CANCEL or a result with no unit, so those leave the box as it
        ' was. Empty text reads as 0 and passes.
        If Val(TextBox45.Text) < -50000 Or Val(TextBox45.Text) > 50000 Then
            TextBox45.Text = og_f
        End If
        Form3.Button15.Visible = False
    End Sub

    ''' <summary>
    ''' Works like the TextBox45 handler: a value entered in MHz, KHz or Hz is stored as MHz and
    ''' must lie between -50000 and 50000.
    ''' </summary>
    Private Sub TextBox44_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox44.MouseClick
        Form3.Button15.Visible = True
        Form3.ShowDialog()
        Dim og_f As String = TextBox44.Text
        Dim f As String = Form3.Label1.Text
        If f <> "CANCEL" Then
            If InStr(f, " MHz") > 0 Then
                TextBox44.Text = Trim(Str(Val(f)))
            Else
                If InStr(f, " KHz") > 0 Then
                    TextBox44.Text = Trim(Str(Val(f) / 1000.0))
                Else
                    If InStr(f, " Hz") > 0 Then
                        TextBox44.Text = Trim(Str(Val(f) / 1000000.0))
                    End If
                End If
            End If
        End If
        If Val(TextBox44.Text) < -50000 Or Val(TextBox44.Text) > 50000 Then
            TextBox44.Text = og_f
        End If
        Form3.Button15.Visible = False
    End Sub

    ''' <summary>
    ''' Same conversion and -50000 to 50000 MHz limit as the TextBox45 handler.
    ''' </summary>
    Private Sub TextBox43_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox43.MouseClick
        Form3.Button15.Visible = True
        Form3.ShowDialog()
        Dim og_f As String = TextBox43.Text
        Dim f As String = Form3.Label1.Text
        If f <> "CANCEL" Then
            If InStr(f, " MHz") > 0 Then
                TextBox43.Text = Trim(Str(Val(f)))
            Else
                If InStr(f, " KHz") > 0 Then
                    TextBox43.Text = Trim(Str(Val(f) / 1000.0))
                Else
                    If InStr(f, " Hz") > 0 Then
                        TextBox43.Text = Trim(Str(Val(f) / 1000000.0))
                    End If
                End If
            End If
        End If
        If Val(TextBox43.Text) < -50000 Or Val(TextBox43.Text) > 50000 Then
            TextBox43.Text = og_f
        End If
        Form3.Button15.Visible = False
    End Sub

    ''' <summary>
    ''' Same conversion and -50000 to 50000 MHz limit as the TextBox45 handler.
    ''' </summary>
    Private Sub TextBox42_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox42.MouseClick
        Form3.Button15.Visible = True
        Form3.ShowDialog()
        Dim og_f As String = TextBox42.Text
        Dim f As String = Form3.Label1.Text
        If f <> "CANCEL" Then
            If InStr(f, " MHz") > 0 Then
                TextBox42.Text = Trim(Str(Val(f)))
            Else
                If InStr(f, " KHz") > 0 Then
                    TextBox42.Text = Trim(Str(Val(f) / 1000.0))
                Else
                    If InStr(f, " Hz") > 0 Then
                        TextBox42.Text = Trim(Str(Val(f) / 1000000.0))
                    End If
                End If
            End If
        End If
        If Val(TextBox42.Text) < -50000 Or Val(TextBox42.Text) > 50000 Then
            TextBox42.Text = og_f
        End If
        Form3.Button15.Visible = False
    End Sub

    ''' <summary>
    ''' Same conversion and -50000 to 50000 MHz limit as the TextBox45 handler.
    ''' </summary>
    Private Sub TextBox41_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox41.MouseClick
        Form3.Button15.Visible = True
        Form3.ShowDialog()
        Dim og_f As String = TextBox41.Text
        Dim f As String = Form3.Label1.Text
        If f <> "CANCEL" Then
            If InStr(f, " MHz") > 0 Then
                TextBox41.Text = Trim(Str(Val(f)))
            Else
                If InStr(f, " KHz") > 0 Then
                    TextBox41.Text = Trim(Str(Val(f) / 1000.0))
                Else
                    If InStr(f, " Hz") > 0 Then
                        TextBox41.Text = Trim(Str(Val(f) / 1000000.0))
                    End If
                End If
            End If
        End If
        If Val(TextBox41.Text) < -50000 Or Val(TextBox41.Text) > 50000 Then
            TextBox41.Text = og_f
        End If
        Form3.Button15.Visible = False
    End Sub

    ''' <summary>
    ''' Same conversion and -50000 to 50000 MHz limit as the TextBox45 handler.
    ''' </summary>
    Private Sub TextBox49_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox49.MouseClick
        Form3.Button15.Visible = True
        Form3.ShowDialog()
        Dim og_f As String = TextBox49.Text
        Dim f As String = Form3.Label1.Text
        If f <> "CANCEL" Then
            If InStr(f, " MHz") > 0 Then
                TextBox49.Text = Trim(Str(Val(f)))
            Else
                If InStr(f, " KHz") > 0 Then
                    TextBox49.Text = Trim(Str(Val(f) / 1000.0))
                Else
                    If InStr(f, " Hz") > 0 Then
                        TextBox49.Text = Trim(Str(Val(f) / 1000000.0))
                    End If
                End If
            End If
        End If
        If Val(TextBox49.Text) < -50000 Or Val(TextBox49.Text) > 50000 Then
            TextBox49.Text = og_f
        End If
        Form3.Button15.Visible = False
    End Sub

    ''' <summary>
    ''' Same conversion and -50000 to 50000 MHz limit as the TextBox45 handler.
    ''' </summary>
    Private Sub TextBox48_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox48.MouseClick
        Form3.Button15.Visible = True
        Form3.ShowDialog()
        Dim og_f As String = TextBox48.Text
        Dim f As String = Form3.Label1.Text
        If f <> "CANCEL" Then
            If InStr(f, " MHz") > 0 Then
                TextBox48.Text = Trim(Str(Val(f)))
            Else
                If InStr(f, " KHz") > 0 Then
                    TextBox48.Text = Trim(Str(Val(f) / 1000.0))
                Else
                    If InStr(f, " Hz") > 0 Then
                        TextBox48.Text = Trim(Str(Val(f) / 1000000.0))
                    End If
                End If
            End If
        End If
        If Val(TextBox48.Text) < -50000 Or Val(TextBox48.Text) > 50000 Then
            TextBox48.Text = og_f
        End If
        Form3.Button15.Visible = False
    End Sub

    ''' <summary>
    ''' Same conversion and -50000 to 50000 MHz limit as the TextBox45 handler.
    ''' </summary>
    Private Sub TextBox47_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox47.MouseClick
        Form3.Button15.Visible = True
        Form3.ShowDialog()
        Dim og_f As String = TextBox47.Text
        Dim f As String = Form3.Label1.Text
        If f <> "CANCEL" Then
            If InStr(f, " MHz") > 0 Then
                TextBox47.Text = Trim(Str(Val(f)))
            Else
                If InStr(f, " KHz") > 0 Then
                    TextBox47.Text = Trim(Str(Val(f) / 1000.0))
                Else
                    If InStr(f, " Hz") > 0 Then
                        TextBox47.Text = Trim(Str(Val(f) / 1000000.0))
                    End If
                End If
            End If
        End If
        If Val(TextBox47.Text) < -50000 Or Val(TextBox47.Text) > 50000 Then
            TextBox47.Text = og_f
        End If
        Form3.Button15.Visible = False
    End Sub

    ''' <summary>
    ''' Checks nine pairs of boxes in a fixed order; in each pair the first value must not exceed
    ''' the second. Only the first failing pair is painted red, and the checks stop there. All
    ''' eighteen boxes return to LightBlue only when every pair passes, so a pair flagged on an
    ''' earlier leave stays red until then.
    ''' </summary>
    Private Sub TabPage3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage3.Leave

        ' Val turns empty or non-numeric text into 0, so a blank box in a pair compares as zero.
        If Val(TextBox11.Text) > Val(TextBox12.Text) Then
            TextBox11.BackColor = Color.Red
            TextBox12.BackColor = Color.Red
        Else
            If Val(TextBox14.Text) > Val(TextBox13.Text) Then
                TextBox14.BackColor = Color.Red
                TextBox13.BackColor = Color.Red
            Else
                If Val(TextBox31.Text) > Val(TextBox30.Text) Then
                    TextBox31.BackColor = Color.Red
                    TextBox30.BackColor = Color.Red
                Else
                    If Val(TextBox28.Text) > Val(TextBox27.Text) Then
                        TextBox28.BackColor = Color.Red
                        TextBox27.BackColor = Color.Red
                    Else
                        If Val(TextBox37.Text) > Val(TextBox36.Text) Then
                            TextBox37.BackColor = Color.Red
                            TextBox36.BackColor = Color.Red
                        Else
                            If Val(TextBox34.Text) > Val(TextBox33.Text) Then
                                TextBox34.BackColor = Color.Red
                                TextBox33.BackColor = Color.Red
                            Else
                                If Val(TextBox57.Text) > Val(TextBox56.Text) Then
                                    TextBox57.BackColor = Color.Red
                                    TextBox56.BackColor = Color.Red
                                Else
                                    If Val(TextBox54.Text) > Val(TextBox53.Text) Then
                                        TextBox54.BackColor = Color.Red
                                        TextBox53.BackColor = Color.Red
                                    Else
                                        If Val(TextBox51.Text) > Val(TextBox50.Text) Then
                                            TextBox51.BackColor = Color.Red
                                            TextBox50.BackColor = Color.Red
                                        Else
                                            ' Reached only when no pair is reversed. This clears
                                            ' any red left over from an earlier leave.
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
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If


    End Sub


    ''' <summary>
    ''' Sets the first marker. The value must lie between the start frequency in TextBox1 and the
    ''' stop frequency in TextBox2, or the old text is put back.
    ''' </summary>
    Private Sub TextBox4_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox4.MouseClick
        Form3.Button15.Visible = True
        Form3.ShowDialog()
        Dim og_f As String = TextBox4.Text
        Dim f As String = Form3.Label1.Text
        If f <> "CANCEL" Then
            If InStr(f, " MHz") > 0 Then
                TextBox4.Text = Trim(Str(Val(f)))
            Else
                If InStr(f, " KHz") > 0 Then
                    TextBox4.Text = Trim(Str(Val(f) / 1000.0))
                Else
                    If InStr(f, " Hz") > 0 Then
                        TextBox4.Text = Trim(Str(Val(f) / 1000000.0))
                    End If
                End If
            End If
        End If
        If Val(TextBox4.Text) < Val(TextBox1.Text) Or Val(TextBox4.Text) > Val(TextBox2.Text) Then
            TextBox4.Text = og_f
        End If
        Form3.Button15.Visible = False

        ' Maps the frequency to a position from 0 to 1000 across the span. For example, start 100,
        ' stop 200 and marker 150 give Int(1000 / 100 * 50) = 500.
        marker = Int(1000 / (Val(TextBox2.Text) - Val(TextBox1.Text)) * (Val(TextBox4.Text) - Val(TextBox1.Text)))
        ' Span readout is the second marker minus the first, shown with three decimals. For
        ' example, 150.2 and 145.0 give "5.200". Format follows the current culture, so commas are
        ' turned into periods.
        TextBox6.Text = Replace(Format(Val(TextBox5.Text) - Val(TextBox4.Text), ".000"), ",", ".")
    End Sub

    ''' <summary>
    ''' Sets the second marker, with the same conversion and the same TextBox1 to TextBox2 range
    ''' check as the first marker.
    ''' </summary>
    Private Sub TextBox5_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox5.MouseClick
        Form3.Button15.Visible = True
        Form3.ShowDialog()
        Dim og_f As String = TextBox5.Text
        Dim f As String = Form3.Label1.Text
        If f <> "CANCEL" Then
            If InStr(f, " MHz") > 0 Then
                TextBox5.Text = Trim(Str(Val(f)))
            Else
                If InStr(f, " KHz") > 0 Then
                    TextBox5.Text = Trim(Str(Val(f) / 1000.0))
                Else
                    If InStr(f, " Hz") > 0 Then
                        TextBox5.Text = Trim(Str(Val(f) / 1000000.0))
                    End If
                End If
            End If
        End If
        If Val(TextBox5.Text) < Val(TextBox1.Text) Or Val(TextBox5.Text) > Val(TextBox2.Text) Then
            TextBox5.Text = og_f
        End If
        Form3.Button15.Visible = False

        ' Uses the same 0 to 1000 scaling as the first marker, but stores the result in marker1.
        marker1 = Int(1000 / (Val(TextBox2.Text) - Val(TextBox1.Text)) * (Val(TextBox5.Text) - Val(TextBox1.Text)))
        ' Both marker handlers recompute the span, so the readout stays current whichever marker
        ' moved last.
        TextBox6.Text = Replace(Format(Val(TextBox5.Text) - Val(TextBox4.Text), ".000"), ",", ".")
    End Sub



    ''' <summary>
    ''' Unlike the other fields, this one stores exactly three decimals, so "250 KHz" becomes
    ''' "0.250". Format uses the current culture, so commas are turned into periods to keep Val able
    ''' to read the value back.
    ''' </summary>
    Private Sub TextBox82_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox82.MouseClick
        Form3.Button15.Visible = True
        Form3.ShowDialog()
        Dim og_f As String = TextBox82.Text
        Dim f As String = Form3.Label1.Text
        If f <> "CANCEL" Then
            If InStr(f, " MHz") > 0 Then
                TextBox82.Text = Replace(Format(Val(f), "0.000"), ",", ".")
            Else
                If InStr(f, " KHz") > 0 Then
                    TextBox82.Text = Replace(Format(Val(f) / 1000.0, "0.000"), ",", ".")
                Else
                    If InStr(f, " Hz") > 0 Then
                        TextBox82.Text = Replace(Format(Val(f) / 1000000.0, "0.000"), ",", ".")
                    End If
                End If
            End If
        End If
        ' The accepted range excludes zero. Values at or below 0, or above 5 MHz, bring back the
        ' previous text.
        If Val(TextBox82.Text) <= 0 Or Val(TextBox82.Text) > 5 Then
            TextBox82.Text = og_f
        End If
        Form3.Button15.Visible = False
    End Sub

    ''' <summary>
    ''' Min. Bandwidth of the transponder recognition in MHz; without the sign key it is never
    ''' negative.
    ''' </summary>
    Private Sub TextBox76_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox76.MouseClick
        ' Leaves Button15 as it is, does no range check and keeps no old value. A cancel or a
        ' result with no unit leaves the text untouched.
        Form3.ShowDialog()
        Dim f As String = Form3.Label1.Text
        If f <> "CANCEL" Then
            If InStr(f, " MHz") > 0 Then
                TextBox76.Text = Trim(Str(Val(f)))
            Else
                If InStr(f, " KHz") > 0 Then
                    TextBox76.Text = Trim(Str(Val(f) / 1000.0))
                Else
                    If InStr(f, " Hz") > 0 Then
                        TextBox76.Text = Trim(Str(Val(f) / 1000000.0))
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens Form6 modally; the click returns only after that form closes.
    ''' </summary>
    Private Sub Button91_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button91.Click
        Form6.ShowDialog()
    End Sub

    ''' <summary>
    ''' The button's own color holds its on/off state. Any color other than LightGray, including the
    ''' first one it shows, switches it to LightGray.
    ''' </summary>
    Private Sub Button92_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button92.Click
        If Button92.BackColor = Color.LightGray Then
            Button92.BackColor = Color.Gray
        Else
            Button92.BackColor = Color.LightGray
        End If
    End Sub


    ''' <summary>
    ''' Stores the checkbox state as the strings "YES" or "NO" under the application's key in
    ''' HKEY_CURRENT_USER. The value is written on every change, including changes made by code.
    ''' </summary>
    Private Sub CheckBox15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox15.CheckedChanged
        If CheckBox15.Checked = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Memorize Frequency Settings", "YES")
        Else
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Memorize Frequency Settings", "NO")
        End If

    End Sub

    ''' <summary>
    ''' Runs only while RadioButton1 is checked, so TextBox84 holds the fundamental in Hz and the
    ''' other boxes follow it. The range test converts to MHz before comparing with min_freq and
    ''' max_freq. For example, 145000000 is tested as 145.
    ''' </summary>
    Private Sub TextBox84_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox84.TextChanged
        If RadioButton1.Checked = True Then
            Dim f As Double = Val(TextBox84.Text)
            ' When the value is out of range, only this box turns red; the harmonic boxes keep
            ' their earlier values.
            If f / 1000000 >= min_freq And f / 1000000 <= max_freq Then
                TextBox84.BackColor = Color.LimeGreen
                ' The "## ### ### ###" pattern groups digits with spaces, for example "145 000
                ' 000". Val skips spaces, so when this write raises TextChanged again, the text
                ' parses back to the same number.
                TextBox84.Text = Format(f * 1, "## ### ### ###")
                ' Writing to the other harmonic boxes raises their TextChanged handlers too. Those
                ' handlers do nothing, because their own radio buttons are not checked.
                TextBox85.Text = Format(f * 2, "## ### ### ###")
                TextBox86.Text = Format(f * 3, "## ### ### ###")
                TextBox87.Text = Format(f * 4, "## ### ### ###")
                TextBox88.Text = Format(f * 5, "## ### ### ###")
                update_harmonics_preview()
            Else
                TextBox84.BackColor = Color.Red
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only while RadioButton2 is checked. The entry is treated as the second harmonic, so it
    ''' is halved to get the fundamental. For example, 290 000 000 gives 145 000 000, and the third
    ''' harmonic becomes 435 000 000.
    ''' </summary>
    Private Sub TextBox85_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox85.TextChanged
        If RadioButton2.Checked = True Then
            Dim f As Double = Val(TextBox85.Text) / 2
            ' The range test applies to the fundamental, not to the value typed here. A second
            ' harmonic can therefore go up to twice max_freq.
            If f / 1000000 >= min_freq And f / 1000000 <= max_freq Then
                TextBox85.BackColor = Color.LimeGreen
                TextBox84.Text = Format(f * 1, "## ### ### ###")
                TextBox85.Text = Format(f * 2, "## ### ### ###")
                TextBox86.Text = Format(f * 3, "## ### ### ###")
                TextBox87.Text = Format(f * 4, "## ### ### ###")
                TextBox88.Text = Format(f * 5, "## ### ### ###")
                update_harmonics_preview()
            Else
                TextBox85.BackColor = Color.Red
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only while RadioButton3 is checked. The entry is treated as the third harmonic and
    ''' divided by 3. For example, 435 000 000 gives 145 000 000, and the fifth harmonic becomes 725
    ''' 000 000.
    ''' </summary>
    Private Sub TextBox86_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox86.TextChanged
        If RadioButton3.Checked = True Then
            Dim f As Double = Val(TextBox86.Text) / 3
            ' As with the second harmonic, the limits apply to the fundamental, so this box
            ' accepts up to three times max_freq.
            If f / 1000000 >= min_freq And f / 1000000 <= max_freq Then
                TextBox86.BackColor = Color.LimeGreen
                TextBox84.Text = Format(f * 1, "## ### ### ###")
                TextBox85.Text = Format(f * 2, "## ### ### ###")
                TextBox86.Text = Format(f * 3, "## ### ### ###")
                TextBox87.Text = Format(f * 4, "## ### ### ###")
                TextBox88.Text = Format(f * 5, "## ### ### ###")
                update_harmonics_preview()
            Else
                TextBox86.BackColor = Color.Red
            End If
        End If
    End Sub


#End Region


End Class
