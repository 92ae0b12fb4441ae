' Handlers for the reflectometer part of Form1 that compute and pick the v/c percentage shown in
' TextBox83, keep a text file of named cable v/c values, apply presets to TextBox1, TextBox2 and
' TextBox7, and take typed numbers through the modal Form5. Each line in the v/c file holds a
' 20-character name, a semicolon and the percent, and readers parse the number after the first
' semicolon with Val. A preset pick and Button104 both clear the same columns of array d, reset
' marker, marker1 and avg, then call update_center_frequency. Form5 returns its result in Label1,
' and the text CANCEL means no value was entered.
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Security.Permissions
Imports Sound
Imports System.Media
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Drawing.Drawing2D
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub ListBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox3.SelectedIndexChanged

        Dim s As String
        s = ListBox1.GetItemText(ListBox3.SelectedItem)
        ' Only the text after the first semicolon is parsed, so an item ending ";66%" gives 66. An
        ' item without a semicolon makes InStr return 0, and the whole string is then parsed
        ' instead.
        TextBox83.Text = Trim(Str(Val(Mid(s, InStr(s, ";") + 1))))

    End Sub

    Private Sub Button102_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button102.Click

        ' Val returns 0 for text that is not a number, so such input skips everything through the
        ' cable_length > 0 check.
        Dim s As String = InputBox("Enter the length Of your cable In meter", "Calculation Of v/c")
        ' The comma is turned into a dot because Val only reads a dot as the decimal separator.
        s = Replace(s, ",", ".")
        Dim cable_length As Single
        cable_length = Val(s)

        Dim vc_percent As Single
        vc_percent = 0

        If cable_length > 0 Then
            ' Twice the cable length times TextBox6 scaled by 1e6 is divided by light speed in m/s
            ' and turned into a percent. For example, 10 m with TextBox6 = 10 gives 2e8 /
            ' 299792458 * 100 = 66.71, which Int truncates to 66.
            vc_percent = Int(2 * cable_length * (Val(TextBox6.Text) * 1000000) / 299792458 * 100)

            If (vc_percent < 1) Or (vc_percent > 100) Then
                MsgBox("The calculated v/c ratio Is invalid. Please confirm the cable length And Set Marker 1 And Marker 2 correctly!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            MsgBox("The v/c ratio Of your cable Is" + Str(vc_percent) + "%")

            TextBox83.Text = Trim(Str(vc_percent))

            ' The cable database is only offered when the file already exists, and this code never
            ' creates it.
            If File.Exists("Reflectometer VoP.ini") Then

                Dim a As Integer
                a = MsgBox("Do you want To add this v/c To the cable database?", MsgBoxStyle.YesNo)

                If (a = vbYes) Then

                    ' The file is opened for appending before the name is asked for, so an empty
                    ' name closes it with nothing written.
                    Dim sw As New StreamWriter("Reflectometer VoP.ini", True)

                    Dim s1 As String = InputBox("Please insert the name Of this cable type", "Add v/c To database")

                    If Len(s1) = 0 Then
                        sw.Close()
                        Exit Sub
                    End If

                    ' Names are cut or space-padded to exactly 20 characters so every semicolon
                    ' sits in the same column, e.g. "RG58" plus 16 spaces, then ";66%".
                    If Len(s1) > 20 Then
                        s1 = VB.Left(s1, 20)
                    End If

                    While Len(s1) < 20
                        s1 = s1 + " "
                    End While

                    s1 = s1 + ";" + Trim(Str(vc_percent)) + "%"


                    sw.WriteLine(s1)
                    sw.Close()

                    ListBox3.Items.Clear()

                    Dim sr As New StreamReader("Reflectometer VoP.ini")

                    Dim s2 As String = ""
                    ' The first line is read and dropped, so it never appears in ListBox3. The
                    ' second line also sets TextBox83 in the same way as a list pick.
                    s2 = sr.ReadLine
                    s2 = sr.ReadLine

                    TextBox83.Text = Trim(Str(Val(Mid(s2, InStr(s2, ";") + 1))))

                    ListBox3.Items.Add(s2)

                    Do Until sr.EndOfStream = True
                        ListBox3.Items.Add(sr.ReadLine)
                    Loop
                    sr.Close()

                End If

            End If
        End If


    End Sub

    Private Sub Button105_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button105.Click

        GroupBox9.Visible = False
        GroupBox24.Visible = True

    End Sub

    Private Sub Button106_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button106.Click

        GroupBox9.Visible = True
        GroupBox24.Visible = False

    End Sub

    Private Sub ListBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox4.SelectedIndexChanged

        Dim s As String
        s = ListBox4.GetItemText(ListBox4.SelectedItem)
        Dim i As Integer

        ' All 256 rows are scanned with no early exit, so if names repeat, the last match decides
        ' the values.
        For i = 0 To 255
            If s = presets(i, 0) Then
                TextBox1.Text = Val(presets(i, 1))
                TextBox2.Text = Val(presets(i, 2))
                TextBox7.Text = Val(presets(i, 3))
                ' The difference between TextBox2 and TextBox1 is divided by ComboBox8, so 1, 11
                ' and 500 give "0.020". The comma swap keeps a dot under cultures that format
                ' decimals with a comma.
                TextBox24.Text = Replace(Format(((Val(TextBox2.Text) - Val(TextBox1.Text)) / Val(ComboBox8.Text)), "0.000"), ",", ".")

                marker = 0
                marker1 = 1000

                Dim x As Integer

                ' Rows 1 to 4000 of d are reset, with column 2 set to 255 and columns 1, 3 and 4
                ' set to 0.
                For x = 1 To 4000
                    d(x, 1) = 0
                    d(x, 2) = 255
                    d(x, 3) = 0
                    d(x, 4) = 0
                Next

                avg = 1

                update_center_frequency()
            End If

        Next

    End Sub


    Private Sub Button104_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button104.Click
        If Val(TextBox7.Text) < 0 Then

            ' In both branches TextBox1 receives the lower of TextBox4 and TextBox5. When the
            ' values are in the other order the range is left unchanged, but the reset below still
            ' runs.
            If Val(TextBox4.Text) >= Val(TextBox5.Text) Then
                TextBox1.Text = TextBox5.Text
                TextBox2.Text = TextBox4.Text
            End If

        Else

            If Val(TextBox5.Text) >= Val(TextBox4.Text) Then
                TextBox1.Text = TextBox4.Text
                TextBox2.Text = TextBox5.Text
            End If

        End If
        TextBox24.Text = Replace(Format(((Val(TextBox2.Text) - Val(TextBox1.Text)) / Val(ComboBox8.Text)), "0.000"), ",", ".")

        marker = 0
        marker1 = 1000

        Dim x As Integer

        For x = 1 To 4000
            d(x, 1) = 0
            d(x, 2) = 255
            d(x, 3) = 0
            d(x, 4) = 0
        Next

        avg = 1

        update_center_frequency()
    End Sub

    Private Sub TextBox83_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TextBox83.MouseClick

        My.Forms.Form5.ShowDialog()

        Dim s As String
        s = My.Forms.Form5.Label1.Text

        ' Val returns 0 for non-numeric text, so such text passes the 0 to 100 check and is
        ' stored.
        If s = "CANCEL" Then
        Else
            If (Val(s) >= 0) And (Val(s) <= 100) Then TextBox83.Text = s
        End If

    End Sub

    ''' <summary>
    ''' Treshold % of the transponder recognition, taken within 0 to 100 like TextBox83.
    ''' </summary>
    Private Sub TextBox75_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TextBox75.MouseClick

        My.Forms.Form5.ShowDialog()

        Dim s As String
        s = My.Forms.Form5.Label1.Text

        ' This applies the same CANCEL test and 0 to 100 range as TextBox83, in one condition.
        If s <> "CANCEL" And (Val(s) >= 0) And (Val(s) <= 100) Then TextBox75.Text = s

    End Sub

    ''' <summary>
    ''' The minimum symbol rates for C and Ku. Their SAVE button (Button72) checks the range.
    ''' </summary>
    Private Sub TextBox77_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TextBox77.MouseClick, TextBox78.MouseClick

        My.Forms.Form5.ShowDialog()

        ' Both boxes share this handler through sender, and any text other than CANCEL is stored
        ' unchecked.
        If My.Forms.Form5.Label1.Text <> "CANCEL" Then CType(sender, TextBox).Text = My.Forms.Form5.Label1.Text

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only on an explicit dispose, and the base class is disposed
            ' even if that throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
