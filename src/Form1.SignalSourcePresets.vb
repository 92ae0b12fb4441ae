Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With CheckBox8 clear, this tunes the seven-digit display to the frequency in the button
    ''' text. With CheckBox8 checked, it asks Form3 for a new frequency and stores it on the button.
    ''' </summary>
    Private Sub Button78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button78.Click

        ' auxS is reused. In the tuning branch it becomes the zero-padded digit string. In the
        ' edit branch it becomes the new three-decimal MHz text, and it stays the old caption
        ' whenever no new value is produced.
        Dim auxS As String
        auxS = Button78.Text
        ' The checkbox is read on every click, so checking it switches each preset button in this
        ' file from tuning on click to editing on click at once.
        If CheckBox8.Checked = False Then
            ' Val reads the leading number of the text and stops at the unit, so "145.500 MHz"
            ' gives 145.5. Multiplied by 1000 and rounded, that is 145500 kHz. Str puts a
            ' leading space before a positive number; Trim removes it so the length count below
            ' sees only digits.
            auxS = Trim(Str(Int(Val(auxS) * 1000 + 0.5)))
            ' Left-pad with zeros to seven digits so each label gets one digit position: 145500
            ' becomes "0145500". Seven digits hold kHz values up to 9999999, which is below 10000
            ' MHz.
            While Len(auxS) < 7
                ' A result that is already seven or more characters long skips this loop
                ' untouched. A longer one is neither padded nor cut, and the Mid calls below show
                ' only its first seven characters.
                auxS = "0" & auxS
            End While

            ' Digits run from most to least significant. Label23 holds thousands of MHz, Label22
            ' hundreds, Label21 tens and Label13 units. Label14, Label15 and Label16 then hold
            ' hundreds, tens and units of kHz.
            Label23.Text = Mid(auxS, 1, 1)
            Label22.Text = Mid(auxS, 2, 1)
            Label21.Text = Mid(auxS, 3, 1)
            Label13.Text = Mid(auxS, 4, 1)
            Label14.Text = Mid(auxS, 5, 1)
            Label15.Text = Mid(auxS, 6, 1)
            ' Label17, Label18 and Label19 are not written here. Button9_Click appends them after
            ' Label16 to form its ten-digit value, so the digits below kHz keep whatever they held
            ' before the preset was tuned.
            Label16.Text = Mid(auxS, 7, 1)
        Else
            ' The dialog is modal, so execution waits here until Form3 closes. The answer is then
            ' read from Label1 of the Form3 default instance.
            Form3.ShowDialog()
            ' Form3 is used through its default instance. The same form object and its Label1 text
            ' are therefore shared with TextBox7_MouseClick and every other preset handler here.
            Dim aux As String
            ' Label1 is read after ShowDialog returns, whichever way the dialog was closed. By
            ' then it has to hold either the cancel text or a number followed by its unit.
            aux = Form3.Label1.Text
            ' Form3 reports a cancelled entry as the exact text "CANCEL". Otherwise the text is a
            ' number followed by its unit.
            If Not aux = "CANCEL" Then
                ' The leading space in each unit pattern keeps " Hz" from matching inside " MHz"
                ' or " KHz".
                If InStr(aux, " MHz") > 0 Then
                    ' Every unit is converted to MHz and rounded to three decimals, so stored
                    ' presets have kHz resolution. Format follows the current culture and may
                    ' write a decimal comma. The comma is turned into a point because Val only
                    ' accepts a point, and the tuning branch reads this text back with Val.
                    auxS = Replace(Format(Val(aux), "0.000"), ",", ".")
                Else
                    ' The "0.000" pattern has no grouping symbol. The only comma Format can write
                    ' is therefore the decimal one, so the Replace calls never meet a thousands
                    ' separator.
                    If InStr(aux, " KHz") > 0 Then
                        ' For example, 7050 KHz becomes "7.050".
                        auxS = Replace(Format(Val(aux) / 1000, "0.000"), ",", ".")
                    Else
                        ' If none of the three units is found, nothing is assigned. auxS stays the
                        ' caption, and the range check below runs on the previous preset value.
                        If InStr(aux, " Hz") > 0 Then
                            ' 2400 Hz becomes 0.0024 MHz and is rounded to "0.002". Anything below
                            ' 500 Hz rounds to "0.000".
                            auxS = Replace(Format(Val(aux) / 1000000, "0.000"), ",", ".")
                        End If
                    End If
                End If
            End If
            ' Both bounds are inclusive and compared in MHz. Storing the number first with " MHz"
            ' after it keeps the text in the form the tuning branch parses.
            If Val(auxS) >= min_freq And Val(auxS) <= max_freq Then
                ' When auxS still holds the old caption, it already ends in " MHz". Replace strips
                ' that before the suffix is added, so the caption is rewritten unchanged rather
                ' than ending in " MHz MHz". Example: "145.500 MHz" stays "145.500 MHz", while a
                ' new "433.920" becomes "433.920 MHz".
                Button78.Text = Replace(auxS, " MHz", "") & " MHz"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same steps as Button78_Click, applied to Button79.
    ''' </summary>
    Private Sub Button79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button79.Click

        Dim auxS As String
        ' Button89_Click saves this caption as Signal Generator Preset 7.
        auxS = Button79.Text
        If CheckBox8.Checked = False Then
            ' Example: "7.050 MHz" gives 7.05 * 1000, which is about 7050. Int alone floors, so a
            ' binary product landing just under 7050 would show 7049. Adding 0.5 first makes it
            ' 7050 either way.
            auxS = Trim(Str(Int(Val(auxS) * 1000 + 0.5)))
            While Len(auxS) < 7
                auxS = "0" & auxS
            End While

            ' For "0007050" the labels read Label23 0, Label22 0, Label21 0, Label13 7, Label14 0,
            ' Label15 5 and Label16 0.
            Label23.Text = Mid(auxS, 1, 1)
            Label22.Text = Mid(auxS, 2, 1)
            Label21.Text = Mid(auxS, 3, 1)
            Label13.Text = Mid(auxS, 4, 1)
            Label14.Text = Mid(auxS, 5, 1)
            Label15.Text = Mid(auxS, 6, 1)
            Label16.Text = Mid(auxS, 7, 1)
        Else
            Form3.ShowDialog()
            Dim aux As String
            aux = Form3.Label1.Text
            ' Any other text goes on to the unit tests, including text whose number Val cannot
            ' read. In that case Val gives 0, "0.000" is produced, and only the range check
            ' decides whether it is kept.
            If Not aux = "CANCEL" Then
                If InStr(aux, " MHz") > 0 Then
                    auxS = Replace(Format(Val(aux), "0.000"), ",", ".")
                Else
                    If InStr(aux, " KHz") > 0 Then
                        auxS = Replace(Format(Val(aux) / 1000, "0.000"), ",", ".")
                    Else
                        If InStr(aux, " Hz") > 0 Then
                            auxS = Replace(Format(Val(aux) / 1000000, "0.000"), ",", ".")
                        End If
                    End If
                End If
            End If
            If Val(auxS) >= min_freq And Val(auxS) <= max_freq Then
                Button79.Text = Replace(auxS, " MHz", "") & " MHz"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same steps as Button78_Click, applied to Button80.
    ''' </summary>
    Private Sub Button80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button80.Click

        Dim auxS As String
        ' Button89_Click saves this caption as Signal Generator Preset 8.
        auxS = Button80.Text
        If CheckBox8.Checked = False Then
            ' Example: "1296.2 MHz" gives 1296200. That is already seven digits, so no zero is
            ' added, and Label23 to Label16 show 1, 2, 9, 6, 2, 0, 0.
            auxS = Trim(Str(Int(Val(auxS) * 1000 + 0.5)))
            While Len(auxS) < 7
                auxS = "0" & auxS
            End While

            Label23.Text = Mid(auxS, 1, 1)
            Label22.Text = Mid(auxS, 2, 1)
            Label21.Text = Mid(auxS, 3, 1)
            Label13.Text = Mid(auxS, 4, 1)
            Label14.Text = Mid(auxS, 5, 1)
            Label15.Text = Mid(auxS, 6, 1)
            Label16.Text = Mid(auxS, 7, 1)
        Else
            Form3.ShowDialog()
            Dim aux As String
            aux = Form3.Label1.Text
            If Not aux = "CANCEL" Then
                If InStr(aux, " MHz") > 0 Then
                    auxS = Replace(Format(Val(aux), "0.000"), ",", ".")
                Else
                    If InStr(aux, " KHz") > 0 Then
                        auxS = Replace(Format(Val(aux) / 1000, "0.000"), ",", ".")
                    Else
                        If InStr(aux, " Hz") > 0 Then
                            auxS = Replace(Format(Val(aux) / 1000000, "0.000"), ",", ".")
                        End If
                    End If
                End If
            End If
            If Val(auxS) >= min_freq And Val(auxS) <= max_freq Then
                Button80.Text = Replace(auxS, " MHz", "") & " MHz"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same steps as Button78_Click, applied to Button81.
    ''' </summary>
    Private Sub Button81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button81.Click

        Dim auxS As String
        ' Button89_Click saves this caption as Signal Generator Preset 9.
        auxS = Button81.Text
        If CheckBox8.Checked = False Then
            ' Fractions of a kHz are rounded to the nearest whole kHz. "14.0706 MHz" gives 14070.6
            ' + 0.5 = 14071.1, which Int cuts to 14071. "14.0704 MHz" gives 14070.9, which becomes
            ' 14070.
            auxS = Trim(Str(Int(Val(auxS) * 1000 + 0.5)))
            While Len(auxS) < 7
                auxS = "0" & auxS
            End While

            Label23.Text = Mid(auxS, 1, 1)
            Label22.Text = Mid(auxS, 2, 1)
            Label21.Text = Mid(auxS, 3, 1)
            Label13.Text = Mid(auxS, 4, 1)
            Label14.Text = Mid(auxS, 5, 1)
            Label15.Text = Mid(auxS, 6, 1)
            Label16.Text = Mid(auxS, 7, 1)
        Else
            Form3.ShowDialog()
            Dim aux As String
            aux = Form3.Label1.Text
            If Not aux = "CANCEL" Then
                If InStr(aux, " MHz") > 0 Then
                    ' Example: a typed "1296 MHz" is read by Val as 1296 and stored as "1296.000".
                    auxS = Replace(Format(Val(aux), "0.000"), ",", ".")
                Else
                    If InStr(aux, " KHz") > 0 Then
                        auxS = Replace(Format(Val(aux) / 1000, "0.000"), ",", ".")
                    Else
                        If InStr(aux, " Hz") > 0 Then
                            auxS = Replace(Format(Val(aux) / 1000000, "0.000"), ",", ".")
                        End If
                    End If
                End If
            End If
            If Val(auxS) >= min_freq And Val(auxS) <= max_freq Then
                Button81.Text = Replace(auxS, " MHz", "") & " MHz"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same steps as Button78_Click, applied to Button82.
    ''' </summary>
    Private Sub Button82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button82.Click

        Dim auxS As String
        ' Button89_Click saves this caption as Signal Generator Preset 10.
        auxS = Button82.Text
        If CheckBox8.Checked = False Then
            auxS = Trim(Str(Int(Val(auxS) * 1000 + 0.5)))
            While Len(auxS) < 7
                auxS = "0" & auxS
            End While

            Label23.Text = Mid(auxS, 1, 1)
            Label22.Text = Mid(auxS, 2, 1)
            Label21.Text = Mid(auxS, 3, 1)
            Label13.Text = Mid(auxS, 4, 1)
            Label14.Text = Mid(auxS, 5, 1)
            Label15.Text = Mid(auxS, 6, 1)
            Label16.Text = Mid(auxS, 7, 1)
        Else
            Form3.ShowDialog()
            Dim aux As String
            aux = Form3.Label1.Text
            If Not aux = "CANCEL" Then
                If InStr(aux, " MHz") > 0 Then
                    auxS = Replace(Format(Val(aux), "0.000"), ",", ".")
                Else
                    If InStr(aux, " KHz") > 0 Then
                        ' Example: "433920 KHz" divided by 1000 is 433.92, stored as "433.920".
                        auxS = Replace(Format(Val(aux) / 1000, "0.000"), ",", ".")
                    Else
                        If InStr(aux, " Hz") > 0 Then
                            auxS = Replace(Format(Val(aux) / 1000000, "0.000"), ",", ".")
                        End If
                    End If
                End If
            End If
            If Val(auxS) >= min_freq And Val(auxS) <= max_freq Then
                Button82.Text = Replace(auxS, " MHz", "") & " MHz"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same steps as Button78_Click, applied to Button83.
    ''' </summary>
    Private Sub Button83_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button83.Click

        Dim auxS As String
        ' Button89_Click saves this caption as Signal Generator Preset 11.
        auxS = Button83.Text
        If CheckBox8.Checked = False Then
            auxS = Trim(Str(Int(Val(auxS) * 1000 + 0.5)))
            While Len(auxS) < 7
                auxS = "0" & auxS
            End While

            Label23.Text = Mid(auxS, 1, 1)
            Label22.Text = Mid(auxS, 2, 1)
            Label21.Text = Mid(auxS, 3, 1)
            Label13.Text = Mid(auxS, 4, 1)
            Label14.Text = Mid(auxS, 5, 1)
            Label15.Text = Mid(auxS, 6, 1)
            Label16.Text = Mid(auxS, 7, 1)
        Else
            Form3.ShowDialog()
            Dim aux As String
            aux = Form3.Label1.Text
            If Not aux = "CANCEL" Then
                If InStr(aux, " MHz") > 0 Then
                    auxS = Replace(Format(Val(aux), "0.000"), ",", ".")
                Else
                    If InStr(aux, " KHz") > 0 Then
                        auxS = Replace(Format(Val(aux) / 1000, "0.000"), ",", ".")
                    Else
                        If InStr(aux, " Hz") > 0 Then
                            ' Example: "10000000 Hz" divided by 1000000 is 10, stored as "10.000".
                            auxS = Replace(Format(Val(aux) / 1000000, "0.000"), ",", ".")
                        End If
                    End If
                End If
            End If
            If Val(auxS) >= min_freq And Val(auxS) <= max_freq Then
                Button83.Text = Replace(auxS, " MHz", "") & " MHz"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same steps as Button78_Click, applied to Button84.
    ''' </summary>
    Private Sub Button84_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button84.Click

        Dim auxS As String
        ' Button89_Click saves this caption as Signal Generator Preset 12.
        auxS = Button84.Text
        If CheckBox8.Checked = False Then
            ' A caption with no leading number makes Val return 0. The string becomes "0000000"
            ' and all seven labels show 0.
            auxS = Trim(Str(Int(Val(auxS) * 1000 + 0.5)))
            While Len(auxS) < 7
                auxS = "0" & auxS
            End While

            Label23.Text = Mid(auxS, 1, 1)
            Label22.Text = Mid(auxS, 2, 1)
            Label21.Text = Mid(auxS, 3, 1)
            Label13.Text = Mid(auxS, 4, 1)
            Label14.Text = Mid(auxS, 5, 1)
            Label15.Text = Mid(auxS, 6, 1)
            Label16.Text = Mid(auxS, 7, 1)
        Else
            Form3.ShowDialog()
            Dim aux As String
            aux = Form3.Label1.Text
            If Not aux = "CANCEL" Then
                If InStr(aux, " MHz") > 0 Then
                    auxS = Replace(Format(Val(aux), "0.000"), ",", ".")
                Else
                    If InStr(aux, " KHz") > 0 Then
                        auxS = Replace(Format(Val(aux) / 1000, "0.000"), ",", ".")
                    Else
                        If InStr(aux, " Hz") > 0 Then
                            auxS = Replace(Format(Val(aux) / 1000000, "0.000"), ",", ".")
                        End If
                    End If
                End If
            End If
            If Val(auxS) >= min_freq And Val(auxS) <= max_freq Then
                Button84.Text = Replace(auxS, " MHz", "") & " MHz"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same steps as Button78_Click, applied to Button85.
    ''' </summary>
    Private Sub Button85_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button85.Click

        Dim auxS As String
        ' Button89_Click saves this caption as Signal Generator Preset 13.
        auxS = Button85.Text
        If CheckBox8.Checked = False Then
            auxS = Trim(Str(Int(Val(auxS) * 1000 + 0.5)))
            While Len(auxS) < 7
                auxS = "0" & auxS
            End While

            Label23.Text = Mid(auxS, 1, 1)
            Label22.Text = Mid(auxS, 2, 1)
            Label21.Text = Mid(auxS, 3, 1)
            Label13.Text = Mid(auxS, 4, 1)
            Label14.Text = Mid(auxS, 5, 1)
            Label15.Text = Mid(auxS, 6, 1)
            Label16.Text = Mid(auxS, 7, 1)
        Else
            Form3.ShowDialog()
            Dim aux As String
            aux = Form3.Label1.Text
            If Not aux = "CANCEL" Then
                If InStr(aux, " MHz") > 0 Then
                    ' Val stops at the space before the unit, so "145.5 MHz" gives 145.5, which
                    ' Format turns into "145.500".
                    auxS = Replace(Format(Val(aux), "0.000"), ",", ".")
                Else
                    If InStr(aux, " KHz") > 0 Then
                        auxS = Replace(Format(Val(aux) / 1000, "0.000"), ",", ".")
                    Else
                        If InStr(aux, " Hz") > 0 Then
                            auxS = Replace(Format(Val(aux) / 1000000, "0.000"), ",", ".")
                        End If
                    End If
                End If
            End If
            If Val(auxS) >= min_freq And Val(auxS) <= max_freq Then
                Button85.Text = Replace(auxS, " MHz", "") & " MHz"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same steps as Button78_Click, applied to Button86.
    ''' </summary>
    Private Sub Button86_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button86.Click

        Dim auxS As String
        ' Button89_Click saves this caption as Signal Generator Preset 14.
        auxS = Button86.Text
        If CheckBox8.Checked = False Then
            auxS = Trim(Str(Int(Val(auxS) * 1000 + 0.5)))
            While Len(auxS) < 7
                auxS = "0" & auxS
            End While

            Label23.Text = Mid(auxS, 1, 1)
            Label22.Text = Mid(auxS, 2, 1)
            Label21.Text = Mid(auxS, 3, 1)
            Label13.Text = Mid(auxS, 4, 1)
            Label14.Text = Mid(auxS, 5, 1)
            Label15.Text = Mid(auxS, 6, 1)
            Label16.Text = Mid(auxS, 7, 1)
        Else
            Form3.ShowDialog()
            Dim aux As String
            aux = Form3.Label1.Text
            If Not aux = "CANCEL" Then
                If InStr(aux, " MHz") > 0 Then
                    auxS = Replace(Format(Val(aux), "0.000"), ",", ".")
                Else
                    If InStr(aux, " KHz") > 0 Then
                        auxS = Replace(Format(Val(aux) / 1000, "0.000"), ",", ".")
                    Else
                        If InStr(aux, " Hz") > 0 Then
                            auxS = Replace(Format(Val(aux) / 1000000, "0.000"), ",", ".")
                        End If
                    End If
                End If
            End If
            If Val(auxS) >= min_freq And Val(auxS) <= max_freq Then
                Button86.Text = Replace(auxS, " MHz", "") & " MHz"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same steps as Button78_Click, applied to Button87.
    ''' </summary>
    Private Sub Button87_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button87.Click

        Dim auxS As String
        ' Button89_Click saves this caption as Signal Generator Preset 15.
        auxS = Button87.Text
        If CheckBox8.Checked = False Then
            auxS = Trim(Str(Int(Val(auxS) * 1000 + 0.5)))
            While Len(auxS) < 7
                auxS = "0" & auxS
            End While

            Label23.Text = Mid(auxS, 1, 1)
            Label22.Text = Mid(auxS, 2, 1)
            Label21.Text = Mid(auxS, 3, 1)
            Label13.Text = Mid(auxS, 4, 1)
            Label14.Text = Mid(auxS, 5, 1)
            Label15.Text = Mid(auxS, 6, 1)
            Label16.Text = Mid(auxS, 7, 1)
        Else
            Form3.ShowDialog()
            Dim aux As String
            aux = Form3.Label1.Text
            If Not aux = "CANCEL" Then
                If InStr(aux, " MHz") > 0 Then
                    auxS = Replace(Format(Val(aux), "0.000"), ",", ".")
                Else
                    If InStr(aux, " KHz") > 0 Then
                        auxS = Replace(Format(Val(aux) / 1000, "0.000"), ",", ".")
                    Else
                        If InStr(aux, " Hz") > 0 Then
                            auxS = Replace(Format(Val(aux) / 1000000, "0.000"), ",", ".")
                        End If
                    End If
                End If
            End If
            If Val(auxS) >= min_freq And Val(auxS) <= max_freq Then
                Button87.Text = Replace(auxS, " MHz", "") & " MHz"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same steps as Button78_Click, applied to Button88.
    ''' </summary>
    Private Sub Button88_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button88.Click

        Dim auxS As String
        ' Button89_Click saves this caption as Signal Generator Preset 16.
        auxS = Button88.Text
        If CheckBox8.Checked = False Then
            auxS = Trim(Str(Int(Val(auxS) * 1000 + 0.5)))
            While Len(auxS) < 7
                auxS = "0" & auxS
            End While

            Label23.Text = Mid(auxS, 1, 1)
            Label22.Text = Mid(auxS, 2, 1)
            Label21.Text = Mid(auxS, 3, 1)
            Label13.Text = Mid(auxS, 4, 1)
            Label14.Text = Mid(auxS, 5, 1)
            Label15.Text = Mid(auxS, 6, 1)
            Label16.Text = Mid(auxS, 7, 1)
        Else
            Form3.ShowDialog()
            Dim aux As String
            aux = Form3.Label1.Text
            If Not aux = "CANCEL" Then
                If InStr(aux, " MHz") > 0 Then
                    auxS = Replace(Format(Val(aux), "0.000"), ",", ".")
                Else
                    If InStr(aux, " KHz") > 0 Then
                        auxS = Replace(Format(Val(aux) / 1000, "0.000"), ",", ".")
                    Else
                        If InStr(aux, " Hz") > 0 Then
                            auxS = Replace(Format(Val(aux) / 1000000, "0.000"), ",", ".")
                        End If
                    End If
                End If
            End If
            If Val(auxS) >= min_freq And Val(auxS) <= max_freq Then
                Button88.Text = Replace(auxS, " MHz", "") & " MHz"
            End If
        End If

    End Sub

    ''' <summary>
    ''' SAVE under the preset grid: the sixteen captions, which load_settings reads back at start.
    ''' </summary>
    Private Sub Button89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button89.Click

        ' Each SetValue call writes one string value under the same HKEY_CURRENT_USER key. The key
        ' is created on first use, and a value of the same name is overwritten. Captions are
        ' stored exactly as shown, " MHz" suffix included, which Val in the tuning branch reads
        ' past.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 1", Button73.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 2", Button74.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 3", Button75.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 4", Button76.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 5", Button77.Text)
        ' The preset number is the button number minus 72 throughout: Button73 to Button77 fill
        ' presets 1 to 5, and Button78 to Button88 fill presets 6 to 16.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 6", Button78.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 7", Button79.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 8", Button80.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 9", Button81.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 10", Button82.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 11", Button83.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 12", Button84.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 13", Button85.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 14", Button86.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 15", Button87.Text)
        ' The calls run one after another. An exception from any of them ends the handler at that
        ' point, leaving the earlier presets written and the later ones as they were.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Signal Generator Preset 16", Button88.Text)

    End Sub

End Class
