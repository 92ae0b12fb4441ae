' Renders one frame of a swept spectrum from the shared table d. It draws either into the main
' view, 1000 columns by 500 rows, or into a full-screen waterfall of 100 rows, with frequency
' running right to left because each point is drawn at column 1000 - x. Each sweep point is
' rebuilt from a low and a high byte, scaled to dBm and stored as pixel rows in the trace arrays,
' which the fills, smoothed curves, markers and the closing export all read. In the main view the
' same loop also builds the math or SWR trace and the memory trace, detects transponders, checks
' threshold alarms and measures the -3, -6 and -60 dB bandwidth with channel power. One-shot flags
' set elsewhere (load_spectrum, save_trace, reset_trace, save_transponder, export_trace) are
' consumed and cleared here, and a runtime error jumps to the closing label, which still clears
' save_trace.
Imports System.IO
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "DRAW SPECTRUM"
    Sub DrawSpectrumInverted()
        ' Val returns 0 for both a zero and a non-numeric value in TextBox26, and either one skips
        ' the whole frame before the error handler is armed.
        If Val(TextBox26.Text) = 0 Then Exit Sub
        ' From here on, a runtime error, such as an index past the end of a trace array or of d,
        ' jumps straight to err. The rest of the frame is dropped and only save_trace is cleared.
        On Error GoTo err

        ' Holds the last threshold alarm line of this frame for the alarm handling after the loop.
        Dim alarm_message As String = ""
        Dim Linia As String

        Dim spectrum_file As String
        ' load_spectrum is a one-shot request. It is cleared before the dialog opens, so a
        ' cancelled or failed load does not reopen the dialog on the next frame.
        If load_spectrum = True Then
            load_spectrum = False
            ' Clearing FileName first makes a cancelled dialog return an empty name, which the
            ' check below treats as no file.
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.ShowDialog()
            spectrum_file = OpenFileDialog1.FileName
            If spectrum_file <> "" Then

                Dim OpenText1 As New StreamReader(spectrum_file)
                Dim linecount As Integer = 0
                While Not OpenText1.EndOfStream
                    Linia = OpenText1.ReadLine

                    d(linecount, 5) = Val(Linia)
                    linecount = linecount + 1
                End While
                OpenText1.Close()
            End If
        End If

        ' marker_col picks the column of d read by the two markers, the transponder detector and
        ' the bandwidth measurement: 1 LIVE, 2 MIN, 3 MAX, 4 AVG, and 7 for MATH, which is the
        ' column the loop rewrites from trace6. Any other combo text keeps the LIVE default.
        Dim marker_col As Byte = 1
        If ComboBox6.Text = "LIVE" Then marker_col = 1
        If ComboBox6.Text = "MIN" Then marker_col = 2
        If ComboBox6.Text = "MAX" Then marker_col = 3
        If ComboBox6.Text = "AVG" Then marker_col = 4
        If ComboBox6.Text = "MATH" Then marker_col = 7


        ' The main view draws into grafico on a 500-row scale with the analysis features below.
        ' The full-screen waterfall branch further down uses grafico2 on a 100-row scale with only
        ' the four basic traces and the markers.
        If waterfall_full_screen = False Then
            If CheckBox12.Checked = True Then
                grafico.Clear(Color.White)
            Else
                grafico.Clear(Form8.PictureBox1.BackColor)
            End If

            Dim l As Integer

            ' Maps dB to rows as row = scaley * (dB - dbmax), which puts dbmax on row 0 and dbmin
            ' on row 500. Example: dbmax 20 and dbmin -80 give scaley -5, so -40 dB lands on row
            ' -5 * (-60) = 300. Dividing a row by scaley and adding dbmax reverses the mapping,
            ' and several places below rely on that.
            Dim scaley As Single = -500 / (dbmax - dbmin)
            Dim total_mW As Single = 0
            Dim p_max As Single = 0
            Dim temp1 As Single
            Dim temp2 As Single
            Dim channel_points As Integer
            x = 0
            ' The six per-frame trace arrays are resized to the point count from ComboBox8 (upper
            ' index count - 1) and cleared each frame. Any point the loop does not fill stays at
            ' (0,0).
            ReDim trace1(Val(ComboBox8.Text) - 1)
            ReDim trace2(Val(ComboBox8.Text) - 1)
            ReDim trace3(Val(ComboBox8.Text) - 1)
            ReDim trace4(Val(ComboBox8.Text) - 1)
            ReDim trace5(Val(ComboBox8.Text) - 1)
            ReDim trace6(Val(ComboBox8.Text) - 1)
            ' trace7 (the memory trace, in dB) and trace8 (its plotted form) are cleared only when
            ' a memory save or a reset is pending. Otherwise the stored memory trace carries over
            ' from frame to frame.
            If save_trace > 0 Or reset_trace = True Then
                ReDim trace7(Val(ComboBox8.Text) - 1, 2)
                ReDim trace8(Val(ComboBox8.Text) - 1)
            End If
            reset_trace = False

            Dim n As Integer = 0

            Dim transponder_level As Integer
            Dim transponder_start As Integer
            Dim transponder_detection As Boolean = False
            ' trans_count restarts at 0, so the transponder list holds only this frame's
            ' detections.
            trans_count = 0

            Dim transponder_stop As Integer
            Dim min_level As Single
            Dim minmin As Single
            Dim maxmax As Single

            Dim latime As Single
            Dim latime2 As Single
            'de la marjine:

            Dim yline As Integer = 0
            ' Draws a 3-pixel colour key at the left edge, one line for each row from 0 to 500.
            ' The colormap index falls from 255 at row 0 to 0 at row 500, so the top row takes the
            ' highest entry.
            Dim myp As New Pen(colormap(255 - yline * 255 / 500))
            Do
                myp = New Pen(colormap(255 - yline * 255 / 500))
                grafico.DrawLine(myp, 1, yline, 3, yline)
                myp.Dispose()
                yline = yline + 1
            Loop Until yline > 500

            ' Status is reset to OK at the start of every frame. The threshold check in the loop
            ' switches it to an alarm state only if a point crosses a margin during this frame.
            Label85.BackColor = Color.Green
            Label85.Text = "STATUS: OK"
            alarm = False

            ' The edge flags for the three bandwidth searches start false each frame, so each
            ' search finds at most one left edge and one right edge per sweep.
            Dim prima_gasire As Boolean = False
            Dim a_doua_gasire As Boolean = False
            Dim f60_passed_2 As Boolean = False
            Dim f6_passed_2 As Boolean = False
            Dim f6_passed As Boolean = False
            Dim f60_passed As Boolean = False
            ' In MATH marker mode the extremes restart each frame. minmin and maxmax start beyond
            ' any reading so the first sample replaces both, and min_level 0 makes treshold the
            ' level of a raw reading of 0, which is -87.139634 dB minus dbmax.
            If marker_col = 7 Then
                min_level = 0
                minmin = 9999
                maxmax = -9999
            End If


            ' Each iteration handles one sweep point: i advances by 4 through d, x advances by
            ' 1000 / steps pixels, and n counts points. Example: steps 250 gives i = 0, 4, ...,
            ' 996 and x = 0, 4, ..., 996, drawn at columns 1000 down to 4.
            For i = 0 To (steps * 4 - 4) Step 4
                xn = x + 1000 / steps
                If f_max = i Then p_max = x

                ' A marker takes a point whose x lies within one step of it on either side, and
                ' because later points overwrite earlier ones, the last such point wins. Example:
                ' with steps 500 (2 px) and marker 100, x = 98, 100 and 102 all match, so x = 102
                ' is kept. With no match, m1 and mdbm1 keep their earlier values.
                If x - 1000 / steps <= marker And x + 1000 / steps >= marker Then
                    ' Levels throughout this method use one conversion: raw = low + high * 256,
                    ' and dBm = raw * 0.191187 - 87.139634. m1 is the row for that level and mdbm1
                    ' the dBm shown in TextBox21. Example: raw 0 gives -87.14 dBm.
                    m1 = scaley * ((d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634 - dbmax)
                    mdbm1 = ((d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634)
                End If
                If x - 1000 / steps <= marker1 And x + 1000 / steps >= marker1 Then
                    m2 = scaley * ((d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634 - dbmax)
                    mdbm2 = ((d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634)
                End If
                ' Brush colours come from the swatches on Form8, one per trace, and are created
                ' and disposed for every point.
                Dim msolid1 As New SolidBrush(Form8.PictureBox2.BackColor)
                Dim msolid2 As New SolidBrush(Form8.PictureBox3.BackColor)
                Dim msolid3 As New SolidBrush(Form8.PictureBox4.BackColor)
                Dim msolid4 As New SolidBrush(Form8.PictureBox5.BackColor)
                Dim msolid5 As New SolidBrush(Form8.PictureBox6.BackColor)
                Dim msolid6 As New SolidBrush(Form8.PictureBox8.BackColor)
                Dim msolid7 As New SolidBrush(Form8.PictureBox9.BackColor)

                'Tracering
                '- - - - - - - - - - -

                trace5(n).X = 1000 - x
                ' trace5 is the spectrum loaded from file into column 5. FillRectangle draws a
                ' 1-pixel column from the curve downward, and at 4000 rows it is taller than the
                ' plot, which gives the filled look when CheckBox1 is on.
                trace5(n).Y = scaley * ((d(i, 5) + d(i + 1, 5) * 256) * 0.191187 - 87.139634 - dbmax)
                If del_spectrum = False And CheckBox1.Checked = True Then
                    grafico.FillRectangle(msolid6, trace5(n).X, trace5(n).Y, 1, 4000)
                End If

                trace3(n).X = 1000 - x
                trace3(n).Y = scaley * ((d(i, 3) + d(i + 1, 3) * 256) * 0.191187 - 87.139634 - dbmax)
                ' A trace button painted Gray means that trace is hidden, and any other colour
                ' shows both the fill here and the curve after the loop. The arrays are filled
                ' either way, so math, export and memory still see hidden traces.
                If Button28.BackColor <> Color.Gray And CheckBox1.Checked = True Then
                    grafico.FillRectangle(msolid3, trace3(n).X, trace3(n).Y, 1, 4000)
                End If

                trace4(n).X = 1000 - x
                trace4(n).Y = scaley * ((d(i, 4) + d(i + 1, 4) * 256) * 0.191187 - 87.139634 - dbmax)
                If Button31.BackColor <> Color.Gray And CheckBox1.Checked = True Then
                    grafico.FillRectangle(msolid4, trace4(n).X, trace4(n).Y, 1, 4000)
                End If

                trace1(n).X = 1000 - x
                trace1(n).Y = scaley * ((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634 - dbmax)
                If Button21.BackColor <> Color.Gray And CheckBox1.Checked = True Then
                    grafico.FillRectangle(msolid1, trace1(n).X, trace1(n).Y, 1, 4000)
                End If

                trace2(n).X = 1000 - x
                trace2(n).Y = scaley * ((d(i, 2) + d(i + 1, 2) * 256) * 0.191187 - 87.139634 - dbmax)
                If Button22.BackColor <> Color.Gray And CheckBox1.Checked = True Then
                    grafico.FillRectangle(msolid2, trace2(n).X, trace2(n).Y, 1, 4000)
                End If
                ' Math mode is Button92 LightGray with Form6.CheckBox1 off. With CheckBox1 on, the
                ' same button selects the SWR/impedance block below instead. The operands come
                ' from Form6's radio buttons, and if none is checked for operand1 it stays 0 and
                ' becomes dbmax after the row conversion.
                If Button92.BackColor = Color.LightGray And Form6.CheckBox1.Checked = False Then
                    Dim operand1_name As String = ""
                    Dim math_operator As String = ""
                    Dim operand2_name As String = ""
                    Dim operand1 As Single
                    Dim operand2 As Single

                    If Form6.RadioButton1.Checked = True Then
                        operand1 = trace1(n).Y
                        operand1_name = "LIVE"
                    End If
                    If Form6.RadioButton2.Checked = True Then
                        operand1 = trace2(n).Y
                        operand1_name = "MIN"
                    End If
                    If Form6.RadioButton3.Checked = True Then
                        operand1 = trace3(n).Y
                        operand1_name = "MAX"
                    End If
                    If Form6.RadioButton4.Checked = True Then
                        operand1 = trace4(n).Y
                        operand1_name = "AVG"
                    End If
                    ' Converts a pixel row back to dB by undoing row = scaley * (dB - dbmax); for
                    ' example row 300 with scaley -5 and dbmax 20 gives -40 dB. MEM and the
                    ' constant are assigned afterwards because they are already in dB and must not
                    ' pass through this conversion.
                    operand1 = operand1 / scaley + dbmax
                    If Form6.RadioButton5.Checked = True Then
                        operand1 = trace7(n, 2)
                        operand1_name = "MEM"
                    End If
                    If Form6.RadioButton6.Checked = True Then
                        operand1 = Val(Form6.TextBox1.Text)
                        operand1_name = Form6.TextBox1.Text & "dB"
                    End If

                    If Form6.RadioButton9.Checked = True Then
                        operand2 = trace1(n).Y
                        operand2_name = "LIVE"
                    End If
                    If Form6.RadioButton10.Checked = True Then
                        operand2 = trace2(n).Y
                        operand2_name = "MIN"
                    End If
                    If Form6.RadioButton11.Checked = True Then
                        operand2 = trace3(n).Y
                        operand2_name = "MAX"
                    End If
                    If Form6.RadioButton12.Checked = True Then
                        operand2 = trace4(n).Y
                        operand2_name = "AVG"
                    End If

                    ' Same order rule as for the first operand: pixel rows become dB before MEM or
                    ' the constant can overwrite operand2.
                    operand2 = operand2 / scaley + dbmax

                    If Form6.RadioButton13.Checked = True Then
                        operand2 = trace7(n, 2)
                        operand2_name = "MEM"
                    End If
                    If Form6.RadioButton14.Checked = True Then
                        operand2 = Val(Form6.TextBox2.Text)
                        operand2_name = Form6.TextBox2.Text & "dB"
                    End If

                    ' The operators are tested in the order subtract, add, multiply, divide, and
                    ' the dB result goes back through scaley to a row. Example: -40 minus -50 is
                    ' 10 dB, which with scaley -5 and dbmax 20 is row 50. With no operator
                    ' selected, trace6(n) stays at (0,0).
                    If Form6.RadioButton7.Checked = True Then
                        trace6(n).X = 1000 - x
                        trace6(n).Y = scaley * (operand1 - operand2 - dbmax)
                        math_operator = " - "

                    Else
                        If Form6.RadioButton8.Checked = True Then
                            trace6(n).X = 1000 - x
                            trace6(n).Y = scaley * (operand1 + operand2 - dbmax)
                            math_operator = " + "

                        Else
                            If Form6.RadioButton15.Checked = True Then
                                trace6(n).X = 1000 - x
                                trace6(n).Y = scaley * (operand1 * operand2 - dbmax)
                                math_operator = " * "
                            Else
                                If Form6.RadioButton16.Checked = True Then
                                    trace6(n).X = 1000 - x
                                    trace6(n).Y = scaley * (operand1 / operand2 - dbmax)
                                    math_operator = " / "
                                End If
                            End If
                        End If

                    End If
                    ' The caption is redrawn at the same spot on every point.
                    grafico.DrawString(operand1_name & math_operator & operand2_name, New Font("Tahoma", 10), Brushes.White, New Point(110, 10))

                    If CheckBox1.Checked = True Then
                        grafico.FillRectangle(msolid5, trace6(n).X, trace6(n).Y, 1, 4000)
                    End If


                    'MARKER MATH TRACE
                    For k = 0 To 9
                        ' Up to ten math-trace markers each store a column. A marker whose column
                        ' is below 1000 and within half a step of this point snaps to the exact
                        ' column and is labelled with frequency and dB. The frequency shown is
                        ' |TextBox7| minus (start + x * span / 1000).
                        If 1000 - swr_marker(k) > 0 And Math.Abs(swr_marker(k) - (1000 - x)) <= 1000 / steps / 2 Then
                            swr_marker(k) = 1000 - x
                            grafico.DrawString(Format(Math.Abs(Val(TextBox7.Text)) - (Val(TextBox1.Text) + x * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000), "0.000") & " MHz", New Font("Tahoma", 8), Brushes.Red, New Point(1000 - x + 6, trace6(n).Y - 30))
                            grafico.DrawString(Format(trace6(n).Y / scaley + dbmax, "0.0") & " dB", New Font("Tahoma", 8), Brushes.Red, New Point(1000 - x + 6, trace6(n).Y - 20))
                            grafico.DrawArc(cor_vermelho, 1000 - x - 4, trace6(n).Y - 4, 8, 8, 0, 360)

                        End If
                    Next


                End If
                'SWR measurement
                '----------------
                '----------------

                If Button92.BackColor = Color.LightGray And Form6.CheckBox1.Checked = True Then
                    Dim return_loss As Single = 0
                    ' Return loss is the distance in dB between the stored memory trace and the
                    ' live trace, rounded to 0.1 dB. A zero becomes 0.0001 so that the reflection
                    ' factor 10^(-RL/20) stays below 1 and the SWR denominator 1 - 10^(-RL/20)
                    ' cannot reach 0.
                    return_loss = Int(Math.Abs(trace7(n, 2) - (trace1(n).Y / scaley + dbmax)) * 10 + 0.5) / 10
                    If return_loss = 0 Then return_loss = 0.0001
                    trace6(n).X = 1000 - x
                    If Form6.RadioButton17.Checked = True Then
                        ' SWR = (1 + r) / (1 - r) with r = 10^(-RL/20), drawn up from row 550 at
                        ' 100 or 10 px per unit depending on RadioButton17. Example: RL 20 dB
                        ' gives r 0.1 and SWR 1.222, which is row 427.8 on the 100 px scale or
                        ' 537.8 on the 10 px scale; the clamp below sets the latter to 499.
                        trace6(n).Y = 550 - 100 * ((1 + (10 ^ (-return_loss / 20))) / (1 - (10 ^ (-return_loss / 20))))
                    Else
                        trace6(n).Y = 550 - 10 * ((1 + (10 ^ (-return_loss / 20))) / (1 - (10 ^ (-return_loss / 20))))

                    End If
                    If Form6.CheckBox2.Checked = True Then

                        If Form6.RadioButton20.Checked = True Then
                            ' Impedance mode plots SWR * Z0 - Z0 at 2 px per ohm up from row 500,
                            ' with Z0 = 75 when RadioButton20 is checked and 50 otherwise.
                            ' Example: SWR 1.222 with Z0 50 gives 11.1 ohm, which is row 477.8.
                            trace6(n).Y = 500 - 2 * ((1 + (10 ^ (-return_loss / 20))) / (1 - (10 ^ (-return_loss / 20))) * 75 - 75)
                        Else
                            trace6(n).Y = 500 - 2 * ((1 + (10 ^ (-return_loss / 20))) / (1 - (10 ^ (-return_loss / 20))) * 50 - 50)
                        End If
                        grafico.DrawString("Impedance Measurement", New Font("Tahoma", 10), Brushes.White, New Point(110, 10))
                    Else
                        grafico.DrawString("SWR Measurement", New Font("Tahoma", 10), Brushes.White, New Point(110, 10))
                    End If
                    ' Clamping keeps the SWR or impedance point inside rows 1 to 499, so a very
                    ' small return loss draws at the top instead of above the plot. Exported
                    ' values come from the clamped row.
                    If trace6(n).Y <= 1 Then trace6(n).Y = 1
                    If trace6(n).Y >= 500 Then trace6(n).Y = 499
                    If CheckBox1.Checked = True Then
                        grafico.FillRectangle(Brushes.LightGray, trace6(n).X, trace6(n).Y, 1, 4000)
                    End If

                    Dim t_sw As Single = trace6(n).Y
                    If t_sw < 0 Then t_sw = 5

                    'MARKER SWR MEASUREMENT
                    For k = 0 To 9
                        ' Only markers with a column above 0 are checked here. A match snaps the
                        ' marker to this column and labels it with frequency start + x * span /
                        ' 1000, plus ohms or SWR recomputed from return_loss rather than from the
                        ' clamped row.
                        If swr_marker(k) > 0 And Math.Abs(swr_marker(k) - (1000 - x)) <= 1000 / steps / 2 Then
                            swr_marker(k) = 1000 - x
                            If Form6.CheckBox2.Checked = True Then
                                grafico.DrawString(Format(Val(TextBox1.Text) + x * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000, "0.000") & " MHz", New Font("Tahoma", 8), Brushes.Red, New Point(1000 - x + 6, trace6(n).Y - 30))
                                If Form6.RadioButton20.Checked = True Then
                                    grafico.DrawString(Format(((1 + (10 ^ (-return_loss / 20))) / (1 - (10 ^ (-return_loss / 20))) * 75 - 75), "0.0") & " Ohm", New Font("Tahoma", 8), Brushes.Red, New Point(1000 - x + 6, trace6(n).Y - 20))
                                Else
                                    grafico.DrawString(Format(((1 + (10 ^ (-return_loss / 20))) / (1 - (10 ^ (-return_loss / 20))) * 50 - 50), "0.0") & " Ohm", New Font("Tahoma", 8), Brushes.Red, New Point(1000 - x + 6, trace6(n).Y - 20))
                                End If
                                grafico.DrawArc(cor_vermelho, 1000 - x - 4, trace6(n).Y - 4, 8, 8, 0, 360)
                            Else

                                grafico.DrawString(Format(Val(TextBox1.Text) + x * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000, "0.000") & " MHz", New Font("Tahoma", 8), Brushes.Red, New Point(1000 - x + 6, trace6(n).Y - 30))
                                grafico.DrawString(Format((1 + (10 ^ (-return_loss / 20))) / (1 - (10 ^ (-return_loss / 20))), "0.0") & " SWR", New Font("Tahoma", 8), Brushes.Red, New Point(1000 - x + 6, trace6(n).Y - 20))
                                grafico.DrawArc(cor_vermelho, 1000 - x - 4, trace6(n).Y - 4, 8, 8, 0, 360)

                            End If

                        End If
                    Next


                End If


                'va converti inapoi
                Dim converted As Single
                ' Turns the trace6 row back into a raw two-byte value in column 7, so that in MATH
                ' mode the markers, detector and bandwidth read it like any other column. Example:
                ' row 50 with scaley -5 and dbmax 20 is 10 dB, so raw = (10 + 87.139634) /
                ' 0.191187 = 508.08, high = Int(508.08 / 256) = 1 and low = 508.08 Mod 256 =
                ' 252.08. In SWR mode the row is an SWR or ohm plot but goes through the same dB
                ' formula.
                converted = trace6(n).Y
                converted = (converted / scaley + dbmax + 87.139634) / 0.191187
                d(i + 1, 7) = Int(converted / 256)
                d(i, 7) = converted Mod 256


                ' Only in MATH mode does this method track the extremes and move f_max to the
                ' highest raw value seen so far. The bandwidth checks later in the same iteration
                ' compare against d at f_max, so they use the peak found up to this point.
                If marker_col = 7 Then
                    If d(i, marker_col) + d(i + 1, marker_col) * 256 < minmin Then

                        minmin = d(i, marker_col) + d(i + 1, marker_col) * 256

                    End If

                    If d(i, marker_col) + d(i + 1, marker_col) * 256 > maxmax Then

                        maxmax = d(i, marker_col) + d(i + 1, marker_col) * 256
                        f_max = i

                    End If


                    ' These three levels are in dB relative to dbmax (0 at the top, negative
                    ' below) and become rows when multiplied by scaley. Example: maxmax 508 with
                    ' dbmax 20 gives about 10.0 - 20 = -10, drawn at row 50. Outside MATH mode
                    ' they keep whatever values they already had.
                    treshold = min_level * 0.191187 - 87.139634 - dbmax
                    minline = minmin * 0.191187 - 87.139634 - dbmax
                    maxline = maxmax * 0.191187 - 87.139634 - dbmax

                End If

                ' save_trace names the trace copied into memory on this frame, stored in dB
                ' together with its column: 1 LIVE, 2 MIN, 3 MAX, 4 AVG, 6 MATH (read back from
                ' the trace6 row). Any other value copies nothing.
                If save_trace = 1 Then
                    trace7(n, 1) = 1000 - x
                    trace7(n, 2) = (d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634
                Else
                    If save_trace = 2 Then
                        trace7(n, 1) = 1000 - x
                        trace7(n, 2) = (d(i, 2) + d(i + 1, 2) * 256) * 0.191187 - 87.139634
                    Else
                        If save_trace = 3 Then
                            trace7(n, 1) = 1000 - x
                            trace7(n, 2) = (d(i, 3) + d(i + 1, 3) * 256) * 0.191187 - 87.139634
                        Else
                            If save_trace = 4 Then
                                trace7(n, 1) = 1000 - x
                                trace7(n, 2) = (d(i, 4) + d(i + 1, 4) * 256) * 0.191187 - 87.139634
                            Else
                                If save_trace = 6 Then
                                    trace7(n, 1) = 1000 - x
                                    trace7(n, 2) = trace6(n).Y / scaley + dbmax
                                End If
                            End If
                        End If
                    End If
                End If


                trace8(n).X = 1000 - x
                ' The memory trace is turned from dB into a row the same way as the live traces,
                ' and is filled when any of the five memory buttons is Orange.
                trace8(n).Y = scaley * (trace7(n, 2) - dbmax)
                If CheckBox1.Checked = True And (CheckBox1.Checked = True And (Button93.BackColor = Color.Orange Or Button95.BackColor = Color.Orange Or Button96.BackColor = Color.Orange Or Button97.BackColor = Color.Orange Or Button98.BackColor = Color.Orange)) Then

                    grafico.FillRectangle(msolid7, trace8(n).X, trace8(n).Y, 1, 4000)

                End If


                If CheckBox6.Checked = True Then
                    ' Detection level as a percentage of treshold + maxline, both in dB below
                    ' dbmax. transponder_level is Integer, so the level is rounded to a whole dB.
                    transponder_level = (treshold + maxline) * Val(TextBox75.Text) / 100
                    grafico.DrawLine(cor_laranja, 0, transponder_level * scaley, 1000, transponder_level * scaley)

                    ' A point above the level opens a signal block at x, and a later point below
                    ' it closes the block. A block wider than TextBox76 MHz is stored as its
                    ' centre x in transponder(trans_count), with width in MHz = pixels * span /
                    ' 1000; for example 20 px over a 500 MHz span is 10 MHz. A block still open at
                    ' the end of the sweep is not recorded.
                    If (d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634 - dbmax > transponder_level Then
                        If transponder_detection = False Then
                            transponder_start = x
                            transponder_detection = True
                        End If
                    End If
                    If (d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634 - dbmax < transponder_level Then
                        If transponder_detection = True Then
                            transponder_stop = x
                            transponder_detection = False
                            latime = transponder_stop - transponder_start
                            latime2 = latime * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000
                            If latime2 > Val(TextBox76.Text) Then
                                transponder(trans_count) = transponder_start + (transponder_stop - transponder_start) / 2

                                Dim satellite_signal_found As Boolean = False
                                If satellite_id >= 0 Then
                                    Dim transpon As Integer = 0
                                    ' The centre frequency is truncated to whole MHz and matches a
                                    ' list entry if it lies within plus or minus sensitivity of
                                    ' it. The list for satellite_id is searched only when entry 0
                                    ' is non-empty, and entries 1 to 150 are checked. satellite_id
                                    ' -1 (no match) skips the lookup.
                                    transpon = Int(Val(TextBox1.Text) + transponder(trans_count) * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)

                                    If transponder_list(0, satellite_id) <> "" Then
                                        For list_entry = 1 To 150

                                            If transponder_list(list_entry, satellite_id) <> "" Then
                                                If Val(transponder_list(list_entry, satellite_id)) - sensitivity <= transpon And transpon <= Val(transponder_list(list_entry, satellite_id)) + sensitivity Then satellite_signal_found = True
                                            End If
                                        Next
                                    End If
                                End If



                                ' Labels are drawn vertically at the centre column. Green means
                                ' the centre matched the satellite list; red means it did not
                                ' match or satellite_id is negative. The label frequency is start
                                ' + TextBox7 + centre * span / 1000.
                                Dim stringFormat As StringFormat = New StringFormat
                                stringFormat.FormatFlags = StringFormatFlags.DirectionVertical

                                If satellite_signal_found = True Then

                                    grafico.DrawLine(cor_laranja, 1000 - transponder(trans_count), 0, 1000 - transponder(trans_count), transponder_level * scaley)
                                    grafico.DrawString(Format(Val(TextBox1.Text) + Val(TextBox7.Text) + transponder(trans_count) * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000, "0.000") & " MHz", New Font("Tahoma", 8), Brushes.LightGreen, New Point(1000 - transponder(trans_count), 5), stringFormat)
                                Else
                                    grafico.DrawLine(cor_laranja, 1000 - transponder(trans_count), 0, 1000 - transponder(trans_count), transponder_level * scaley)
                                    grafico.DrawString(Format(Val(TextBox1.Text) + Val(TextBox7.Text) + transponder(trans_count) * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000, "0.000") & " MHz", New Font("Tahoma", 8), Brushes.Red, New Point(1000 - transponder(trans_count), 5), stringFormat)
                                End If
                                trans_count = trans_count + 1
                            End If
                        End If
                    End If

                End If

                'TRESHOLD POWER
                '----------------------
                '----------------------

                If trigger_active = True And x > 2 And x < 997 Then
                    Dim freq1 As Single = Val(TextBox1.Text)
                    Dim freq2 As Single = Val(TextBox2.Text)
                    If trace1(n).Y < blue(1000 - x) Then
                        Label85.BackColor = Color.Blue
                        Label85.Text = "ALARM: MAX"
                        If Val(TextBox7.Text) <> 0 Then

                            ' The frequency is x * span / 1000 + start + TextBox7, made positive
                            ' with Abs and printed with a dot as decimal separator whatever the
                            ' culture. The level is the LIVE column in dBm.
                            ListBox2.Items.Add(DateTime.Now.ToString & " - MAX Treshold Alarm at:" & Replace(Format(Math.Abs(x * ((freq2 - freq1) / 1000) + freq1 + Val(TextBox7.Text)), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm")
                            alarm_message = DateTime.Now.ToString & " - MAX Treshold Alarm at:" & Replace(Format(Math.Abs(x * ((freq2 - freq1) / 1000) + freq1 + Val(TextBox7.Text)), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm"
                            alarm = True
                        Else
                            ListBox2.Items.Add(DateTime.Now.ToString & " - MAX Treshold Alarm at:" & Replace(Format((x * ((freq2 - freq1) / 1000) + freq1), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm")
                            alarm_message = DateTime.Now.ToString & " - MAX Treshold Alarm at:" & Replace(Format(Math.Abs(x * ((freq2 - freq1) / 1000) + freq1 + Val(TextBox7.Text)), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm"
                            alarm = True
                        End If

                        ' Selecting the newest entry scrolls the list to it.
                        ListBox2.SelectedIndex = ListBox2.Items.Count - 1
                    Else
                        If trace1(n).Y > red(1000 - x) Then
                            Label85.BackColor = Color.Red
                            Label85.Text = "ALARM: MIN"
                            If Val(TextBox7.Text) <> 0 Then

                                ListBox2.Items.Add(DateTime.Now.ToString & " - MIN Treshold Alarm at:" & Replace(Format(Math.Abs(x * ((freq2 - freq1) / 1000) + freq1 + Val(TextBox7.Text)), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm")
                                alarm_message = DateTime.Now.ToString & " - MIN Treshold Alarm at:" & Replace(Format(Math.Abs(x * ((freq2 - freq1) / 1000) + freq1 + Val(TextBox7.Text)), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm"
                                alarm = True
                            Else
                                ListBox2.Items.Add(DateTime.Now.ToString & " - MIN Treshold Alarm at:" & Replace(Format((x * ((freq2 - freq1) / 1000) + freq1), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm")
                                alarm_message = DateTime.Now.ToString & " - MIN Treshold Alarm at:" & Replace(Format(Math.Abs(x * ((freq2 - freq1) / 1000) + freq1 + Val(TextBox7.Text)), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm"
                                alarm = True
                            End If

                            ListBox2.SelectedIndex = ListBox2.Items.Count - 1
                        End If
                    End If

                End If

                'Three CHANNEL POWER MEASUREMENT
                '--------------------------------
                '---------------------------------
                If CheckBox9.Checked = True Or CheckBox10.Checked = True Or CheckBox11.Checked = True Then
                    grafico.DrawLine(cor_azul, 0, maxline * scaley, 1000, maxline * scaley)
                    grafico.DrawString(TextBox66.Text & "dB", New Font("Tahoma", 10), Brushes.Blue, New Point(900, maxline * scaley))
                End If


                If CheckBox9.Checked = True Then
                    grafico.DrawLine(cor_amarelo, 0, (maxline - 3) * scaley, 1000, (maxline - 3) * scaley)

                    ' Finds a bandwidth edge pair. The first point above the peak level minus 3 dB
                    ' sets the left edge temp2. The first later point below that level lying more
                    ' than TextBox82 MHz past the left edge sets the right edge temp1. The width,
                    ' (temp1 - temp2) * span / 1000, goes to TextBox79; for example 40 px over 500
                    ' MHz is 20 MHz. The peak level is read from d at f_max.
                    If (d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634 > (d(f_max, marker_col) + d(f_max + 1, marker_col) * 256) * 0.191187 - 87.139634 - 3 And prima_gasire = False Then
                        prima_gasire = True
                        grafico.DrawLine(cor_amarelo, 1000 - x, 0, 1000 - x, 500)
                        temp2 = x
                    End If

                    If (d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634 < (d(f_max, marker_col) + d(f_max + 1, marker_col) * 256) * 0.191187 - 87.139634 - 3 And Val(TextBox1.Text) + x * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 - (Val(TextBox1.Text) + temp2 * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) > Val(TextBox82.Text) And a_doua_gasire = False And prima_gasire = True Then
                        a_doua_gasire = True
                        grafico.DrawLine(cor_amarelo, 1000 - x, 0, 1000 - x, 500)
                        temp1 = x
                        TextBox79.Text = Format(Val(TextBox1.Text) + temp1 * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 - (Val(TextBox1.Text) + temp2 * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000), "0.000")
                        grafico.DrawString("-3 dB", New Font("Tahoma", 10), Brushes.Yellow, New Point(100, (maxline - 3) * scaley))
                        grafico.DrawString(Str(Val(TextBox66.Text) - 3) & "dB", New Font("Tahoma", 10), Brushes.Yellow, New Point(900, (maxline - 3) * scaley))
                        grafico.DrawString(TextBox79.Text & "MHz", New Font("Tahoma", 10), Brushes.Yellow, New Point(800, (maxline - 3) * scaley))

                    End If
                End If

                If CheckBox10.Checked = True Then
                    grafico.DrawLine(cor_laranja, 0, (maxline - 6) * scaley, 1000, (maxline - 6) * scaley)

                    ' The same edge search at 6 dB below the peak, writing TextBox80. It shares
                    ' temp1 and temp2 with the 3 dB and 60 dB searches, so with several boxes
                    ' checked the later checks overwrite the edges.
                    If (d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634 > (d(f_max, marker_col) + d(f_max + 1, marker_col) * 256) * 0.191187 - 87.139634 - 6 And f6_passed = False Then
                        f6_passed = True
                        grafico.DrawLine(cor_laranja, 1000 - x, 0, 1000 - x, 500)
                        temp2 = x
                    End If

                    If (d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634 < (d(f_max, marker_col) + d(f_max + 1, marker_col) * 256) * 0.191187 - 87.139634 - 6 And Val(TextBox1.Text) + x * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 - (Val(TextBox1.Text) + temp2 * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) > Val(TextBox82.Text) And f6_passed_2 = False And f6_passed = True Then
                        f6_passed_2 = True
                        grafico.DrawLine(cor_laranja, 1000 - x, 0, 1000 - x, 500)
                        temp1 = x
                        TextBox80.Text = Format(Val(TextBox1.Text) + temp1 * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 - (Val(TextBox1.Text) + temp2 * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000), "0.000")
                        grafico.DrawString("-6 dB", New Font("Tahoma", 10), Brushes.Orange, New Point(100, (maxline - 6) * scaley))
                        grafico.DrawString(Str(Val(TextBox66.Text) - 6) & "dB", New Font("Tahoma", 10), Brushes.Orange, New Point(900, (maxline - 6) * scaley))
                        grafico.DrawString(TextBox80.Text & "MHz", New Font("Tahoma", 10), Brushes.Orange, New Point(800, (maxline - 6) * scaley))

                    End If
                End If

                If CheckBox11.Checked = True Then
                    grafico.DrawLine(cor_vermelho, 0, (maxline - 60) * scaley, 1000, (maxline - 60) * scaley)

                    ' The same edge search at 60 dB below the peak, writing TextBox81.
                    If (d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634 > (d(f_max, marker_col) + d(f_max + 1, marker_col) * 256) * 0.191187 - 87.139634 - 60 And f60_passed = False Then
                        f60_passed = True
                        grafico.DrawLine(cor_vermelho, 1000 - x, 0, 1000 - x, 500)
                        temp2 = x
                    End If

                    If (d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634 < (d(f_max, marker_col) + d(f_max + 1, marker_col) * 256) * 0.191187 - 87.139634 - 60 And Val(TextBox1.Text) + x * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 - (Val(TextBox1.Text) + temp2 * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) > Val(TextBox82.Text) And f60_passed_2 = False And f60_passed = True Then
                        f60_passed_2 = True
                        grafico.DrawLine(cor_vermelho, 1000 - x, 0, 1000 - x, 500)
                        temp1 = x
                        TextBox81.Text = Format(Val(TextBox1.Text) + temp1 * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 - (Val(TextBox1.Text) + temp2 * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000), "0.000")
                        grafico.DrawString("-60 dB", New Font("Tahoma", 10), Brushes.Red, New Point(100, (maxline - 60) * scaley))
                        grafico.DrawString(Str(Val(TextBox66.Text) - 60) & "dB", New Font("Tahoma", 10), Brushes.Red, New Point(900, (maxline - 60) * scaley))
                        grafico.DrawString(TextBox81.Text & "MHz", New Font("Tahoma", 10), Brushes.Red, New Point(800, (maxline - 60) * scaley))
                    End If
                End If

                ' Between the left and right edges, each point is highlighted in purple and its
                ' dBm converted to linear mW as 10^(dBm / 10), then summed and counted; for
                ' example -30 dBm adds 0.001. A left edge at x = 0 counts as unset here.
                If temp2 <> 0 And temp1 = 0 Then
                    If marker_col = 1 Then grafico.FillRectangle(Brushes.Purple, trace1(n).X, trace1(n).Y, 1, 4000)
                    If marker_col = 2 Then grafico.FillRectangle(Brushes.Purple, trace2(n).X, trace2(n).Y, 1, 4000)
                    If marker_col = 3 Then grafico.FillRectangle(Brushes.Purple, trace3(n).X, trace3(n).Y, 1, 4000)
                    If marker_col = 4 Then grafico.FillRectangle(Brushes.Purple, trace4(n).X, trace4(n).Y, 1, 4000)
                    If marker_col = 7 Then grafico.FillRectangle(Brushes.Purple, trace6(n).X, trace6(n).Y, 1, 4000)
                    Dim dbm As Single = (d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634
                    total_mW = total_mW + 10 ^ (dbm / 10)
                    channel_points = channel_points + 1
                End If


                ' After the right edge, channel power is 10 * log10(width / TextBox24 * mean mW),
                ' shown only when exactly one of the three boxes is checked. Example: width 20
                ' MHz, TextBox24 set to 4 and mean 0.001 mW give 10 * log10(0.005) = -23.0. The
                ' value is redrawn on every remaining point.
                If temp1 <> 0 Then

                    If CheckBox11.Checked = True And CheckBox10.Checked = False And CheckBox9.Checked = False Then
                        Dim channel_power As Single = 10 * Math.Log10((Val(TextBox81.Text) / Val(TextBox24.Text)) * (1 / channel_points) * total_mW)
                        grafico.DrawString("Channel Power @-60dB: " & Format(channel_power, "0.0") & "dB", New Font("Tahoma", 10), Brushes.Red, New Point(800, 460))

                    End If
                    If CheckBox11.Checked = False And CheckBox10.Checked = True And CheckBox9.Checked = False Then
                        Dim channel_power As Single = 10 * Math.Log10((Val(TextBox80.Text) / Val(TextBox24.Text)) * (1 / channel_points) * total_mW)
                        grafico.DrawString("Channel Power @-6dB: " & Format(channel_power, "0.0") & "dB", New Font("Tahoma", 10), Brushes.Red, New Point(800, 460))

                    End If
                    If CheckBox11.Checked = False And CheckBox10.Checked = False And CheckBox9.Checked = True Then
                        Dim channel_power As Single = 10 * Math.Log10((Val(TextBox79.Text) / Val(TextBox24.Text)) * (1 / channel_points) * total_mW)
                        grafico.DrawString("Channel Power @-3dB: " & Format(channel_power, "0.0") & "dB", New Font("Tahoma", 10), Brushes.Red, New Point(800, 460))


                    End If

                End If

                ' Brushes are disposed for each point, then x and n advance to the next point.
                msolid1.Dispose() : msolid2.Dispose() : msolid3.Dispose() : msolid4.Dispose() : msolid5.Dispose() : msolid6.Dispose() : msolid7.Dispose()
                x = x + 1000 / steps
                n = n + 1
                ' The trace arrays hold ComboBox8 points; a sweep of more points ends the loop there.
                If n >= Val(ComboBox8.Text) Then Exit For
            Next i
            ' Clears the memory save request so the copy into trace7 happens only on this frame.
            save_trace = 0
            ' A one-shot save request writes each transponder centre found this frame, one per
            ' line, as start + TextBox7 + centre * span / 1000 MHz.
            If save_transponder = True Then
                save_transponder = False
                Dim s As New SaveFileDialog
                Dim FileToSaveAs3 As String = ""
                s.DefaultExt = "*.txt"
                s.Filter = "Text documents (.txt)|*.txt"
                s.ShowDialog()
                FileToSaveAs3 = s.FileName
                If FileToSaveAs3 <> "" Then

                    Dim objWriter3 As New StreamWriter(FileToSaveAs3)

                    For j = 0 To trans_count - 1
                        objWriter3.WriteLine(Format(Val(TextBox1.Text) + Val(TextBox7.Text) + transponder(j) * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000, "0.000") & " MHz")
                    Next
                    objWriter3.Close()


                End If
            End If
            'TRESHOLD/MARGINE
            If trigger_active = True Then
                ' Margins are drawn as polylines across columns 0 to 999, reading red and blue at
                ' indices 0 to 999.
                For i = 0 To 998
                    'margine print
                    grafico.DrawLine(cor_vermelho, i, red(i), i + 1, red(i + 1))
                    grafico.DrawLine(cor_azul, i, blue(i), i + 1, blue(i + 1))
                Next
            End If

            Dim mypen As New Pen(Form8.PictureBox7.BackColor)
            mypen.DashStyle = DashStyle.Dash

            Dim span_start As Single
            Dim span_stop As Single
            Dim grid_step As Single
            span_start = Val(TextBox1.Text)
            span_stop = Val(TextBox2.Text)

            ' The grid step is a tenth of the span, truncated to 0.01 MHz; for example 10000 to
            ' 10500 MHz gives 50. Label i sits at column 1000 - 100 * i to match the mirrored
            ' axis, and reads start + TextBox7 + i * step.
            grid_step = Int(((span_stop - span_start) / 10) * 100) / 100

            For i = 1 To 10
                grafico.DrawLine(mypen, 100 * i, 0, 100 * i, 500)
                If CheckBox2.Checked = True Then
                    ' CheckBox2 chooses small labels rounded to 0.001 MHz with a dot separator;
                    ' otherwise larger labels rounded to whole MHz are used.
                    grafico.DrawString(Replace(Format(Math.Abs(Int((Val(TextBox7.Text) + span_start + grid_step * i) * 1000 + 0.5) / 1000), ".000###"), ",", ".") & "MHz", New Font("Tahoma", 8), Brushes.DarkGray, New Point(1000 - 100 * i, 480))
                Else
                    grafico.DrawString(Str(Math.Abs(Int((Val(TextBox7.Text) + span_start + grid_step * i + 0.5)))) & "MHz", New Font("Tahoma", 12), Brushes.DarkGray, New Point(1000 - 100 * i - 2, 480))
                End If
            Next

            ' The dB grid is skipped in SWR/impedance mode. Because l is an Integer, the bounds
            ' and the step are whole dB. Example: dbmin -80 and dbmax 20 give a line every 10 dB
            ' at rows 500, 450, ... 0, using row = (l - dbmax) * scaley.
            If Button92.BackColor <> Color.LightGray Or Form6.CheckBox1.Checked = False Then
                For l = dbmin To dbmax Step (dbmax - dbmin) / 10
                    grafico.DrawLine(mypen, 0, (l - dbmax) * scaley, 1000, (l - dbmax) * scaley)

                    If CheckBox2.Checked = True Then
                        grafico.DrawString(Str(l) & "dB", New Font("Tahoma", 8), Brushes.DarkGray, New Point(10, (l - dbmax) * scaley))
                    Else
                        grafico.DrawString(Str(l) & "dB", New Font("Tahoma", 12), Brushes.DarkGray, New Point(10, (l - dbmax) * scaley))
                    End If
                Next
            End If

            If Button92.BackColor = Color.LightGray And Form6.CheckBox1.Checked = True Then
                Dim scale_value As Single = 0
                ' The impedance grid puts 25 ohm on each 50 rows, matching the 2 px per ohm plot.
                ' Labels are placed at row 500 - grid_y, so 0 ohm sits at row 500.
                If Form6.CheckBox2.Checked = True Then
                    Dim grid_y = 0
                    Do
                        grafico.DrawString(Format(scale_value, "0") & " Ohm", New Font("Tahoma", 8), Brushes.Gray, New Point(950, 500 - grid_y))
                        grafico.DrawLine(mypen, 0, grid_y, 1000, grid_y)
                        scale_value = scale_value + 25
                        grid_y = grid_y + 50
                    Loop Until grid_y > 500
                Else
                    ' SWR grid of 0.5 or 5 SWR per 50 px, matching the 100 or 10 px per unit
                    ' scales. Labels sit at row 500 - grid_y, so 0.5 lands on row 500, as 550 - 100 *
                    ' 0.5 gives.
                    Dim grid_y = -50
                    Do
                        If Form6.RadioButton17.Checked = True Then
                            grafico.DrawString(Format(scale_value, "0.00") & " SWR", New Font("Tahoma", 8), Brushes.Gray, New Point(950, 500 - grid_y))
                            scale_value = scale_value + 0.5
                        Else
                            grafico.DrawString(Format(scale_value, "0.00") & " SWR", New Font("Tahoma", 8), Brushes.Gray, New Point(950, 500 - grid_y))
                            scale_value = scale_value + 5

                        End If

                        grafico.DrawLine(mypen, 0, grid_y, 1000, grid_y)
                        grid_y = grid_y + 50
                    Loop Until grid_y > 450

                End If
            End If
            ' Antialiasing is switched on only after the fills and grid, so it applies to the
            ' smoothed curves and whatever is drawn later.
            grafico.SmoothingMode = SmoothingMode.AntiAlias

            If del_spectrum = False Or save_trace = 70 Then
                Dim pena5 As New Pen(Form8.PictureBox8.BackColor)
                ' Line width scales with the point count as 750 / points, rounded; for example 250
                ' points give 3 px. DrawCurve with tension 1 draws a cardinal spline through the
                ' points.
                pena5.Width = Int((750 / Val(ComboBox8.Text)) + 0.5)
                grafico.DrawCurve(pena5, trace5, 1)
            End If

            If Button21.BackColor <> Color.Gray Then
                Dim pena1 As New Pen(Form8.PictureBox2.BackColor)
                pena1.Width = Int((750 / Val(ComboBox8.Text)) + 0.5)
                grafico.DrawCurve(pena1, trace1, 1)

            End If
            If Button22.BackColor <> Color.Gray Then
                Dim pena2 As New Pen(Form8.PictureBox3.BackColor)
                pena2.Width = Int((750 / Val(ComboBox8.Text)) + 0.5)
                grafico.DrawCurve(pena2, trace2, 1)

            End If
            If Button28.BackColor <> Color.Gray Then
                Dim pena3 As New Pen(Form8.PictureBox4.BackColor)
                pena3.Width = Int((750 / Val(ComboBox8.Text)) + 0.5)
                grafico.DrawCurve(pena3, trace3, 1)

            End If

            If Button31.BackColor <> Color.Gray Then
                Dim pena4 As New Pen(Form8.PictureBox5.BackColor)
                pena4.Width = Int((750 / Val(ComboBox8.Text)) + 0.5)
                grafico.DrawCurve(pena4, trace4, 1)

            End If

            If Button92.BackColor <> Color.Gray Then
                Dim pena6 As New Pen(Form8.PictureBox6.BackColor)
                pena6.Width = Int((750 / Val(ComboBox8.Text)) + 0.5)
                grafico.DrawCurve(pena6, trace6, 1)

            End If

            ' The memory curve is drawn when any of the five memory buttons is not Gray.
            If Button93.BackColor <> Color.Gray Or Button95.BackColor <> Color.Gray Or Button96.BackColor <> Color.Gray Or Button97.BackColor <> Color.Gray Or Button98.BackColor <> Color.Gray Then
                Dim pena7 As New Pen(Form8.PictureBox9.BackColor)
                pena7.Width = Int((750 / Val(ComboBox8.Text)) + 0.5)
                grafico.DrawCurve(pena7, trace8, 1)

            End If

            ' Markers 1 and 2 use the rows and dBm captured in the loop. Their values go to
            ' TextBox21 and TextBox9 with a dot separator, and TextBox3 later shows marker 2 minus
            ' marker 1.
            grafico.DrawString("1", New Font("Tahoma", 11), Brushes.Red, New Point(1000 - marker - 5, m1 - 25))
            TextBox21.Text = Replace(Format(mdbm1, "#0.0"), ",", ".")
            grafico.DrawArc(cor_vermelho, 1000 - marker - 4, m1 - 4, 8, 8, 0, 360)


            grafico.DrawString("2", New Font("Tahoma", 11), Brushes.Orange, New Point(1000 - marker1 - 5, m2 - 25))

            TextBox9.Text = Replace(Format(mdbm2, "#0.0"), ",", ".")

            grafico.DrawArc(cor_laranja, 1000 - marker1 - 4, m2 - 4, 8, 8, 0, 360)

            'Treshold path

            If trigger_active = True Then
                ' An alarm in this frame plays alarm.wav in the background. With CheckBox5
                ' checked, it also saves the bitmap as drawn so far to alarm.png, then hands
                ' alarm_message to send_alarm_mail; anything drawn after this point does not
                ' appear in that image.
                If alarm = True Then
                    My.Computer.Audio.Play("alarm.wav", AudioPlayMode.Background)
                    If CheckBox5.Checked = True Then
                        bmp.Save("alarm.png", System.Drawing.Imaging.ImageFormat.Png)
                        send_alarm_mail(alarm_message)
                    End If
                End If

            End If

            If CheckBox13.Checked = True Then
                Dim stringFormat As StringFormat = New StringFormat
                stringFormat.FormatFlags = StringFormatFlags.DirectionVertical
                ' Each line of the names file is split into a leading frequency (through Val) and
                ' the text after the first comma; a line with no comma keeps its whole text.
                ' Frequencies strictly inside the span get a red line and a vertical label at
                ' column 1000 - (f - start) / span * 1000; for example 10125 in 10000 to 10500
                ' gives column 750. temp1 is reused here only as scratch.
                If System.IO.File.Exists("transponder names.txt") = True Then
                    Dim OpenText1 As New StreamReader("transponder names.txt")
                    While Not OpenText1.EndOfStream
                        Linia = OpenText1.ReadLine
                        temp1 = Val(Linia)
                        Linia = Mid(Linia, InStr(Linia, ",") + 1)

                        If temp1 > span_start And temp1 < span_stop Then
                            grafico.DrawLine(cor_vermelho, 1000 - ((temp1 - span_start) / (span_stop - span_start) * 1000), 0, 1000 - ((temp1 - span_start) / (span_stop - span_start) * 1000), 500)
                            grafico.DrawString(Linia, New Font("Tahoma", 8), Brushes.LightGreen, New Point((1000 - ((temp1 - span_start) / (span_stop - span_start) * 1000)), 5), stringFormat)

                        End If
                    End While
                    OpenText1.Close()
                End If
            End If

            'LOG MARKER 1
            If log_marker1 = True Then
                ' While logging is on, every frame appends marker 1's dBm, TextBox69, TextBox70
                ' and a separator line to the log file.
                Dim LogFile4 As New StreamWriter(LogFileToSaveAs, True)
                LogFile4.WriteLine(mdbm1)
                LogFile4.WriteLine(TextBox69.Text)
                LogFile4.WriteLine(TextBox70.Text)
                LogFile4.WriteLine("---")
                LogFile4.Close()
            End If


            TextBox3.Text = Replace(Format(Val(TextBox9.Text) - Val(TextBox21.Text), "#0.0"), ",", ".")
            PictureBox1.Image = bmp
            If CheckBox3.Checked = True Then
                grafico.DrawLine(cor_verde, 0, treshold * scaley, 1000, treshold * scaley)
                grafico.DrawLine(cor_vermelho, 0, minline * scaley, 1000, minline * scaley)
                grafico.DrawLine(cor_azul, 0, maxline * scaley, 1000, maxline * scaley)
            End If

            If CheckBox7.Checked = True Then
                grafico.DrawString(satellite_found, New Font("Tahoma", 14), Brushes.White, New Point(300, 450))
            End If

            If CheckBox14.Checked = True Then
                ' Label108 is the wavelength in metres at TextBox6 MHz, 299792458 / (f * 1e6),
                ' times the TextBox83 percentage and halved. Example: 100 MHz with 66 gives 2.998
                ' * 0.66 / 2 = 0.989.
                Label108.Text = Format(299792458 / (Val(TextBox6.Text) * 1000000) * Val(TextBox83.Text) / 100 / 2, "0.000")
            End If


        Else

            ' The full-screen waterfall runs the same loop on a 100-row scale with fixed colours
            ' and no analysis. Hidden traces are not filled and keep the (0,0) points left by
            ' ReDim, and trace5, trace6 and the memory arrays are left untouched.
            grafico2.Clear(Color.Black)
            ' Example: dbmax 20 and dbmin -80 give scaley -1, so -40 dB lands on row 60.
            Dim scaley As Single = -100 / (dbmax - dbmin)
            x = 0
            ReDim trace1(Val(ComboBox8.Text) - 1)
            ReDim trace2(Val(ComboBox8.Text) - 1)
            ReDim trace3(Val(ComboBox8.Text) - 1)
            ReDim trace4(Val(ComboBox8.Text) - 1)
            Dim n As Integer = 0
            For i = 0 To (steps * 4 - 4) Step 4
                xn = x + 1000 / steps

                If x - 1000 / steps <= marker And x + 1000 / steps >= marker Then
                    m1 = scaley * ((d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634 - dbmax)
                    mdbm1 = ((d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634)
                End If

                If x - 1000 / steps <= marker1 And x + 1000 / steps >= marker1 Then
                    m2 = scaley * ((d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634 - dbmax)
                    mdbm2 = ((d(i, marker_col) + d(i + 1, marker_col) * 256) * 0.191187 - 87.139634)
                End If


                If Button28.BackColor <> Color.Gray Then
                    trace3(n).X = 1000 - x
                    trace3(n).Y = scaley * ((d(i, 3) + d(i + 1, 3) * 256) * 0.191187 - 87.139634 - dbmax)
                    If CheckBox1.Checked = True Then
                        grafico2.FillRectangle(Brushes.Blue, trace3(n).X, trace3(n).Y, 1, 4000)
                    End If

                End If

                If Button31.BackColor <> Color.Gray Then
                    trace4(n).X = 1000 - x
                    trace4(n).Y = scaley * ((d(i, 4) + d(i + 1, 4) * 256) * 0.191187 - 87.139634 - dbmax)
                    If CheckBox1.Checked = True Then
                        grafico2.FillRectangle(Brushes.Cyan, trace4(n).X, trace4(n).Y, 1, 4000)
                    End If
                End If

                If Button21.BackColor <> Color.Gray Then
                    trace1(n).X = 1000 - x
                    trace1(n).Y = scaley * ((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634 - dbmax)
                    If CheckBox1.Checked = True Then
                        grafico2.FillRectangle(Brushes.Green, trace1(n).X, trace1(n).Y, 1, 4000)
                    End If
                End If


                If Button22.BackColor <> Color.Gray Then
                    trace2(n).X = 1000 - x
                    trace2(n).Y = scaley * ((d(i, 2) + d(i + 1, 2) * 256) * 0.191187 - 87.139634 - dbmax)
                    If CheckBox1.Checked = True Then
                        grafico2.FillRectangle(Brushes.Red, trace2(n).X, trace2(n).Y, 1, 4000)
                    End If

                End If


                x = x + 1000 / steps
                n = n + 1
                If n >= Val(ComboBox8.Text) Then Exit For
            Next i
            grafico2.SmoothingMode = SmoothingMode.AntiAlias
            If Button21.BackColor <> Color.Gray Then
                grafico2.DrawCurve(Pens.Green, trace1, 1)

            End If
            If Button22.BackColor <> Color.Gray Then
                grafico2.DrawCurve(Pens.Red, trace2, 1)

            End If
            If Button28.BackColor <> Color.Gray Then
                grafico2.DrawCurve(Pens.Blue, trace3, 1)

            End If

            If Button31.BackColor <> Color.Gray Then
                grafico2.DrawCurve(Pens.Cyan, trace4, 1)

            End If


            grafico2.DrawString("1", New Font("Tahoma", 11), Brushes.Red, New Point(1000 - marker - 5, m1 - 25))
            TextBox21.Text = Replace(Format(mdbm1, "#0.0"), ",", ".")
            grafico2.DrawArc(cor_vermelho, 1000 - marker - 4, m1 - 4, 8, 8, 0, 360)


            grafico2.DrawString("2", New Font("Tahoma", 11), Brushes.Orange, New Point(1000 - marker1 - 5, m2 - 25))

            TextBox9.Text = Replace(Format(mdbm2, "#0.0"), ",", ".")

            grafico2.DrawArc(cor_laranja, 1000 - marker1 - 4, m2 - 4, 8, 8, 0, 360)

            TextBox3.Text = Replace(Format(Val(TextBox9.Text) - Val(TextBox21.Text), "#0.0"), ",", ".")

            PictureBox2.Image = bmp2

            If log_marker1 = True Then
                Dim LogFile4 As New StreamWriter(LogFileToSaveAs, True)
                LogFile4.WriteLine(mdbm1)
                LogFile4.WriteLine(TextBox69.Text)
                LogFile4.WriteLine(TextBox70.Text)
                LogFile4.WriteLine("---")
                LogFile4.Close()
            End If


        End If

        ' Export writes the trace arrays as this frame left them, from the start frequency up: X
        ' holds the mirrored column. Y is turned back into dB with the scale the frame drew with,
        ' 500 px in the main view and 100 px in the full-screen waterfall.
        If export_trace = True Then
            ' Form7 chooses the trace and the delimiter. The export flags are cleared right after,
            ' so one request exports at most once, even when no file is chosen.
            Form7.ShowDialog()
            export_trace = False
            save_transponder = False
            Dim s As New SaveFileDialog
            Dim FileToSaveAs4 As String = ""
            s.DefaultExt = "*.txt"
            s.Filter = "Text documents (.csv)|*.csv"
            s.ShowDialog()
            FileToSaveAs4 = s.FileName
            Dim scaley As Single = IIf(waterfall_full_screen, -100, -500) / (dbmax - dbmin)
            Dim delim As String
            ' RadioButton10 selects a comma delimiter, otherwise a semicolon is used. Str writes
            ' numbers with a dot decimal and a leading space for non-negative values, so a comma
            ' delimiter does not clash with the numbers.
            If Form7.RadioButton10.Checked = True Then
                delim = ","
            Else : delim = ";"

            End If

            ' The radio buttons are tested in the order LIVE, MIN, MAX, AVG, MATH, and the first
            ' checked one is written. An empty file name writes nothing.
            If Form7.RadioButton1.Checked = True And FileToSaveAs4 <> "" Then
                Dim objWriter4 As StreamWriter = New StreamWriter(FileToSaveAs4)
                objWriter4.WriteLine("WELNEFEN Simple Spectrum Analyser - Exported LIVE Trace on " & Now)
                objWriter4.WriteLine("Frequency" & delim & "dBm")
                For lk = 0 To trace1.Count - 1

                    ' The frequency undoes the mirroring as (1000 - X) * span / 1000 + start; for
                    ' example X 750 over 10000 to 10500 gives 10125.
                    objWriter4.WriteLine(Str((1000 - trace1(lk).X) * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 + Val(TextBox1.Text)) & delim & Str(trace1(lk).Y / scaley + dbmax))

                Next
                objWriter4.Close()
            Else
                If (Form7.RadioButton2.Checked = True And FileToSaveAs4 <> "") Then
                    Dim objWriter4 As StreamWriter = New StreamWriter(FileToSaveAs4)
                    objWriter4.WriteLine("WELNEFEN Simple Spectrum Analyser - Exported MIN Trace on " & Now)
                    objWriter4.WriteLine("Frequency" & delim & "dBm")
                    For lk = 0 To trace2.Count - 1
                        objWriter4.WriteLine(Str((1000 - trace2(lk).X) * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 + Val(TextBox1.Text)) & delim & Str(trace2(lk).Y / scaley + dbmax))


                    Next
                    objWriter4.Close()
                Else
                    If (Form7.RadioButton3.Checked = True And FileToSaveAs4 <> "") Then
                        Dim objWriter4 As StreamWriter = New StreamWriter(FileToSaveAs4)
                        objWriter4.WriteLine("WELNEFEN Simple Spectrum Analyser - Exported MAX Trace on " & Now)
                        objWriter4.WriteLine("Frequency" & delim & "dBm")
                        For lk = 0 To trace3.Count - 1
                            objWriter4.WriteLine(Str((1000 - trace3(lk).X) * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 + Val(TextBox1.Text)) & delim & Str(trace3(lk).Y / scaley + dbmax))


                        Next
                        objWriter4.Close()
                    Else
                        If (Form7.RadioButton4.Checked = True And FileToSaveAs4 <> "") Then
                            Dim objWriter4 As StreamWriter = New StreamWriter(FileToSaveAs4)
                            objWriter4.WriteLine("WELNEFEN Simple Spectrum Analyser - Exported AVG Trace on " & Now)
                            objWriter4.WriteLine("Frequency" & delim & "dBm")
                            For lk = 0 To trace4.Count - 1
                                objWriter4.WriteLine(Str((1000 - trace4(lk).X) * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 + Val(TextBox1.Text)) & delim & Str(trace4(lk).Y / scaley + dbmax))


                            Next
                            objWriter4.Close()
                        Else
                            If (Form7.RadioButton5.Checked = True And FileToSaveAs4 <> "") Then
                                ' The MATH export writes dB. With SWR/impedance mode on, it writes
                                ' SWR or ohm instead by inverting whichever plot formula drew the
                                ' row.
                                If Form6.CheckBox1.Checked = False Then
                                    Dim objWriter4 As StreamWriter = New StreamWriter(FileToSaveAs4)
                                    objWriter4.WriteLine("WELNEFEN Simple Spectrum Analyser - Exported MATH Trace on " & Now)
                                    objWriter4.WriteLine("Frequency" & delim & "dBm")
                                    For lk = 0 To trace6.Count - 1
                                        objWriter4.WriteLine(Str((1000 - trace6(lk).X) * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 + Val(TextBox1.Text)) & delim & Str(trace6(lk).Y / scaley + dbmax))


                                    Next
                                    objWriter4.Close()
                                Else
                                    Dim objWriter4 As StreamWriter = New StreamWriter(FileToSaveAs4)
                                    objWriter4.WriteLine("WELNEFEN Simple Spectrum Analyser - Exported " & IIf(Form6.CheckBox2.Checked, "Impedance", "SWR") & " Trace on " & Now)
                                    objWriter4.WriteLine("Frequency" & delim & IIf(Form6.CheckBox2.Checked, "Ohm", "SWR"))
                                    For lk = 0 To trace6.Count - 1
                                        If Form6.CheckBox2.Checked = True Then
                                            ' Reverses the impedance plot, 2 px per ohm up from row 500.
                                            objWriter4.WriteLine(Str((1000 - trace6(lk).X) * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 + Val(TextBox1.Text)) & delim & Str((500 - trace6(lk).Y) / 2))
                                        ElseIf Form6.RadioButton17.Checked = True Then
                                            ' Reverses 550 - 100 * SWR, so row 427.8 exports as
                                            ' 1.222; the next line does the same for the 10 px per
                                            ' unit scale.
                                            objWriter4.WriteLine(Str((1000 - trace6(lk).X) * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 + Val(TextBox1.Text)) & delim & Str((550 - trace6(lk).Y) / 100))
                                        Else
                                            objWriter4.WriteLine(Str((1000 - trace6(lk).X) * (Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000 + Val(TextBox1.Text)) & delim & Str((550 - trace6(lk).Y) / 10))
                                        End If

                                    Next
                                    objWriter4.Close()

                                End If

                            End If
                        End If

                    End If
                End If
            End If
        End If

' Normal flow also falls through to this label, so save_trace is cleared whether the frame
' finished or failed, and a pending memory copy is not retried.
err:
        save_trace = 0

    End Sub

#End Region
End Class
