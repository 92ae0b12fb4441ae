' Paints one new row of a spectrum waterfall on each call, either into the small view's bitmap
' (rows 0..100) or the full-screen bitmap (rows 0..500), and fills settings fields on the same
' form. draw_waterfall and draw_waterfallInverted share form state: waterfall_row picks both the
' row of w to read and the bitmap row to paint, wx counts calls until a PNG snapshot and time
' stamp, and dbmax/dbmin set the color scale. The inverted routine mainly differs by mirroring
' each row left to right. update_center_frequency derives center, span and per-step width from the
' start and end boxes. preset_buttons loads nine stored presets from the registry into buttons and
' edit boxes, filling in defaults where a value is missing.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call reads row waterfall_row of w, paints it into the same row of the bitmap, then
    ''' advances the row. The row wraps to 0 after 100 here or after 500 in full screen, so the
    ''' image fills from top to bottom and then overwrites from the top.
    ''' </summary>
    Public Sub draw_waterfall()

        If waterfall_full_screen = False Then

            Dim i As Integer
            Dim pen1(256) As Pen
            Dim y As Single
            Dim scale As Single

            ' Repaints the color legend in x 1..3 with one color per row: row 0 gets
            ' colormap(255), row 100 gets colormap(0) and row 50 gets about colormap(128). It is
            ' redrawn on every call because the data rows below start at x 0 and paint over these
            ' columns.
            For i = 0 To 100
                pen1(i) = New Pen(colormap(255 - i * 255 / 100))
                grafico2.DrawLine(pen1(i), 1, i + 0, 3, i + 0)
                pen1(i).Dispose()
            Next i

            ' wx counts calls, so the block below runs once every 101 calls in this view and then
            ' wx starts again from 0.
            wx = wx + 1

            If wx > 100 Then

                wx = 0

                Dim file_name As String

                ' Label113 still holds the stamp set at the previous block, so the file name
                ' carries that block's start and end times, e.g. "Waterfall -
                ' 10H00M00S-10H05M03S.png". The relative name resolves against the process's
                ' current directory.
                If CheckBox16.Checked = True Then

                    file_name = "Waterfall - " & Label113.Text & "-" & Format(TimeOfDay.Hour, "00") & "H" & Format(TimeOfDay.Minute, "00") & "M" & Format(TimeOfDay.Second, "00") & "S" & ".png"

                    If file_name = "" Then
                        Exit Sub
                    End If

                    bmp2.Save(file_name, System.Drawing.Imaging.ImageFormat.Png)
                End If

                ' Stamps the start time of the next block, which the next snapshot name will use.
                Label113.Text = Format(TimeOfDay.Hour, "00") & "H" & Format(TimeOfDay.Minute, "00") & "M" & Format(TimeOfDay.Second, "00") & "S"
            End If

            x = 0
            ' scale maps the dbmax..dbmin range onto 0..256, with dbmax at 0. With dbmax 0 and
            ' dbmin -100, scale is -2.56.
            scale = (-256) / (dbmax - dbmin)

            ' Makes one pass per sweep point, steps points in all, each taking four entries of the
            ' row in w, of which only the first two are read. Each point becomes a horizontal
            ' segment 1000/steps pixels wide, e.g. 5 pixels for 200 steps.
            For frequencia = 0 To steps * 4 - 4 Step 4

                xn = x + 1000 / steps
                ' The two entries form a 16-bit value, low byte first, which is scaled and offset
                ' linearly to a level and then placed on the color scale. With the example scale
                ' above, a level of -50 gives y 128, a level at dbmax gives 0 and one at dbmin
                ' gives 256.
                y = scale * (((((w(frequencia, waterfall_row) + w(frequencia + 1, waterfall_row) * 256) * (0.191187)) - 87.139634)) - dbmax)

                ' Clamping keeps 255 - y within 0..255 so colormap is indexed in range; levels
                ' above dbmax or below dbmin saturate at the ends of the map.
                If y < 0 Then
                    y = 0
                End If

                If y > 255 Then
                    y = 255
                End If

                ' The Single index is rounded to an integer, so y 0 picks colormap(255) and y 255
                ' picks colormap(0).
                Dim pen2 As New Pen(colormap(255 - y))
                grafico2.DrawLine(pen2, x, waterfall_row + 0, xn, waterfall_row + 0)
                pen2.Dispose()

                ' x carries this segment's right end forward as the next left end, so segments
                ' join without gaps.
                x = x + 1000 / steps

            Next frequencia

            ' The marker line one row below the new row shows where the next sweep will go. At the
            ' last row it lands one past the bitmap's edge and is not seen.
            grafico2.DrawLine(cor_verde_escuro, 0, waterfall_row + 1, 1000, waterfall_row + 1)

            ' Advancing after drawing means the next call both reads and paints the following row
            ' of w.
            waterfall_row = waterfall_row + 1

            If waterfall_row > 100 Then
                waterfall_row = 0
            End If

            ' Hands the painted bitmap to the small view's picture box for display.
            PictureBox2.Image = bmp2

        Else

            ' Full-screen path: the same steps as above, but on bmp and grafico with rows 0..500,
            ' and a snapshot every 501 calls; no legend strip is drawn here.
            wx = wx + 1

            If wx > 500 Then
                wx = 0

                Dim file_name As String

                If CheckBox16.Checked = True Then

                    file_name = "Waterfall - " & Label113.Text & "-" & Format(TimeOfDay.Hour, "00") & "H" & Format(TimeOfDay.Minute, "00") & "M" & Format(TimeOfDay.Second, "00") & "S" & ".png"

                    If file_name = "" Then
                        Exit Sub
                    End If

                    bmp.Save(file_name, System.Drawing.Imaging.ImageFormat.Png)
                End If

                Label113.Text = Format(TimeOfDay.Hour, "00") & "H" & Format(TimeOfDay.Minute, "00") & "M" & Format(TimeOfDay.Second, "00") & "S"
            End If

            Dim pen1(256) As Pen
            Dim y As Single
            Dim scale As Single

            x = 0
            scale = (-256) / (dbmax - dbmin)

            For frequencia = 0 To steps * 4 - 4 Step 4

                xn = x + 1000 / steps
                y = scale * (((((w(frequencia, waterfall_row) + w(frequencia + 1, waterfall_row) * 256) * (0.191187)) - 87.139634)) - dbmax)

                If y < 0 Then
                    y = 0
                End If

                If y > 255 Then
                    y = 255
                End If

                Dim pen2 As New Pen(colormap(255 - y))
                grafico.DrawLine(pen2, x, waterfall_row + 0, xn, waterfall_row + 0)
                pen2.Dispose()

                x = x + 1000 / steps

            Next frequencia

            ' Draws the same next-row marker as the small view, this time across bmp.
            grafico.DrawLine(cor_verde_escuro, 0, waterfall_row + 1, 1000, waterfall_row + 1)

            waterfall_row = waterfall_row + 1

            ' The wrap at 500 matches the 501-call snapshot period above.
            If waterfall_row > 500 Then
                waterfall_row = 0
            End If

            PictureBox1.Image = bmp

        End If

    End Sub

    ''' <summary>
    ''' Works like draw_waterfall except that each row is mirrored, so sweep point 0 lands at the
    ''' right edge: with 200 steps it spans x 1000 to 995.
    ''' </summary>
    Public Sub draw_waterfallInverted()

        If waterfall_full_screen = False Then

            Dim i As Integer
            Dim pen1(256) As Pen
            Dim y As Single
            Dim scale As Single

            For i = 0 To 100
                pen1(i) = New Pen(colormap(255 - i * 255 / 100))
                grafico2.DrawLine(pen1(i), 1, i + 0, 3, i + 0)
                pen1(i).Dispose()
            Next i

            wx = wx + 1

            If wx > 100 Then

                wx = 0

                Dim file_name As String

                If CheckBox16.Checked = True Then

                    file_name = "Waterfall - " & Label113.Text & "-" & Format(TimeOfDay.Hour, "00") & "H" & Format(TimeOfDay.Minute, "00") & "M" & Format(TimeOfDay.Second, "00") & "S" & ".png"

                    If file_name = "" Then
                        Exit Sub
                    End If

                    bmp2.Save(file_name, System.Drawing.Imaging.ImageFormat.Png)
                End If

                Label113.Text = Format(TimeOfDay.Hour, "00") & "H" & Format(TimeOfDay.Minute, "00") & "M" & Format(TimeOfDay.Second, "00")
            End If

            x = 0
            scale = (-256) / (dbmax - dbmin)

            For frequencia = 0 To steps * 4 - 4 Step 4

                xn = x + 1000 / steps
                y = scale * (((((w(frequencia, waterfall_row) + w(frequencia + 1, waterfall_row) * 256) * (0.191187)) - 87.139634)) - dbmax)

                If y < 0 Then
                    y = 0
                End If

                If y > 255 Then
                    y = 255
                End If

                Dim pen2 As New Pen(colormap(255 - y))
                ' Subtracting both ends from 1000 reverses the drawing direction without changing
                ' the segment widths, so x still advances by 1000/steps.
                grafico2.DrawLine(pen2, 1000 - x, waterfall_row + 0, 1000 - xn, waterfall_row + 0)
                pen2.Dispose()

                x = x + 1000 / steps

            Next frequencia

            grafico2.DrawLine(cor_verde_escuro, 0, waterfall_row + 1, 1000, waterfall_row + 1)

            waterfall_row = waterfall_row + 1

            If waterfall_row > 100 Then
                waterfall_row = 0
            End If

            PictureBox2.Image = bmp2

        Else

            wx = wx + 1

            If wx > 500 Then
                wx = 0

                Dim file_name As String

                If CheckBox16.Checked = True Then

                    file_name = "Waterfall - " & Label113.Text & "-" & Format(TimeOfDay.Hour, "00") & "H" & Format(TimeOfDay.Minute, "00") & "M" & Format(TimeOfDay.Second, "00") & "S" & ".png"

                    If file_name = "" Then
                        Exit Sub
                    End If

                    bmp.Save(file_name, System.Drawing.Imaging.ImageFormat.Png)
                End If

                Label113.Text = Format(TimeOfDay.Hour, "00") & "H" & Format(TimeOfDay.Minute, "00") & "M" & Format(TimeOfDay.Second, "00")
            End If

            Dim pen1(256) As Pen
            Dim y As Single
            Dim scale As Single

            x = 0
            scale = (-256) / (dbmax - dbmin)

            For frequencia = 0 To steps * 4 - 4 Step 4

                xn = x + 1000 / steps
                y = scale * (((((w(frequencia, waterfall_row) + w(frequencia + 1, waterfall_row) * 256) * (0.191187)) - 87.139634)) - dbmax)

                If y < 0 Then
                    y = 0
                End If

                If y > 255 Then
                    y = 255
                End If

                Dim pen2 As New Pen(colormap(255 - y))
                ' Mirrors the row in the same way inside the full-screen bitmap.
                grafico.DrawLine(pen2, 1000 - x, waterfall_row + 0, 1000 - xn, waterfall_row + 0)
                pen2.Dispose()

                x = x + 1000 / steps

            Next frequencia

            grafico.DrawLine(cor_verde_escuro, 0, waterfall_row + 1, 1000, waterfall_row + 1)

            waterfall_row = waterfall_row + 1

            If waterfall_row > 500 Then
                waterfall_row = 0
            End If

            PictureBox1.Image = bmp

        End If

    End Sub

    ''' <summary>
    ''' Reads the start and end boxes, which the tooltips treat as MHz, and writes center, span and
    ''' per-step width into three other boxes.
    ''' </summary>
    Sub update_center_frequency()

        ' When center2 is set elsewhere, the update is skipped entirely and the three result boxes
        ' keep their old text.
        If center2 = True Then
            Exit Sub
        End If

        ' center is True only while the three result fields are being written.
        center = True

        Dim min As String = TextBox1.Text
        Dim max As String = TextBox2.Text

        ' Val accepts only a period as decimal separator, so commas typed under a comma locale are
        ' turned into periods first; otherwise "100,5" would read as 100.
        min = Replace(min, ",", ".")
        max = Replace(max, ",", ".")

        ' Format follows the current culture, so any comma in the result is turned back into a
        ' period. Example: start "100,5" and end "200" give center 150.250 and span 99.500, and
        ' with ComboBox8 at 100 the step width is 0.995. A value under 1 loses its leading zero in
        ' the first two fields because their pattern is ".000".
        TextBox25.Text = Replace(Format((Val(min) + Val(max)) / 2, ".000"), ",", ".")
        TextBox26.Text = Replace(Format(Val(max) - Val(min), ".000"), ",", ".")
        TextBox24.Text = Replace(Format((Val(max) - Val(min)) / Val(ComboBox8.Text), "0.000"), ",", ".")

        center = False

        ' The tooltips are set after center is cleared, from the text just written.
        ToolTip1.SetToolTip(TextBox25, TextBox25.Text & " MHz")
        ToolTip1.SetToolTip(TextBox26, TextBox26.Text & " MHz")

    End Sub

    ''' <summary>
    ''' Fills the nine preset buttons, and four edit boxes per preset (name, start, end and the LOFn
    ''' value), from values under a key in the current user's registry hive.
    ''' </summary>
    Sub preset_buttons()

        ' GetValue returns Nothing when the key or the value is absent; a stored value is
        ' converted to String on assignment.
        Dim b1a As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset1", Nothing)
        Dim b1b As String
        Dim b1c As String
        Dim b1d As String

        Dim b2a As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset2", Nothing)
        Dim b2b As String
        Dim b2c As String
        Dim b2d As String

        Dim b3a As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset3", Nothing)
        Dim b3b As String
        Dim b3c As String
        Dim b3d As String

        Dim b4a As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset4", Nothing)
        Dim b4b As String
        Dim b4c As String
        Dim b4d As String

        Dim b5a As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset5", Nothing)
        Dim b5b As String
        Dim b5c As String
        Dim b5d As String

        Dim b6a As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset6", Nothing)
        Dim b6b As String
        Dim b6c As String
        Dim b6d As String

        Dim b7a As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset7", Nothing)
        Dim b7b As String
        Dim b7c As String
        Dim b7d As String

        Dim b8a As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset8", Nothing)
        Dim b8b As String
        Dim b8c As String
        Dim b8d As String

        Dim b9a As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "preset9", Nothing)
        Dim b9b As String
        Dim b9c As String
        Dim b9d As String

        b1b = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F1S", Nothing)
        b2b = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F2S", Nothing)
        b3b = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F3S", Nothing)
        b4b = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F4S", Nothing)
        b5b = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F5S", Nothing)
        b6b = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F6S", Nothing)
        b7b = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F7S", Nothing)
        b8b = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F8S", Nothing)
        b9b = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F9S", Nothing)

        b1c = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F1E", Nothing)
        b2c = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F2E", Nothing)
        b3c = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F3E", Nothing)
        b4c = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F4E", Nothing)
        b5c = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F5E", Nothing)
        b6c = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F6E", Nothing)
        b7c = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F7E", Nothing)
        b8c = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F8E", Nothing)
        b9c = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "F9E", Nothing)

        b1d = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF1", Nothing)
        b2d = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF2", Nothing)
        b3d = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF3", Nothing)
        b4d = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF4", Nothing)
        b5d = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF5", Nothing)
        b6d = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF6", Nothing)
        b7d = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF7", Nothing)
        b8d = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF8", Nothing)
        b9d = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "LOF9", Nothing)

        ' In VB a Nothing string compares equal to "", so missing and empty values both take the
        ' defaults here: name "Full Range", start from TextBox1's current text, end "4400" and the
        ' fourth value "0".
        If b1a = "" Then b1a = "Full Range"
        If b2a = "" Then b2a = "Full Range"
        If b3a = "" Then b3a = "Full Range"
        If b4a = "" Then b4a = "Full Range"
        If b5a = "" Then b5a = "Full Range"
        If b6a = "" Then b6a = "Full Range"
        If b7a = "" Then b7a = "Full Range"
        If b8a = "" Then b8a = "Full Range"
        If b9a = "" Then b9a = "Full Range"

        If b1b = "" Then b1b = TextBox1.Text
        If b2b = "" Then b2b = TextBox1.Text
        If b3b = "" Then b3b = TextBox1.Text
        If b4b = "" Then b4b = TextBox1.Text
        If b5b = "" Then b5b = TextBox1.Text
        If b6b = "" Then b6b = TextBox1.Text
        If b7b = "" Then b7b = TextBox1.Text
        If b8b = "" Then b8b = TextBox1.Text
        If b9b = "" Then b9b = TextBox1.Text

        If b1c = "" Then b1c = "4400"
        If b2c = "" Then b2c = "4400"
        If b3c = "" Then b3c = "4400"
        If b4c = "" Then b4c = "4400"
        If b5c = "" Then b5c = "4400"
        If b6c = "" Then b6c = "4400"
        If b7c = "" Then b7c = "4400"
        If b8c = "" Then b8c = "4400"
        If b9c = "" Then b9c = "4400"

        If b1d = "" Then b1d = "0"
        If b2d = "" Then b2d = "0"
        If b3d = "" Then b3d = "0"
        If b4d = "" Then b4d = "0"
        If b5d = "" Then b5d = "0"
        If b6d = "" Then b6d = "0"
        If b7d = "" Then b7d = "0"
        If b8d = "" Then b8d = "0"
        If b9d = "" Then b9d = "0"

        ' The button order does not follow the numbers in their names: preset 3 goes to Button36
        ' and preset 4 to Button3. The text-box blocks below follow their own order, so changing
        ' one mapping means changing the matching line in each block.
        Button2.Text = b1a
        Button5.Text = b2a
        Button36.Text = b3a
        Button3.Text = b4a
        Button4.Text = b5a
        Button37.Text = b6a
        Button43.Text = b7a
        Button44.Text = b8a
        Button42.Text = b9a

        ToolTip1.SetToolTip(Button2, b1a)
        ToolTip1.SetToolTip(Button5, b2a)
        ToolTip1.SetToolTip(Button36, b3a)
        ToolTip1.SetToolTip(Button3, b4a)
        ToolTip1.SetToolTip(Button4, b5a)
        ToolTip1.SetToolTip(Button37, b6a)
        ToolTip1.SetToolTip(Button43, b7a)
        ToolTip1.SetToolTip(Button44, b8a)
        ToolTip1.SetToolTip(Button42, b9a)
        ' Button39 is not one of the presets; it only gets a fixed tooltip here.
        ToolTip1.SetToolTip(Button39, "MARKER")

        TextBox10.Text = b1a
        TextBox15.Text = b2a
        TextBox32.Text = b3a
        TextBox29.Text = b4a
        TextBox38.Text = b5a
        TextBox35.Text = b6a
        TextBox58.Text = b7a
        TextBox55.Text = b8a
        TextBox52.Text = b9a

        TextBox11.Text = b1b
        TextBox14.Text = b2b
        TextBox31.Text = b3b
        TextBox28.Text = b4b
        TextBox37.Text = b5b
        TextBox34.Text = b6b
        TextBox57.Text = b7b
        TextBox54.Text = b8b
        TextBox51.Text = b9b

        TextBox12.Text = b1c
        TextBox13.Text = b2c
        TextBox30.Text = b3c
        TextBox27.Text = b4c
        TextBox36.Text = b5c
        TextBox33.Text = b6c
        TextBox56.Text = b7c
        TextBox53.Text = b8c
        TextBox50.Text = b9c

        TextBox46.Text = b1d
        TextBox45.Text = b2d
        TextBox44.Text = b3d
        TextBox43.Text = b4d
        TextBox42.Text = b5d
        TextBox41.Text = b6d
        TextBox49.Text = b7d
        TextBox48.Text = b8d
        TextBox47.Text = b9d

    End Sub

End Class
