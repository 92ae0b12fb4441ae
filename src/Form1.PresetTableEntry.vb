' Click handlers that let the user enter values for a set of text boxes through the modal Form3
' dialog. Each handler shows Form3 and reads the answer from Form3.Label1, where the text "CANCEL"
' means no change. Any other answer tagged " MHz", " KHz" or " Hz" is scaled to megahertz. The
' frequency boxes accept the result only inside the inclusive min_freq..max_freq range and store
' it with three decimals and a period separator. TextBox46 uses the same dialog path with a fixed
' range of -50000 to 50000, keeps the unformatted number, and shows Form3.Button15 only while its
' own dialog is open.
Option Strict Off
Imports System.Math
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub TextBox14_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox14.MouseClick
        ' ShowDialog blocks until Form3 closes, so Label1 is read only after the user has
        ' finished; the answer is whatever Form3 left in Label1 when it closed.
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        ' st2 starts as the box's current text, so a reply carrying none of the three unit tags
        ' leaves the old value to be range-checked and rewritten in the standard format.
        Dim st2 As String = TextBox14.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                ' Val reads only the leading number and stops at the space before the unit, and
                ' Trim removes the leading space that Str puts before non-negative numbers; Str
                ' and Val both use a period as decimal separator, so this string does not depend
                ' on the culture.
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    ' Kilohertz divided by 1000 gives megahertz, e.g. "7100 KHz" becomes 7.1.
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        ' Hertz divided by 1000000, e.g. "14074000 Hz" becomes 14.074.
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            ' Both bounds are inclusive, and a value outside them leaves the box unchanged; Val
            ' gives 0 for text without a leading number, so such a reply passes only if 0 lies
            ' within the range.
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                ' Format uses the current culture and may emit a comma as decimal separator, so
                ' Replace forces a period to match what Val expects when the text is read back;
                ' ".000" always gives three decimals, e.g. 7.1 is stored as "7.100".
                TextBox14.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same entry, conversion and range rule as TextBox14_MouseClick, for the first preset's start
    ''' and end boxes and the second preset's end box.
    ''' </summary>
    Private Sub TextBox11_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox11.MouseClick, TextBox12.MouseClick, TextBox13.MouseClick
        ' sender is whichever of the three boxes was clicked; with Option Strict Off the Object
        ' converts to TextBox implicitly, which succeeds because every event this method handles
        ' comes from a TextBox.
        Dim box As TextBox = sender
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = box.Text
        ' On CANCEL nothing below runs and the clicked box keeps its text.
        If st1 <> "CANCEL" Then
            ' The ElseIf chain behaves like the nested Ifs of the other handlers: the first unit
            ' tag found decides the divisor, and a reply with no tag falls through with st2 still
            ' holding the box's own text.
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            ElseIf InStr(st1, " KHz") > 0 Then
                st2 = Trim(Str(Val(st1) / 1000))
            ElseIf InStr(st1, " Hz") > 0 Then
                st2 = Trim(Str(Val(st1) / 1000000))
            End If
            ' Only the clicked box is written, so one click never changes the other two boxes
            ' handled here.
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                box.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same dialog, unit scaling and min_freq..max_freq check as TextBox14_MouseClick, applied to
    ''' TextBox30.
    ''' </summary>
    Private Sub TextBox30_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox30.MouseClick
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = TextBox30.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                TextBox30.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical entry path for TextBox31: a reply is converted to megahertz and stored with three
    ''' decimals only when it lies within min_freq..max_freq.
    ''' </summary>
    Private Sub TextBox31_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox31.MouseClick
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = TextBox31.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                TextBox31.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical entry path for TextBox27; an out-of-range or cancelled reply leaves its text as it
    ''' was.
    ''' </summary>
    Private Sub TextBox27_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox27.MouseClick
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = TextBox27.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                TextBox27.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical entry path for TextBox28, with the same comma-to-period formatting of the stored
    ''' value.
    ''' </summary>
    Private Sub TextBox28_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox28.MouseClick
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = TextBox28.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                TextBox28.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical entry path for TextBox37; untagged replies reformat the box's existing value if it
    ''' is within range.
    ''' </summary>
    Private Sub TextBox37_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox37.MouseClick
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = TextBox37.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                TextBox37.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical entry path for TextBox36, scaling KHz by 1/1000 and Hz by 1/1000000 before the
    ''' range check.
    ''' </summary>
    Private Sub TextBox36_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox36.MouseClick
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = TextBox36.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                TextBox36.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical entry path for TextBox34, using the same shared min_freq and max_freq bounds as
    ''' every other frequency box here.
    ''' </summary>
    Private Sub TextBox34_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox34.MouseClick
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = TextBox34.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                TextBox34.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical entry path for TextBox33; the dialog result is read from Form3.Label1 after
    ''' ShowDialog returns.
    ''' </summary>
    Private Sub TextBox33_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox33.MouseClick
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = TextBox33.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                TextBox33.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical entry path for TextBox57, storing three decimals with a period separator.
    ''' </summary>
    Private Sub TextBox57_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox57.MouseClick
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = TextBox57.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                TextBox57.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical entry path for TextBox56; "CANCEL" leaves it unchanged.
    ''' </summary>
    Private Sub TextBox56_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox56.MouseClick
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = TextBox56.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                TextBox56.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical entry path for TextBox54, with the inclusive min_freq..max_freq check.
    ''' </summary>
    Private Sub TextBox54_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox54.MouseClick
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = TextBox54.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                TextBox54.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical entry path for TextBox53, converting the reply to megahertz first.
    ''' </summary>
    Private Sub TextBox53_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox53.MouseClick
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = TextBox53.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                TextBox53.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical entry path for TextBox51; a rejected value is dropped without any message.
    ''' </summary>
    Private Sub TextBox51_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox51.MouseClick
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = TextBox51.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                TextBox51.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Identical entry path for TextBox50, the last of the frequency boxes handled in this file.
    ''' </summary>
    Private Sub TextBox50_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox50.MouseClick
        Form3.ShowDialog()
        Dim st1 As String = Form3.Label1.Text
        Dim st2 As String = TextBox50.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                st2 = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    st2 = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        st2 = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
            If Val(st2) >= min_freq And Val(st2) <= max_freq Then
                TextBox50.Text = Replace(Format(Val(st2), ".000"), ",", ".")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Entry for TextBox46, which accepts a number from -50000 to 50000 instead of a frequency
    ''' bounded by min_freq and max_freq.
    ''' </summary>
    Private Sub TextBox46_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox46.MouseClick
        ' Button15 is made visible only for this dialog and hidden again at the end, so the
        ' dialogs opened from the other boxes appear without it.
        Form3.Button15.Visible = True
        Form3.ShowDialog()
        ' The previous text is saved before the reply is applied, because here the box is written
        ' first and checked afterwards.
        Dim st As String = TextBox46.Text
        Dim st1 As String = Form3.Label1.Text
        If st1 <> "CANCEL" Then
            If InStr(st1, " MHz") > 0 Then
                ' Unlike the frequency handlers, the scaled value goes straight into the box
                ' without three-decimal formatting, e.g. "1500 KHz" becomes "1.5".
                TextBox46.Text = Trim(Str(Val(st1)))
            Else
                If InStr(st1, " KHz") > 0 Then
                    TextBox46.Text = Trim(Str(Val(st1) / 1000))
                Else
                    If InStr(st1, " Hz") > 0 Then
                        TextBox46.Text = Trim(Str(Val(st1) / 1000000))
                    End If
                End If
            End If
        End If
        ' The check runs after the CANCEL test as well, so on cancel it restores st, which is the
        ' unchanged text, while a new value outside ±50000 is undone by putting the saved text
        ' back.
        If Val(TextBox46.Text) < -50000 Or Val(TextBox46.Text) > 50000 Then
            TextBox46.Text = st
        End If
        ' Hiding Button15 here restores the dialog's normal look for the next ShowDialog from any
        ' other box.
        Form3.Button15.Visible = False
    End Sub
End Class
