' Draws one frame of a spectrum display from the shared table d. Each plotted point is a pair of
' rows read as a 16-bit little-endian value, scaled linearly to dB and then mapped to a pixel row.
' In normal mode the frame also does several jobs: it builds a math or SWR/impedance trace and
' writes it back into column 7 of d for the waterfall, captures a memory trace, finds transponders
' above a threshold, raises trigger alarms, and measures -3/-6/-60 dB bandwidth and channel power.
' Full-screen waterfall mode draws only the four basic traces at a 100-pixel scale. The one-shot
' flags load_spectrum, save_trace, save_transponder and export_trace are handled and cleared here,
' so each requested file action runs during the next frame.
Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per frame and returns nothing; its results go to the shared bitmaps, form
    ''' controls, the trace arrays and column 7 of d. If Val of TextBox26 is 0 the method leaves at
    ''' once. That exit comes before the error handler is set up, so save_trace is also left
    ''' untouched on that path.
    ''' </summary>
    Public Sub DrawSpectrum()
        'Draw Spectrum on every Timer4 tick
        Dim channel_points As Integer
        Dim m2dbm As Single, point_dbm As Single
        ' transponder_start and transponder_stop are pixel columns where the selected trace
        ' crosses the detection threshold going up and going down.
        Dim c, transponder_start, transponder_stop As Integer
        ' These are the pixel columns of the left and right bandwidth edges. As locals they start
        ' at 0 every frame, and 0 means "not found yet", so a left edge exactly at pixel 0 looks
        ' the same as no edge at all.
        Dim save_x1, save_x2 As Single
        ' These hold the smallest and largest raw 16-bit values of column 7, tracked only while
        ' the MATH trace is selected.
        Dim math_min, math_max As Single
        If Val(TextBox26.Text) = 0 Then Exit Sub
        ' Any runtime error from here on jumps to drawspectrum_ERR. The rest of that frame is
        ' skipped, including the PictureBox update, and only save_trace is cleared.
        On Error GoTo drawspectrum_ERR
        Dim alarm_message As String = ""
        ' A load request is served once: the flag is cleared before the dialog opens, so
        ' cancelling does not ask again on the next frame.
        If load_spectrum Then
            load_spectrum = False
            OpenFileDialog1.FileName = ""
            OpenFileDialog1.ShowDialog()
            Dim FileToOpen As String
            FileToOpen = OpenFileDialog1.FileName
            If FileToOpen <> "" Then
                ' Each text line is read with Val into column 5 at consecutive rows from 0. The
                ' draw loop reads row i as the low byte and row i+1 as the high byte every fourth
                ' row, so a saved spectrum must follow that same row layout. Rows past the end of
                ' the file keep their old values.
                Dim objReader As New StreamReader(FileToOpen)
                Dim line As String
                Dim ln As Integer = 0
                Do While objReader.EndOfStream = False
                    line = objReader.ReadLine()
                    d(ln, 5) = Val(line)
                    ln += 1
                Loop
                objReader.Close()
            End If
        End If
        'Transform value in dBm
        Dim trace_selected As Byte = 1
        ' The ComboBox6 choice picks the column of d that the markers, transponder detection,
        ' bandwidth edges and channel power read. MATH maps to column 7, which the loop below
        ' rewrites from the math trace. Any other text leaves column 1.
        If ComboBox6.Text = "LIVE" Then trace_selected = 1
        If ComboBox6.Text = "MIN" Then trace_selected = 2
        If ComboBox6.Text = "MAX" Then trace_selected = 3
        If ComboBox6.Text = "AVG" Then trace_selected = 4
        If ComboBox6.Text = "MATH" Then trace_selected = 7

        ' Normal mode draws into grafico at a 500-row scale. The Else branch draws the full-screen
        ' waterfall view into grafico2 at a 100-row scale.
        If waterfall_full_screen = False Then
            'normal mode
            If CheckBox12.Checked Then
                ' The background and every trace colour come from the BackColor of Form8's picture
                ' boxes. CheckBox12 forces a white background instead.
                grafico.Clear(Color.White)
            Else
                grafico.Clear(Form8.PictureBox1.BackColor)
            End If
            Dim start_freq, stop_freq, decade_freq As Single
            Dim k As Integer
            Dim minor_grid As Single
            ' mult maps dB to pixel rows as Y = mult × (dB − dbmax), so dbmax sits on row 0 and
            ' dbmin on row 500. Example: dbmax 0 and dbmin −100 give mult −5, and −20 dB lands on
            ' row 100.
            Dim mult As Single = -500 / (dbmax - dbmin)
            Dim start_line As Single = 0
            x = 0
            ' The arrays are sized to the point count in ComboBox8. ReDim without Preserve zeroes
            ' them every frame, so any trace not computed in this frame is all (0,0) points.
            ReDim trace1(Val(ComboBox8.Text) - 1)
            ReDim trace2(Val(ComboBox8.Text) - 1)
            ReDim trace3(Val(ComboBox8.Text) - 1)
            ReDim trace4(Val(ComboBox8.Text) - 1)
            ReDim trace5(Val(ComboBox8.Text) - 1)
            ReDim trace6(Val(ComboBox8.Text) - 1)
            'enable trace MEM only when we have
            If save_trace > 0 Or reset_trace Then
                ' trace7 (the MEM reference, column 1 pixel and column 2 dB) and trace8 are kept
                ' across frames. They are cleared only when a capture or reset is pending, which
                ' lets a stored reference survive later frames.
                ReDim trace7(Val(ComboBox8.Text) - 1, 2)
                ReDim trace8(Val(ComboBox8.Text) - 1)
            End If
            reset_trace = False
            Dim ti As Integer = 0
            ' trans_count indexes transponder() for this frame only; the save-to-file step further
            ' down writes entries 0 to trans_count − 1.
            trans_count = 0 'reset transponder detection
            Dim transponder_detection As Boolean = False
            Dim msolid1 As SolidBrush, msolid2 As SolidBrush, msolid3 As SolidBrush, msolid4 As SolidBrush
            Dim msolid5 As SolidBrush, msolid6 As SolidBrush, msolid7 As SolidBrush
            Dim trace6_max As Single, trace6_avg As Single
            Dim yline As Integer = 0
            'Scale
            Dim myp As Pen
            Do
                ' Draws a three-pixel colour scale on the left edge, one line per row. Row 0 takes
                ' colormap index 255 and row 500 takes index 0, so row 250 takes 127.5, which is
                ' converted to an integer index.
                myp = New Pen(colormap(255 - yline * 255 / 500))
                grafico.DrawLine(myp, 1, yline, 3, yline)
                myp.Dispose()
                yline += 1
            Loop Until yline > 500
            'Alarm
            Label85.BackColor = Color.Green
            ' The status is set back to OK at the start of every frame. The trigger checks below
            ' only ever set it to an alarm state, so it shows OK unless some point in this frame
            ' broke a limit.
            Label85.Text = "STATUS: OK"
            alarm = False
            'Bandwidth markers
            Dim f3_passed, f3_passed_2 As Boolean
            Dim f6_passed, f6_passed_2 As Boolean
            Dim f60_passed, f60_passed_2 As Boolean
            'Reset the markers at every drawing
            f3_passed = False : f3_passed_2 = False
            f6_passed = False : f6_passed_2 = False
            f60_passed = False : f60_passed_2 = False
            'Compute channel power
            Dim total_mW, channel_power As Single
            ' The peak search is restarted only in MATH mode; f_max keeps its earlier row index
            ' otherwise. The bandwidth levels measure against the level at row f_max.
            If trace_selected = 7 Then
                total_mW = 0
                math_min = 9999
                math_max = -9999
            End If
            '---
            For i = 0 To steps * 4 - 4 Step 4
                ' x is the pixel column of this point, advancing by 1000/steps across a 1000-pixel
                ' width; for example, steps 500 gives 2 pixels per point. i walks d in blocks of
                ' four rows, but only rows i and i+1 are read.
                xn = x + 1000 / steps
                ' f_max is a row index, a multiple of 4, so start_line takes the column of the
                ' stored peak when the loop reaches it.
                If f_max = i Then start_line = x
                'DBm1
                If x - 1000 / steps <= marker And x + 1000 / steps >= marker Then
                    ' A point is taken for marker 1 when it lies within one full step of the
                    ' marker column, so two neighbouring points can qualify and the later one
                    ' wins. In MATH mode column 7 is read here before this frame rewrites it
                    ' below. Example: bytes 200 and 1 give 456 × 0.191187 − 87.139634 ≈ 0.04 dB.
                    m1 = mult * ((d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634 - dbmax)
                    mdbm1 = (d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634
                End If
                'DBm2
                If x - 1000 / steps <= marker1 And x + 1000 / steps >= marker1 Then
                    m2 = mult * ((d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634 - dbmax)
                    mdbm2 = (d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634
                End If
                '----
                msolid1 = New SolidBrush(Form8.PictureBox2.BackColor)
                ' Seven brushes are created for every point from the Form8 colour boxes and all
                ' are disposed at the end of the iteration.
                msolid2 = New SolidBrush(Form8.PictureBox3.BackColor)
                msolid3 = New SolidBrush(Form8.PictureBox4.BackColor)
                msolid4 = New SolidBrush(Form8.PictureBox5.BackColor)
                msolid5 = New SolidBrush(Form8.PictureBox6.BackColor)
                msolid6 = New SolidBrush(Form8.PictureBox8.BackColor)
                msolid7 = New SolidBrush(Form8.PictureBox9.BackColor)
                'TRACE 5 
                trace5(ti).X = x
                ' Column 5 holds the loaded spectrum. It is converted like every other trace: raw
                ' value, then dB, then row through mult.
                trace5(ti).Y = mult * ((d(i, 5) + d(i + 1, 5) * 256) * 0.191187 - 87.139634 - dbmax)
                If del_spectrum = False And CheckBox1.Checked = True Then
                    ' A rectangle 1 pixel wide and 4000 pixels tall, starting at the trace point,
                    ' fills the area under the curve down past the bitmap's bottom edge. CheckBox1
                    ' turns this fill on for all traces.
                    grafico.FillRectangle(msolid6, trace5(ti).X, trace5(ti).Y, 1, 4000)
                End If
                'TRACE 3
                trace3(ti).X = x
                trace3(ti).Y = mult * ((d(i, 3) + d(i + 1, 3) * 256) * 0.191187 - 87.139634 - dbmax)
                ' A gray button hides its trace here and in the curve drawing below, but its
                ' points are still computed, so the math operands and exports stay filled.
                If Button28.BackColor <> Color.Gray And CheckBox1.Checked Then
                    grafico.FillRectangle(msolid3, trace3(ti).X, trace3(ti).Y, 1, 4000)
                End If
                'TRACE 4
                trace4(ti).X = x
                trace4(ti).Y = mult * ((d(i, 4) + d(i + 1, 4) * 256) * 0.191187 - 87.139634 - dbmax)
                If Button31.BackColor <> Color.Gray And CheckBox1.Checked Then
                    grafico.FillRectangle(msolid4, trace4(ti).X, trace4(ti).Y, 1, 4000)
                End If
                'TRACE 1
                trace1(ti).X = x
                trace1(ti).Y = mult * ((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634 - dbmax)
                If Button21.BackColor <> Color.Gray And CheckBox1.Checked Then
                    grafico.FillRectangle(msolid1, trace1(ti).X, trace1(ti).Y, 1, 4000)
                End If
                'TRACE 2
                trace2(ti).X = x
                trace2(ti).Y = mult * ((d(i, 2) + d(i + 1, 2) * 256) * 0.191187 - 87.139634 - dbmax)
                If Button22.BackColor <> Color.Gray And CheckBox1.Checked Then
                    grafico.FillRectangle(msolid2, trace2(ti).X, trace2(ti).Y, 1, 4000)
                End If
                '---------------------
                'Compute trace7 = trace1or2or3or4 +/- trace7or8or9 then low it down.
                'If trace3 is checked then save it and low it down.
                'Minimum signal becomes 0. Every db equals 3.75 pixels.
                'So, for example: if trace7 is - 1dB lower than trace 3 is =
                'The real position of the points to be draw is:
                '550 (is the baseline) - (trace3 pixel -(3.75 * (trace3-trace7)).
                '--------------------
                If Button92.BackColor = Color.LightGray And Form6.CheckBox1.Checked = False Then 'compute and draw trace math only if is on 
                    ' The math branch runs only when Button92 is light gray and the SWR option on
                    ' Form6 is off. Operand names build the caption, such as "LIVE - MEM".
                    Dim operand1_name As String = ""
                    Dim operand2_name As String = ""
                    Dim math_operator As String = ""
                    'First Operand
                    Dim operand1 As Single
                    ' Operands 1 to 4 come from pixel rows and are converted back to dB below. If
                    ' no radio button is checked the operand stays 0 before that conversion.
                    If Form6.RadioButton1.Checked Then
                        operand1 = trace1(ti).Y : operand1_name = "LIVE"
                    End If
                    If Form6.RadioButton2.Checked Then
                        operand1 = trace2(ti).Y : operand1_name = "MIN"
                    End If
                    If Form6.RadioButton3.Checked Then
                        operand1 = trace3(ti).Y : operand1_name = "MAX"
                    End If
                    If Form6.RadioButton4.Checked Then
                        operand1 = trace4(ti).Y : operand1_name = "AVG"
                    End If
                    ' The conversion inverts the dB-to-row mapping. MEM and a typed constant are
                    ' already in dB, so they are assigned after this line and replace the
                    ' converted value rather than being converted themselves.
                    operand1 = operand1 / mult + dbmax 'set the trace in dB
                    If Form6.RadioButton5.Checked Then operand1 = trace7(ti, 2) : operand1_name = "MEM"
                    If Form6.RadioButton6.Checked Then
                        operand1 = Val(Form6.TextBox1.Text)
                        operand1_name = Form6.TextBox1.Text & "dB"
                    End If

                    'Second Operand
                    Dim operand2 As Single
                    If Form6.RadioButton9.Checked Then
                        operand2 = trace1(ti).Y : operand2_name = "LIVE"
                    End If
                    If Form6.RadioButton10.Checked Then
                        operand2 = trace2(ti).Y : operand2_name = "MIN"
                    End If
                    If Form6.RadioButton11.Checked Then
                        operand2 = trace3(ti).Y : operand2_name = "MAX"
                    End If
                    If Form6.RadioButton12.Checked Then
                        operand2 = trace4(ti).Y : operand2_name = "AVG"
                    End If
                    operand2 = operand2 / mult + dbmax 'set the trace in dB
                    If Form6.RadioButton13.Checked Then operand2 = trace7(ti, 2) : operand2_name = "MEM"
                    If Form6.RadioButton14.Checked Then
                        operand2 = Val(Form6.TextBox2.Text)
                        operand2_name = Form6.TextBox2.Text & "dB"
                    End If

                    ' The result in dB is mapped back to a row. Example: LIVE −30 minus MEM −40
                    ' gives 10 dB, which with mult −5 and dbmax 0 is row −50, above the top. If no
                    ' operator is checked, trace6 keeps its zeroed point.
                    If Form6.RadioButton7.Checked Then
                        trace6(ti).X = x
                        trace6(ti).Y = mult * (operand1 - operand2 - dbmax)
                        math_operator = " - "
                    ElseIf Form6.RadioButton8.Checked Then
                        trace6(ti).X = x
                        trace6(ti).Y = mult * (operand1 + operand2 - dbmax)
                        math_operator = " + "
                    ElseIf Form6.RadioButton15.Checked Then
                        trace6(ti).X = x
                        trace6(ti).Y = mult * (operand1 * operand2 - dbmax)
                        math_operator = " * "
                    ElseIf Form6.RadioButton16.Checked Then
                        trace6(ti).X = x
                        trace6(ti).Y = mult * (operand1 / operand2 - dbmax)
                        math_operator = " / "
                    End If
                    ' The caption is redrawn at the same spot on every point, so the last operator
                    ' and operand names win.
                    grafico.DrawString(operand1_name & math_operator & operand2_name, _
                              New Font("Tahoma", 10), _
                              Brushes.White, _
                              New Point(110, 10))

                    If CheckBox1.Checked Then
                        grafico.FillRectangle(msolid5, trace6(ti).X, trace6(ti).Y, 1, 4000)
                    End If

                    'channel markers draw
                    For cm = 0 To 9 Step 1
                        ' Markers swr_marker(0..9) snap to the first point within half a step and
                        ' then report frequency and dB there. Frequency is start + x × span/1000;
                        ' for example, start 100, stop 200 and x 250 give 125.000 MHz.
                        If swr_marker(cm) > 0 And Math.Abs(swr_marker(cm) - x) <= 1000 / steps / 2 Then
                            swr_marker(cm) = x
                            grafico.DrawString(Format(Val(TextBox1.Text) + (x * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)), "0.000") & " MHz", New Font("Tahoma", 8), Brushes.Red, New Point(x + 6, trace6(ti).Y - 30))
                            grafico.DrawString(Format(trace6(ti).Y / mult + dbmax, "0.0") & " dB", New Font("Tahoma", 8), Brushes.Red, New Point(x + 6, trace6(ti).Y - 20))
                            grafico.DrawArc(cor_vermelho, x - 4, trace6(ti).Y - 4, 8, 8, 0, 360)
                        End If
                    Next

                End If

                ' The SWR branch uses MEM (trace7 column 2) as the reference and LIVE as the
                ' measured trace.
                If Button92.BackColor = Color.LightGray And Form6.CheckBox1.Checked Then 'compute and draw trace SWR only if is on 
                    Dim return_loss, swr_points, swr As Single
                    return_loss = 0
                    ' Return loss is the absolute gap in dB between reference and LIVE, rounded to
                    ' 0.1 dB. For example, a gap of 20.04 dB gives 20.0 dB.
                    return_loss = Int(Math.Abs(trace7(ti, 2) - (trace1(ti).Y / mult + dbmax)) * 10 + 0.5) / 10
                    ' A zero return loss would make 1 − 10^0 zero in the SWR denominator, so it is
                    ' nudged to 0.0001.
                    If return_loss = 0 Then return_loss = 0.0001
                    trace6(ti).X = x
                    'recover trace7 value (reference value) and download the trace one
                    If Form6.RadioButton17.Checked Then
                        ' SWR = (1 + ρ)/(1 − ρ) with ρ = 10^(−RL/20). RadioButton17 plots 100 rows
                        ' per SWR unit from row 550, and otherwise the scale is 10 rows per unit.
                        ' Example: RL 20 dB gives ρ 0.1 and SWR 1.222, so row 427.8, or 537.8 on
                        ' the coarser scale.
                        trace6(ti).Y = 550 - 100 * ((1 + 10 ^ (-return_loss / 20)) / (1 - 10 ^ (-return_loss / 20)))
                    Else
                        trace6(ti).Y = 550 - 10 * ((1 + 10 ^ (-return_loss / 20)) / (1 - 10 ^ (-return_loss / 20)))
                    End If

                    If Form6.CheckBox2.Checked Then 'impedance measure
                        If Form6.RadioButton20.Checked Then
                            ' Impedance is SWR × Z0 − Z0 with Z0 of 75 or 50, plotted 2 rows per
                            ' ohm up from row 500. Example: SWR 1.222 at 75 gives 16.7 ohm, so row
                            ' 466.7.
                            trace6(ti).Y = 500 - 2 * (((1 + 10 ^ (-return_loss / 20)) / (1 - 10 ^ (-return_loss / 20))) * 75 - 75)
                        Else
                            trace6(ti).Y = 500 - 2 * (((1 + 10 ^ (-return_loss / 20)) / (1 - 10 ^ (-return_loss / 20))) * 50 - 50)
                        End If
                        grafico.DrawString("Impedance Measurement", _
                                 New Font("Tahoma", 10), _
                                 Brushes.White, _
                                 New Point(110, 10))
                    Else
                        grafico.DrawString("SWR Measurement", _
                                 New Font("Tahoma", 10), _
                                 Brushes.White, _
                                 New Point(110, 10))
                    End If

                    ' The point is kept on screen between rows 1 and 499 before it is filled or
                    ' labelled.
                    If trace6(ti).Y <= 1 Then trace6(ti).Y = 1
                    If trace6(ti).Y >= 500 Then trace6(ti).Y = 499

                    If CheckBox1.Checked Then
                        grafico.FillRectangle(Brushes.LightGray, trace6(ti).X, trace6(ti).Y, 1, 4000)
                    End If

                    swr = trace6(ti).Y
                    If swr < 0 Then swr = 5

                    For cm = 0 To 9 Step 1
                        If swr_marker(cm) > 0 And Math.Abs(swr_marker(cm) - x) <= 1000 / steps / 2 Then
                            swr_marker(cm) = x
                            If Form6.CheckBox2.Checked Then
                                grafico.DrawString(Format(Val(TextBox1.Text) + (x * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)), "0.000") & " MHz", New Font("Tahoma", 8), Brushes.Red, New Point(x + 6, trace6(ti).Y - 30))
                                If Form6.RadioButton20.Checked Then
                                    grafico.DrawString(Format(((1 + 10 ^ (-return_loss / 20)) / (1 - 10 ^ (-return_loss / 20))) * 75 - 75, "0.0") & " Ohm", New Font("Tahoma", 8), Brushes.Red, New Point(x + 6, trace6(ti).Y - 20))
                                Else
                                    grafico.DrawString(Format(((1 + 10 ^ (-return_loss / 20)) / (1 - 10 ^ (-return_loss / 20))) * 50 - 50, "0.0") & " Ohm", New Font("Tahoma", 8), Brushes.Red, New Point(x + 6, trace6(ti).Y - 20))
                                End If
                                grafico.DrawArc(cor_vermelho, x - 4, trace6(ti).Y - 4, 8, 8, 0, 360)
                            Else
                                grafico.DrawString(Format(Val(TextBox1.Text) + (x * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)), "0.000") & " MHz", New Font("Tahoma", 8), Brushes.Red, New Point(x + 6, trace6(ti).Y - 30))
                                grafico.DrawString(Format((1 + 10 ^ (-return_loss / 20)) / (1 - 10 ^ (-return_loss / 20)), "0.0") & " SWR", New Font("Tahoma", 8), Brushes.Red, New Point(x + 6, trace6(ti).Y - 20))
                                grafico.DrawArc(cor_vermelho, x - 4, trace6(ti).Y - 4, 8, 8, 0, 360)
                            End If
                        End If
                    Next

                End If
                '------------- TRACE MATH AND TRACE SWR --------------

                'Save the next value for the waterfall
                Dim save_waterfall As Single
                ' This stores this point's trace6 value into column 7 of d for the waterfall. If
                ' neither branch above ran, the point is still the zeroed one from the ReDim,
                ' which converts back to dbmax.
                save_waterfall = trace6(ti).Y
                ' This inverts the dB formula back to a raw value. Example: row 100 with mult −5
                ' and dbmax 0 is −20 dB, giving (−20 + 87.139634)/0.191187 ≈ 351.17.
                save_waterfall = (save_waterfall / mult + dbmax + 87.139634) / 0.191187
                ' The raw value is split into a high and a low part: 351.17 gives high 1 and a low
                ' remainder of about 95.17, which matches the low/high layout the rest of the code
                ' reads.
                d(i + 1, 7) = Int(save_waterfall / 256)
                d(i, 7) = save_waterfall Mod 256

                'Compute channel power
                If trace_selected = 7 Then
                    ' The raw peak of column 7 is searched after this point's value was just
                    ' written. f_max records the peak's row for the bandwidth levels.
                    If d(i, trace_selected) + d(i + 1, trace_selected) * 256 < math_min Then
                        math_min = d(i, trace_selected) + d(i + 1, trace_selected) * 256
                    End If
                    If d(i, trace_selected) + d(i + 1, trace_selected) * 256 > math_max Then
                        math_max = d(i, trace_selected) + d(i + 1, trace_selected) * 256
                        f_max = i
                    End If
                End If

                'SAVE TRACE
                If save_trace = 1 Then
                    ' save_trace chooses the source: 1 to 4 copy columns 1 to 4 of d in dB, and 6
                    ' copies the math trace in dB. It is cleared after the loop, so a capture
                    ' happens in one frame only.
                    trace7(ti, 1) = x
                    trace7(ti, 2) = (d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634
                ElseIf save_trace = 2 Then
                    trace7(ti, 1) = x
                    trace7(ti, 2) = (d(i, 2) + d(i + 1, 2) * 256) * 0.191187 - 87.139634
                ElseIf save_trace = 3 Then
                    trace7(ti, 1) = x
                    trace7(ti, 2) = (d(i, 3) + d(i + 1, 3) * 256) * 0.191187 - 87.139634
                ElseIf save_trace = 4 Then
                    trace7(ti, 1) = x
                    trace7(ti, 2) = (d(i, 4) + d(i + 1, 4) * 256) * 0.191187 - 87.139634
                ElseIf save_trace = 6 Then 'save the math trace
                    trace7(ti, 1) = x
                    trace7(ti, 2) = trace6(ti).Y / mult + dbmax
                End If

                'draw reference level 
                trace8(ti).X = x
                ' The reference curve is the stored MEM dB mapped onto the current scale, so it
                ' follows later changes to dbmax and dbmin. It is shaded only when one of Buttons
                ' 93 and 95 to 98 is orange.
                trace8(ti).Y = mult * (trace7(ti, 2) - dbmax)
                If CheckBox1.Checked And (Button93.BackColor = Color.Orange _
                Or Button95.BackColor = Color.Orange _
                Or Button96.BackColor = Color.Orange _
                Or Button97.BackColor = Color.Orange _
                Or Button98.BackColor = Color.Orange) Then
                    grafico.FillRectangle(msolid7, trace8(ti).X, trace8(ti).Y, 1, 4000)
                End If
                '--------------------
                If CheckBox6.Checked Then
                    ' The detection level is (treshold + maxline) scaled by the TextBox75
                    ' percentage. Levels are compared as dB − dbmax, and the line is drawn at
                    ' level × mult.
                    tresh_trans = (treshold + maxline) * Val(TextBox75.Text) / 100
                    grafico.DrawLine(cor_laranja, 0, tresh_trans * mult, 1000, tresh_trans * mult)
                    ' Only the first point above the level opens a region. Later points above it
                    ' leave transponder_start unchanged until a point drops below.
                    If (d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634 - dbmax > tresh_trans Then
                        If transponder_detection = False Then
                            transponder_start = x
                            transponder_detection = True
                        End If
                    End If
                    If (d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634 - dbmax < tresh_trans Then
                        If transponder_detection Then
                            transponder_stop = x
                            transponder_detection = False
                            ' A region counts only when its width in MHz is greater than
                            ' TextBox76. Example: span 100 to 600 MHz is 0.5 MHz per pixel, so
                            ' columns 200 to 260 are 30 MHz wide with centre column 230.
                            If (transponder_stop - transponder_start) * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000) > Val(TextBox76.Text) Then
                                transponder(trans_count) = transponder_start + (transponder_stop - transponder_start) / 2
                                'Chack if the transponder is a Satellite signal
                                Dim satellite_signal_found As Boolean = False
                                If satellite_id >= 0 Then
                                    Dim satellite_signal As Integer = 0
                                    ' The centre is turned into whole MHz (start + column ×
                                    ' span/1000, truncated) without the TextBox7 offset; the label
                                    ' below adds that offset.
                                    satellite_signal = Int(Val(TextBox1.Text) + transponder(trans_count) * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000))
                                    ' Matching needs row 0 of the chosen satellite's list to be
                                    ' non-empty. It then checks rows 1 to 150, and any entry
                                    ' within ±sensitivity counts. For example, an entry of 215
                                    ' with sensitivity 2 accepts 213 to 217.
                                    If Not transponder_list(0, satellite_id) = "" Then
                                        For cs As Integer = 1 To 150 Step 1
                                            If Not transponder_list(cs, satellite_id) = "" Then
                                                If Val(transponder_list(cs, satellite_id)) - sensitivity <= satellite_signal And satellite_signal <= Val(transponder_list(cs, satellite_id)) + sensitivity Then satellite_signal_found = True
                                            End If
                                        Next
                                    End If
                                End If
                                Dim sfmt As New StringFormat
                                sfmt.FormatFlags = StringFormatFlags.DirectionVertical
                                ' The label colour shows the match result, green for a listed
                                ' frequency and red otherwise. The text is turned to run
                                ' vertically by the StringFormat.
                                If satellite_signal_found Then
                                    grafico.DrawLine(cor_laranja, transponder(trans_count), 0, transponder(trans_count), tresh_trans * mult)
                                    grafico.DrawString(Format(Val(TextBox1.Text) + Val(TextBox7.Text) + (transponder(trans_count) * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)), "0.000") & " MHz", New Font("Tahoma", 8), Brushes.LightGreen, New Point(transponder(trans_count), 5), sfmt)
                                Else
                                    grafico.DrawLine(cor_laranja, transponder(trans_count), 0, transponder(trans_count), tresh_trans * mult)
                                    grafico.DrawString(Format(Val(TextBox1.Text) + Val(TextBox7.Text) + (transponder(trans_count) * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)), "0.000") & " MHz", New Font("Tahoma", 8), Brushes.Red, New Point(transponder(trans_count), 5), sfmt)
                                End If

                                trans_count += 1
                            End If
                        End If
                    End If
                End If
                'check if there is a frequency's peak 
                If trigger_active Then
                    ' The trigger always tests LIVE (trace1), whatever trace is selected. red()
                    ' and blue() hold limit rows indexed by pixel column.
                    start_freq = Val(TextBox1.Text)
                    stop_freq = Val(TextBox2.Text)
                    ' A smaller row means a higher level, so a point above both limit curves is a
                    ' MAX alarm and one below both is a MIN alarm. A point between the curves
                    ' changes nothing.
                    If trace1(ti).Y < red(x) And trace1(ti).Y < blue(x) Then
                        Label85.BackColor = Color.Blue
                        Label85.Text = "ALARM: MAX"
                        If Not Val(TextBox7.Text) = 0 Then
                            ' Every offending point adds its own log line. alarm_message keeps
                            ' only the last one, and commas in the frequency text become dots.
                            ListBox2.Items.Add(DateTime.Now.ToString & " - MAX Treshold Alarm at:" & Replace(Format(Math.Abs((x * ((stop_freq - start_freq) / 1000)) + start_freq + Val(TextBox7.Text)), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm")
                            alarm_message = DateTime.Now.ToString & " - MAX Treshold Alarm at:" & Replace(Format(Math.Abs((x * ((stop_freq - start_freq) / 1000)) + start_freq + Val(TextBox7.Text)), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm"
                            alarm = True
                        Else
                            ListBox2.Items.Add(DateTime.Now.ToString & " - MAX Treshold Alarm at:" & Replace(Format(((x * ((stop_freq - start_freq) / 1000)) + start_freq), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm")
                            alarm_message = DateTime.Now.ToString & " - MAX Treshold Alarm at:" & Replace(Format(Math.Abs((x * ((stop_freq - start_freq) / 1000)) + start_freq + Val(TextBox7.Text)), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm"
                            alarm = True
                        End If
                        ' Selecting the newest item keeps the alarm log scrolled to the end.
                        ListBox2.SelectedIndex = ListBox2.Items.Count - 1
                    ElseIf trace1(ti).Y > red(x) And trace1(ti).Y > blue(x) Then
                        Label85.BackColor = Color.Red
                        Label85.Text = "ALARM: MIN"
                        If Not Val(TextBox7.Text) = 0 Then
                            ListBox2.Items.Add(DateTime.Now.ToString & " - MIN Treshold Alarm at:" & Replace(Format(Math.Abs((x * ((stop_freq - start_freq) / 1000)) + start_freq + Val(TextBox7.Text)), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm")
                            alarm_message = DateTime.Now.ToString & " - MIN Treshold Alarm at:" & Replace(Format(Math.Abs((x * ((stop_freq - start_freq) / 1000)) + start_freq + Val(TextBox7.Text)), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm"
                            alarm = True
                        Else
                            ListBox2.Items.Add(DateTime.Now.ToString & " - MIN Treshold Alarm at:" & Replace(Format(((x * ((stop_freq - start_freq) / 1000)) + start_freq), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm")
                            alarm_message = DateTime.Now.ToString & " - MIN Treshold Alarm at:" & Replace(Format(Math.Abs((x * ((stop_freq - start_freq) / 1000)) + start_freq + Val(TextBox7.Text)), "00000.000"), ",", ".") & " MHz - " & Format((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634, ".0") & " dBm"
                            alarm = True
                        End If
                        ListBox2.SelectedIndex = ListBox2.Items.Count - 1
                    End If
                End If
                'chack
                If CheckBox9.Checked Or CheckBox10.Checked Or CheckBox11.Checked Then
                    ' The blue 0 dB reference line at maxline is drawn for every point whenever
                    ' any bandwidth level is enabled.
                    grafico.DrawLine(cor_azul, 0, maxline * mult, 1000, maxline * mult)
                    grafico.DrawString(TextBox66.Text & "dB", New Font("Tahoma", 10), Brushes.Blue, New Point(900, maxline * mult))
                End If
                'line -3dB on Main Line 0dB
                If CheckBox9.Checked Then
                    ' The yellow line is drawn 3 dB below maxline, but the edge tests below
                    ' compare against the level at row f_max.
                    grafico.DrawLine(cor_amarelo, 0, (maxline - 3) * mult, 1000, (maxline - 3) * mult)
                    'find the scend column if the signal is more near than 3dB
                    If (d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634 > (d(f_max, trace_selected) + d(f_max + 1, trace_selected) * 256) * 0.191187 - 87.139634 - 3 And f3_passed = False Then
                        f3_passed = True
                        grafico.DrawLine(cor_amarelo, x, 0, x, 500)
                        save_x1 = x
                    End If
                    ' The right edge is the first later point below peak − 3 dB that lies more
                    ' than TextBox82 MHz from the left edge, which stops a one-point dip from
                    ' closing the band.
                    If (d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634 < (d(f_max, trace_selected) + d(f_max + 1, trace_selected) * 256) * 0.191187 - 87.139634 - 3 And Val(TextBox1.Text) + (x * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)) - (Val(TextBox1.Text) + (save_x1 * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000))) > Val(TextBox82.Text) And f3_passed_2 = False And f3_passed Then
                        f3_passed_2 = True
                        grafico.DrawLine(cor_amarelo, x, 0, x, 500)
                        save_x2 = x
                        ' The band width in MHz is (save_x2 − save_x1) × span/1000. For example,
                        ' columns 300 to 380 over a 100 MHz span give 8.000.
                        TextBox79.Text = Format(Val(TextBox1.Text) + (save_x2 * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)) - (Val(TextBox1.Text) + (save_x1 * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000))), "0.000")
                        grafico.DrawString("-3 dB", New Font("Tahoma", 10), Brushes.Yellow, New Point(100, (maxline - 3) * mult))
                        grafico.DrawString(Str(Val(TextBox66.Text) - 3) & "dB", New Font("Tahoma", 10), Brushes.Yellow, New Point(900, (maxline - 3) * mult))
                        grafico.DrawString(TextBox79.Text & "MHz", New Font("Tahoma", 10), Brushes.Yellow, New Point(800, (maxline - 3) * mult))
                    End If
                End If
                ' The −6 dB and −60 dB levels repeat the −3 dB logic but share save_x1 and
                ' save_x2. With more than one level enabled, the later block overwrites the edges.
                If CheckBox10.Checked Then
                    grafico.DrawLine(cor_laranja, 0, (maxline - 6) * mult, 1000, (maxline - 6) * mult)
                    'find the scend column if the signal is more near than 6dB
                    If (d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634 > (d(f_max, trace_selected) + d(f_max + 1, trace_selected) * 256) * 0.191187 - 87.139634 - 6 And f6_passed = False Then
                        f6_passed = True
                        grafico.DrawLine(cor_laranja, x, 0, x, 500)
                        save_x1 = x
                    End If
                    If (d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634 < (d(f_max, trace_selected) + d(f_max + 1, trace_selected) * 256) * 0.191187 - 87.139634 - 6 And Val(TextBox1.Text) + (x * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)) - (Val(TextBox1.Text) + (save_x1 * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000))) > Val(TextBox82.Text) And f6_passed_2 = False And f6_passed Then
                        f6_passed_2 = True
                        grafico.DrawLine(cor_laranja, x, 0, x, 500)
                        save_x2 = x
                        TextBox80.Text = Format(Val(TextBox1.Text) + (save_x2 * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)) - (Val(TextBox1.Text) + (save_x1 * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000))), "0.000")
                        grafico.DrawString("-6 dB", New Font("Tahoma", 10), Brushes.Orange, New Point(100, (maxline - 6) * mult))
                        grafico.DrawString(Str(Val(TextBox66.Text) - 6) & "dB", New Font("Tahoma", 10), Brushes.Orange, New Point(900, (maxline - 6) * mult))
                        grafico.DrawString(TextBox80.Text & "MHz", New Font("Tahoma", 10), Brushes.Orange, New Point(800, (maxline - 6) * mult))
                    End If
                End If
                If CheckBox11.Checked Then
                    grafico.DrawLine(cor_vermelho, 0, (maxline - 60) * mult, 1000, (maxline - 60) * mult)
                    'find the scend column if the signal is more near than 60dB
                    If (d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634 > (d(f_max, trace_selected) + d(f_max + 1, trace_selected) * 256) * 0.191187 - 87.139634 - 60 And f60_passed = False Then
                        f60_passed = True
                        grafico.DrawLine(cor_vermelho, x, 0, x, 500)
                        save_x1 = x
                    End If
                    If (d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634 < (d(f_max, trace_selected) + d(f_max + 1, trace_selected) * 256) * 0.191187 - 87.139634 - 60 And Val(TextBox1.Text) + (x * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)) - (Val(TextBox1.Text) + (save_x1 * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000))) > Val(TextBox82.Text) And f60_passed_2 = False And f60_passed Then
                        f60_passed_2 = True
                        grafico.DrawLine(cor_vermelho, x, 0, x, 500)
                        save_x2 = x
                        TextBox81.Text = Format(Val(TextBox1.Text) + (save_x2 * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)) - (Val(TextBox1.Text) + (save_x1 * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000))), "0.000")
                        grafico.DrawString("-60 dB", New Font("Tahoma", 10), Brushes.Red, New Point(100, (maxline - 60) * mult))
                        grafico.DrawString(Str(Val(TextBox66.Text) - 60) & "dB", New Font("Tahoma", 10), Brushes.Red, New Point(900, (maxline - 60) * mult))
                        grafico.DrawString(TextBox81.Text & "MHz", New Font("Tahoma", 10), Brushes.Red, New Point(800, (maxline - 60) * mult))
                    End If
                End If
                ' A point lies between a found left edge and a right edge not yet found. Such
                ' points are painted purple on the selected trace and added to the channel power
                ' sum.
                If Not save_x1 = 0 And save_x2 = 0 Then 'reference band for channel power markers
                    If trace_selected = 1 Then grafico.FillRectangle(Brushes.Purple, trace1(ti).X, trace1(ti).Y, 1, 4000)
                    If trace_selected = 2 Then grafico.FillRectangle(Brushes.Purple, trace2(ti).X, trace2(ti).Y, 1, 4000)
                    If trace_selected = 3 Then grafico.FillRectangle(Brushes.Purple, trace3(ti).X, trace3(ti).Y, 1, 4000)
                    If trace_selected = 4 Then grafico.FillRectangle(Brushes.Purple, trace4(ti).X, trace4(ti).Y, 1, 4000)
                    If trace_selected = 7 Then grafico.FillRectangle(Brushes.Purple, trace6(ti).X, trace6(ti).Y, 1, 4000)
                    'channel power
                    point_dbm = (d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634
                    ' Power is summed in milliwatts. For example, −10 and −20 dBm add 0.1 + 0.01 =
                    ' 0.11 mW over 2 points.
                    total_mW = total_mW + (10 ^ (point_dbm / 10))
                    channel_points = channel_points + 1
                End If

                ' Once the right edge is found, channel_points stops growing because the test
                ' above needs save_x2 = 0. The figure below is then recomputed on every remaining
                ' point with the same inputs.
                If Not save_x2 = 0 Then


                    If CheckBox11.Checked And CheckBox10.Checked = False And CheckBox9.Checked = False Then
                        ' Channel power is 10·log10(width / TextBox24 × mean mW). Example: width
                        ' 8, TextBox24 4 and a mean of 0.055 mW give 10·log10(0.11) ≈ −9.6 dB. It
                        ' is shown only when exactly one level is enabled.
                        channel_power = 10 * Math.Log10(Val(TextBox81.Text) / Val(TextBox24.Text) * (1 / channel_points) * total_mW)
                        grafico.DrawString("Channel Power @-60dB: " & Format(channel_power, "0.0") & "dB", New Font("Tahoma", 10), Brushes.Red, New Point(800, 460))
                    End If
                    If CheckBox11.Checked = False And CheckBox10.Checked And CheckBox9.Checked = False Then
                        channel_power = 10 * Math.Log10(Val(TextBox80.Text) / Val(TextBox24.Text) * (1 / channel_points) * total_mW)
                        grafico.DrawString("Channel Power @-6dB: " & Format(channel_power, "0.0") & "dB", New Font("Tahoma", 10), Brushes.Red, New Point(800, 460))
                    End If
                    If CheckBox11.Checked = False And CheckBox10.Checked = False And CheckBox9.Checked Then
                        channel_power = 10 * Math.Log10(Val(TextBox79.Text) / Val(TextBox24.Text) * (1 / channel_points) * total_mW)
                        grafico.DrawString("Channel Power @-3dB: " & Format(channel_power, "0.0") & "dB", New Font("Tahoma", 10), Brushes.Red, New Point(800, 460))
                    End If

                End If

                ' All seven per-point brushes are released here before the next iteration creates
                ' new ones.
                msolid1.Dispose() : msolid2.Dispose() : msolid3.Dispose() : msolid4.Dispose() : msolid5.Dispose() : msolid6.Dispose() : msolid7.Dispose()
                x = x + 1000 / steps
                ti += 1
                ' The loop stops at whichever comes first: steps points or the ComboBox8 count. If
                ' steps is smaller, the remaining array points stay at (0,0) and are still passed
                ' to DrawCurve.
                If ti >= Val(ComboBox8.Text) Then
                    Exit For
                End If
            Next
            ' A capture request is consumed once, so later frames leave trace7 as captured.
            save_trace = 0 'se save_trace ha individuato un tracciato lo salva e rimane uguale a zero dal secondo passaggio su

            'Save transponder
            If save_transponder Then
                ' The flag is cleared before the dialog opens. One line is written per transponder
                ' found in this frame, as its centre frequency plus the TextBox7 offset.
                save_transponder = False
                Dim transponder_dialog As New SaveFileDialog()
                Dim FileToSaveAs3 As String = ""
                transponder_dialog.DefaultExt = "*.txt"
                transponder_dialog.Filter = "Text documents (.txt)|*.txt"
                transponder_dialog.ShowDialog()
                FileToSaveAs3 = transponder_dialog.FileName
                If FileToSaveAs3 <> "" Then
                    Dim objWriter3 As New StreamWriter(FileToSaveAs3)
                    For tran = 0 To trans_count - 1 Step 1
                        objWriter3.WriteLine(Format(Val(TextBox1.Text) + Val(TextBox7.Text) + (transponder(tran) * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)), "0.000") & " MHz")
                    Next
                    objWriter3.Close()
                End If
            End If
            '-------
            If trigger_active Then
                'draw trigger
                For a = 0 To 998
                    ' Each limit curve is joined column by column from 0 to 999, so red and blue
                    ' must each hold at least 1000 entries.
                    grafico.DrawLine(cor_vermelho, a, red(a), a + 1, red(a + 1))
                    grafico.DrawLine(cor_azul, a, blue(a), a + 1, blue(a + 1))
                Next
            End If
            'draw vertical reticle
            Dim mypen As New Pen(Form8.PictureBox7.BackColor)
            mypen.DashStyle = Drawing2D.DashStyle.Dash
            start_freq = Val(TextBox1.Text)
            stop_freq = Val(TextBox2.Text)
            ' The grid step is a tenth of the span, truncated to 0.01 MHz. For example, start 100
            ' and stop 233.333 give 13.33, and the labels run 100, 113.33 and so on, plus the
            ' TextBox7 offset.
            decade_freq = Int(((stop_freq - start_freq) / 10) * 100) / 100
            For a = 0 To 9
                grafico.DrawLine(mypen, 100 * a, 0, 100 * a, 500)
                If CheckBox2.Checked Then
                    ' CheckBox2 chooses small labels with three decimals (commas become dots) or
                    ' larger labels rounded to whole MHz.
                    grafico.DrawString(Replace(Format(Math.Abs(Int(((Val(TextBox7.Text) + start_freq + decade_freq * a) * 1000) + 0.5) / 1000), ".000###"), ",", ".") & "MHz", New Font("Tahoma", 8), Brushes.DarkGray, New Point(100 * a, 480))
                Else
                    grafico.DrawString(Str(Math.Abs(Int(Val(TextBox7.Text) + start_freq + decade_freq * a + 0.5))) & "MHz", New Font("Tahoma", 12), Brushes.DarkGray, New Point(100 * a - 2, 480))
                End If
            Next
            'draw horizonal reticle
            If Not Button92.BackColor = Color.LightGray Or Form6.CheckBox1.Checked = False Then
                ' The dB grid is drawn unless SWR mode is on, because the SWR and impedance scales
                ' use their own rows below.
                Dim db_start As Integer = dbmin
                Dim db_stop As Integer = dbmax
                ' The step is a tenth of the dB range as an integer. For example, dbmin −100 and
                ' dbmax 0 give a step of 10 and 11 lines.
                Dim db_decade As Integer = (dbmax - dbmin) / 10
                For k = db_start To db_stop Step db_decade
                    grafico.DrawLine(mypen, 0, (k - dbmax) * mult, 1000, (k - dbmax) * mult)
                    If CheckBox2.Checked Then
                        grafico.DrawString(Str(k) & "dB", New Font("Tahoma", 8), Brushes.DarkGray, New Point(10, (k - dbmax) * mult))
                    Else
                        grafico.DrawString(Str(k) & "dB", New Font("Tahoma", 12), Brushes.DarkGray, New Point(10, (k - dbmax) * mult))
                    End If
                Next
            End If

            If Button92.BackColor = Color.LightGray And Form6.CheckBox1.Checked Then
                Dim scale_value As Single = 0
                If Form6.CheckBox2.Checked Then
                    ' The impedance labels rise 25 ohm per 50 rows from 0 at row 500, which
                    ' matches the 2 rows per ohm used for plotting.
                    For k = 0 To 500 Step 50
                        grafico.DrawString(Format(scale_value, "0") & " Ohm", New Font("Tahoma", 8), Brushes.Gray, New Point(950, 500 - k))
                        grafico.DrawLine(mypen, 0, k, 1000, k)
                        scale_value = scale_value + 25
                    Next
                Else
                    ' The SWR labels start at 0 on row 550, one grid step below the bottom. They
                    ' rise 0.5 per 50 rows (100 rows per unit) or 5 per 50 rows (10 rows per
                    ' unit), matching the two plot scales.
                    For k = -50 To 450 Step 50
                        If Form6.RadioButton17.Checked Then
                            grafico.DrawString(Format(scale_value, "0.00") & " SWR", New Font("Tahoma", 8), Brushes.Gray, New Point(950, 500 - k))
                            scale_value += 0.5
                        Else
                            grafico.DrawString(Format(scale_value, "0.00") & " SWR", New Font("Tahoma", 8), Brushes.Gray, New Point(950, 500 - k))
                            scale_value += 5
                        End If

                        grafico.DrawLine(mypen, 0, k, 1000, k)
                    Next
                End If
            End If

            grafico.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            If del_spectrum = False Or save_trace = 70 Then
                Dim mypen5 As New Pen(Form8.PictureBox8.BackColor)
                ' The pen width shrinks as the point count grows: 100 points give Int(7.5 + 0.5) =
                ' 8 pixels, and 1000 points give 1 pixel.
                mypen5.Width = Int(750 / Val(ComboBox8.Text) + 0.5)
                grafico.DrawCurve(mypen5, trace5, 1)
            End If
            If Not Button21.BackColor = Color.Gray Then
                Dim mypen1 = New Pen(Form8.PictureBox2.BackColor)
                mypen1.Width = Int(750 / Val(ComboBox8.Text) + 0.5)
                grafico.DrawCurve(mypen1, trace1, 1)
            End If
            If Not Button22.BackColor = Color.Gray Then
                Dim mypen2 = New Pen(Form8.PictureBox3.BackColor)
                mypen2.Width = Int(750 / Val(ComboBox8.Text) + 0.5)
                grafico.DrawCurve(mypen2, trace2, 1)
            End If
            If Not Button28.BackColor = Color.Gray Then
                Dim mypen3 = New Pen(Form8.PictureBox4.BackColor)
                mypen3.Width = Int(750 / Val(ComboBox8.Text) + 0.5)
                grafico.DrawCurve(mypen3, trace3, 1)
            End If
            If Not Button31.BackColor = Color.Gray Then
                Dim mypen4 = New Pen(Form8.PictureBox5.BackColor)
                mypen4.Width = Int(750 / Val(ComboBox8.Text) + 0.5)
                grafico.DrawCurve(mypen4, trace4, 1)
            End If
            If Not Button92.BackColor = Color.Gray Then
                Dim mypen6 = New Pen(Form8.PictureBox6.BackColor)
                mypen6.Width = Int(750 / Val(ComboBox8.Text) + 0.5)
                grafico.DrawCurve(mypen6, trace6, 1)
            End If
            If Not Button93.BackColor = Color.Gray Or Not Button95.BackColor = Color.Gray Or Not Button96.BackColor = Color.Gray Or Not Button97.BackColor = Color.Gray Or Not Button98.BackColor = Color.Gray Then
                Dim mypen7 = New Pen(Form8.PictureBox9.BackColor)
                mypen7.Width = Int(750 / Val(ComboBox8.Text) + 0.5)
                grafico.DrawCurve(mypen7, trace8, 1)
            End If

            ' The marker readouts use the values found in the loop. If no point matched a marker
            ' this frame, m1/m2 and mdbm1/mdbm2 keep their earlier values.
            grafico.DrawString("1", New Font("Tahoma", 11), Brushes.Red, New Point(marker - 5, m1 - 25))
            TextBox21.Text = Replace(Format(mdbm1, "#0.0"), ",", ".")
            grafico.DrawArc(cor_vermelho, marker - 4, m1 - 4, 8, 8, 0, 360)
            grafico.DrawString("2", New Font("Tahoma", 11), Brushes.Orange, New Point(marker1 - 5, m2 - 25))
            TextBox9.Text = Replace(Format(mdbm2, "#0.0"), ",", ".")
            grafico.DrawArc(cor_laranja, marker1 - 4, m2 - 4, 8, 8, 0, 360)
            ' The delta is computed from the rounded text of both boxes, so it is marker 2 minus
            ' marker 1 in steps of 0.1 dB.
            TextBox3.Text = Replace(Format(Val(TextBox9.Text) - Val(TextBox21.Text), "#0.0"), ",", ".")

            'alarm on screen
            If trigger_active And alarm Then
                ' Both file paths are relative to the working directory. alarm_message holds the last
                ' alarm line of this draw.
                My.Computer.Audio.Play("alarm.wav", AudioPlayMode.Background)
                ' With CheckBox5 on, the current bitmap is saved and the mail is sent with the
                ' last alarm line of this draw. This happens on every frame that has an alarm.
                If CheckBox5.Checked Then
                    bmp.Save("alarm.png", System.Drawing.Imaging.ImageFormat.Png)
                    send_alarm_mail(alarm_message)
                End If
            End If
            ' The names file holds lines of "frequency,name". Val reads the leading number, and
            ' the name is the text after the first comma.
            If CheckBox13.Checked Then 'draw satellite name
                Dim sfmt As New StringFormat
                sfmt.FormatFlags = StringFormatFlags.DirectionVertical
                Dim mystr As String
                Dim mystr2 As String
                Dim mynum As Single
                If File.Exists("transponder names.txt") Then
                    Dim objReader3 As New StreamReader("transponder names.txt")
                    Do While Not objReader3.EndOfStream
                        mystr = objReader3.ReadLine()
                        mynum = Val(mystr)
                        mystr2 = Mid(mystr, InStr(mystr, ",") + 1)
                        If mynum > start_freq And mynum < stop_freq Then
                            ' A name is drawn only when its frequency lies strictly inside the
                            ' span, at column (f − start)/span × 1000. For example, 150 in a 100
                            ' to 200 span lands at column 500.
                            grafico.DrawLine(cor_vermelho, ((mynum - start_freq) / (stop_freq - start_freq)) * 1000, 0, ((mynum - start_freq) / (stop_freq - start_freq)) * 1000, 500)
                            grafico.DrawString(mystr2, New Font("Tahoma", 8), Brushes.LightGreen, New Point(((mynum - start_freq) / (stop_freq - start_freq)) * 1000, 5), sfmt)
                        End If
                    Loop
                    objReader3.Close()
                End If
            End If
            'LOG Marker
            If log_marker1 Then
                ' Each frame appends four lines to the log file while logging is on: marker 1 dB,
                ' TextBox69, TextBox70 and a separator.
                Dim objWriter1 As New StreamWriter(LogFileToSaveAs, True)
                objWriter1.WriteLine(mdbm1)
                objWriter1.WriteLine(TextBox69.Text)
                objWriter1.WriteLine(TextBox70.Text)
                objWriter1.WriteLine("---")
                objWriter1.Close()
            End If
            'Draw lines
            If CheckBox3.Checked = True Then
                ' CheckBox3 shows the threshold, minimum and maximum lines at their dB values
                ' mapped through mult.
                grafico.DrawLine(cor_verde, 0, treshold * mult, 1000, treshold * mult)
                grafico.DrawLine(cor_vermelho, 0, minline * mult, 1000, minline * mult)
                grafico.DrawLine(cor_azul, 0, maxline * mult, 1000, maxline * mult)
            End If
            'Send transponder name if checked
            If CheckBox7.Checked Then
                ' satellite_found is drawn as it stands; this method never changes it.
                grafico.DrawString(satellite_found, New Font("Tahoma", 14), Brushes.White, New Point(300, 380))
            End If

            ' The bitmap is shown only after every overlay has been drawn, so the frame appears
            ' complete.
            PictureBox1.Image = bmp
            'Draw length in meter of one channel
            If (CheckBox14.Checked) Then
                ' The result is half of c / f, scaled by TextBox83 percent, with TextBox6 in MHz.
                ' Example: 100 MHz and 66 give 2.998 × 0.66 / 2 = 0.989.
                Label108.Text = Format(((299792458 / (Val(TextBox6.Text) * 1000000)) * (Val(TextBox83.Text) / 100)) / 2, "0.000")
            End If

        Else
            'full waterfall screen
            grafico2.Clear(Color.Black)
            Dim k As Single
            ' The waterfall view uses 100 rows for the full dB range, so the same dB sits five
            ' times nearer the top than in normal mode.
            Dim mult As Single = -100 / (dbmax - dbmin)
            x = 0
            ReDim trace1(Val(ComboBox8.Text) - 1)
            ReDim trace2(Val(ComboBox8.Text) - 1)
            ReDim trace3(Val(ComboBox8.Text) - 1)
            ReDim trace4(Val(ComboBox8.Text) - 1)
            Dim ti As Integer = 0
            For i = 0 To steps * 4 - 4 Step 4
                ' The loop walks d as the normal branch does. It computes only the visible traces
                ' 1 to 4 and does no math, SWR, detection, alarm or waterfall write-back.
                xn = x + 1000 / steps
                'DBm1
                If x - 1000 / steps <= marker And x + 1000 / steps >= marker Then
                    m1 = mult * ((d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634 - dbmax)
                    mdbm1 = (d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634
                End If
                'DBm2
                If x - 1000 / steps <= marker1 And x + 1000 / steps >= marker1 Then
                    m2 = mult * ((d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634 - dbmax)
                    mdbm2 = (d(i, trace_selected) + d(i + 1, trace_selected) * 256) * 0.191187 - 87.139634
                End If
                '----
                If Not Button28.BackColor = Color.Gray Then
                    ' Hidden traces are skipped entirely here, so their arrays stay at zeroed
                    ' points for an export made in this mode.
                    trace3(ti).X = x
                    trace3(ti).Y = mult * ((d(i, 3) + d(i + 1, 3) * 256) * 0.191187 - 87.139634 - dbmax)
                    If CheckBox1.Checked Then
                        grafico2.FillRectangle(Brushes.Blue, trace3(ti).X, trace3(ti).Y, 1, 4000)
                    End If
                End If
                If Not Button31.BackColor = Color.Gray Then
                    trace4(ti).X = x
                    trace4(ti).Y = mult * ((d(i, 4) + d(i + 1, 4) * 256) * 0.191187 - 87.139634 - dbmax)
                    If CheckBox1.Checked Then
                        grafico2.FillRectangle(Brushes.Cyan, trace4(ti).X, trace4(ti).Y, 1, 4000)
                    End If
                End If
                If Not Button21.BackColor = Color.Gray Then
                    trace1(ti).X = x
                    trace1(ti).Y = mult * ((d(i, 1) + d(i + 1, 1) * 256) * 0.191187 - 87.139634 - dbmax)
                    If CheckBox1.Checked Then
                        grafico2.FillRectangle(Brushes.Green, trace1(ti).X, trace1(ti).Y, 1, 4000)
                    End If
                End If
                If Not Button22.BackColor = Color.Gray Then
                    trace2(ti).X = x
                    trace2(ti).Y = mult * ((d(i, 2) + d(i + 1, 2) * 256) * 0.191187 - 87.139634 - dbmax)
                    If CheckBox1.Checked Then
                        grafico2.FillRectangle(Brushes.Red, trace2(ti).X, trace2(ti).Y, 1, 4000)
                    End If
                End If

                x = x + 1000 / steps
                ti += 1
                If ti >= Val(ComboBox8.Text) Then
                    Exit For
                End If
            Next

            grafico2.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            If Not Button21.BackColor = Color.Gray Then
                grafico2.DrawCurve(Pens.Green, trace1, 1)
            End If
            If Not Button22.BackColor = Color.Gray Then
                grafico2.DrawCurve(Pens.Red, trace2, 1)
            End If
            If Not Button28.BackColor = Color.Gray Then
                grafico2.DrawCurve(Pens.Blue, trace3, 1)
            End If
            If Not Button31.BackColor = Color.Gray Then
                grafico2.DrawCurve(Pens.Cyan, trace4, 1)
            End If

            grafico2.DrawString("1", New Font("Tahoma", 11), Brushes.Red, New Point(marker - 5, m1 - 25))
            TextBox21.Text = Replace(Format(mdbm1, "#0.0"), ",", ".")
            grafico2.DrawArc(cor_vermelho, marker - 4, m1 - 4, 8, 8, 0, 360)
            grafico2.DrawString("2", New Font("Tahoma", 11), Brushes.Orange, New Point(marker1 - 5, m2 - 25))
            TextBox9.Text = Replace(Format(mdbm2, "#0.0"), ",", ".")
            grafico2.DrawArc(cor_laranja, marker1 - 4, m2 - 4, 8, 8, 0, 360)
            TextBox3.Text = Replace(Format(Val(TextBox9.Text) - Val(TextBox21.Text), "#0.0"), ",", ".")
            ' Marker readouts are updated just as in normal mode, and the frame is shown in the
            ' second PictureBox.
            PictureBox2.Image = bmp2

            'LOG Marker
            If log_marker1 Then
                Dim objWriter1 As New StreamWriter(LogFileToSaveAs, True)
                objWriter1.WriteLine(mdbm1)
                objWriter1.WriteLine(TextBox69.Text)
                objWriter1.WriteLine(TextBox70.Text)
                objWriter1.WriteLine("---")
                objWriter1.Close()
            End If
        End If
        'EXPORT TRACE
        If export_trace Then
            ' Form7 picks the trace and separator. The flag is cleared only after it closes, and
            ' any pending transponder save is dropped.
            Form7.ShowDialog()
            export_trace = False
            save_transponder = False
            Dim export_dialog As New SaveFileDialog()
            Dim FileToSaveAs4 As String = ""
            export_dialog.DefaultExt = "*.csv"
            export_dialog.Filter = "Text documents (.csv)|*.csv"
            export_dialog.ShowDialog()
            FileToSaveAs4 = export_dialog.FileName
            ' Rows are turned back into dB with the scale the frame drew with: 500 pixels, or 100 in
            ' the full-screen waterfall.
            Dim mult1 As Single = IIf(waterfall_full_screen, -100, -500) / (dbmax - dbmin)
            Dim separators As String
            ' RadioButton10 selects comma-separated columns; otherwise semicolons are used.
            If Form7.RadioButton10.Checked = True Then
                separators = ","
            Else
                separators = ";"
            End If
            If Form7.RadioButton1.Checked = True And FileToSaveAs4 <> "" Then
                Dim objWriter4 As New System.IO.StreamWriter(FileToSaveAs4)
                objWriter4.WriteLine("WELNEFEN Simple Spectrum Analyser - Exported LIVE Trace on " & Now)
                objWriter4.WriteLine("Frequency" & separators & "dBm")
                ' Each row gives frequency as start + X × span/1000, without the TextBox7 offset,
                ' and dB recovered from the pixel row through mult1.
                For f As Integer = 0 To trace1.Count - 1
                    objWriter4.WriteLine(Str((trace1(f).X * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)) + Val(TextBox1.Text)) & separators & Str(trace1(f).Y / mult1 + dbmax))
                Next
                objWriter4.Close()
            ElseIf Form7.RadioButton2.Checked = True And FileToSaveAs4 <> "" Then
                Dim objWriter4 As New System.IO.StreamWriter(FileToSaveAs4)
                objWriter4.WriteLine("WELNEFEN Simple Spectrum Analyser - Exported MIN Trace on " & Now)
                objWriter4.WriteLine("Frequency" & separators & "dBm")
                For f As Integer = 0 To trace2.Count - 1
                    objWriter4.WriteLine(Str((trace2(f).X * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)) + Val(TextBox1.Text)) & separators & Str((trace2(f).Y / mult1) + dbmax))
                Next
                objWriter4.Close()
            ElseIf Form7.RadioButton3.Checked = True And FileToSaveAs4 <> "" Then
                Dim objWriter4 As New System.IO.StreamWriter(FileToSaveAs4)
                objWriter4.WriteLine("WELNEFEN Simple Spectrum Analyser - Exported MAX Trace on " & Now)
                objWriter4.WriteLine("Frequency" & separators & "dBm")
                For f As Integer = 0 To trace3.Count - 1
                    objWriter4.WriteLine(Str((trace3(f).X * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)) + Val(TextBox1.Text)) & separators & Str(trace3(f).Y / mult1 + dbmax))
                Next
                objWriter4.Close()
            ElseIf Form7.RadioButton4.Checked = True And FileToSaveAs4 <> "" Then
                Dim objWriter4 As New System.IO.StreamWriter(FileToSaveAs4)
                objWriter4.WriteLine("WELNEFEN Simple Spectrum Analyser - Exported AVG Trace on " & Now)
                objWriter4.WriteLine("Frequency" & separators & "dBm")
                For f As Integer = 0 To trace4.Count - 1
                    objWriter4.WriteLine(Str((trace4(f).X * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)) + Val(TextBox1.Text)) & separators & Str(trace4(f).Y / mult1 + dbmax))
                Next
                objWriter4.Close()
            ElseIf Form7.RadioButton5.Checked = True And FileToSaveAs4 <> "" Then
                If Form6.CheckBox1.Checked = False Then
                    Dim objWriter4 As New System.IO.StreamWriter(FileToSaveAs4)
                    objWriter4.WriteLine("WELNEFEN Simple Spectrum Analyser - Exported MATH Trace on " & Now)
                    objWriter4.WriteLine("Frequency" & separators & "dBm")
                    For f As Integer = 0 To trace6.Count - 1
                        objWriter4.WriteLine(Str((trace6(f).X * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)) + Val(TextBox1.Text)) & separators & Str(trace6(f).Y / mult1 + dbmax))
                    Next
                    objWriter4.Close()
                Else
                    Dim objWriter4 As New System.IO.StreamWriter(FileToSaveAs4)
                    ' In SWR mode the header and second column switch to Ohm or SWR, and each row
                    ' undoes the matching plot scale instead of the dB mapping.
                    objWriter4.WriteLine("WELNEFEN Simple Spectrum Analyser - Exported " & IIf(Form6.CheckBox2.Checked, "Impedance", "SWR") & " Trace on " & Now)
                    objWriter4.WriteLine("Frequency" & separators & IIf(Form6.CheckBox2.Checked, "Ohm", "SWR"))
                    For f As Integer = 0 To trace6.Count - 1
                        If Form6.CheckBox2.Checked Then
                            ' This inverts the impedance plot, 2 pixels per ohm up from row 500.
                            objWriter4.WriteLine(Str((trace6(f).X * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)) + Val(TextBox1.Text)) & separators & Str((500 - trace6(f).Y) / 2))
                        ElseIf Form6.RadioButton17.Checked Then
                            ' This undoes the 100-rows-per-unit SWR scale: row 427.8 exports as
                            ' (550 − 427.8)/100 = 1.222.
                            objWriter4.WriteLine(Str((trace6(f).X * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)) + Val(TextBox1.Text)) & separators & Str((550 - trace6(f).Y) / 100))
                        Else
                            ' This undoes the 10-rows-per-unit SWR scale, so the clamp to row 499
                            ' caps the exported value at 5.1.
                            objWriter4.WriteLine(Str((trace6(f).X * ((Val(TextBox2.Text) - Val(TextBox1.Text)) / 1000)) + Val(TextBox1.Text)) & separators & Str((550 - trace6(f).Y) / 10))
                        End If
                    Next
                    objWriter4.Close()
                End If
            End If
        End If
' The normal path falls through this label too, so both a finished frame and a failed one end
' here.
drawspectrum_ERR:
        ' save_trace is cleared on every path that passes the error-handler setup, so a capture
        ' request never lasts beyond one frame, even when drawing fails.
        save_trace = 0
    End Sub
End Class
