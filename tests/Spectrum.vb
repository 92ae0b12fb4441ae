Imports System.Reflection

''' <summary>Sweeps, the pictures the spectrum window shows, and the pointer on them.</summary>
Public Module Spectrum

    ''' <summary>Runs the live sweep (START) for the given time, then presses STOP.</summary>
    Public Sub Sweep(ByVal f As TorveTix.Form1, ByVal milliseconds As Integer)
        ClickAfter(milliseconds, f.Button1)
        f.Button1.PerformClick()
    End Sub

    ''' <summary>A copy of what the picture box shows once the next frames are drawn.</summary>
    Public Function Picture(ByVal box As PictureBox) As Bitmap
        Pump(400)
        Return New Bitmap(box.Image)
    End Function

    ''' <summary>The rows of columns x-2..x+2 whose pixel is near the colour.</summary>
    Public Function RowsIn(ByVal picture As Bitmap, ByVal x As Integer, ByVal colour As Color) As List(Of Integer)
        Dim rows As New List(Of Integer)
        For y = 0 To picture.Height - 1
            For c = Math.Max(0, x - 2) To Math.Min(picture.Width - 1, x + 2)
                Dim p = picture.GetPixel(c, y)
                If Math.Abs(CInt(p.R) - colour.R) + Math.Abs(CInt(p.G) - colour.G) + Math.Abs(CInt(p.B) - colour.B) < 60 Then
                    rows.Add(y)
                    Exit For
                End If
            Next
        Next
        Return rows
    End Function

    ''' <summary>Raises a pointer event (MouseMove, MouseClick, ...) on the control at a position.</summary>
    Public Sub Mouse(ByVal target As Control, ByVal happening As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        GetType(Control).GetMethod("On" & happening, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ''' <summary>Clicks the spectrum at column x as a person would: the pointer moves there, then clicks.</summary>
    Public Sub ClickSpectrum(ByVal f As TorveTix.Form1, ByVal button As MouseButtons, ByVal x As Integer)
        Mouse(f.PictureBox1, "MouseMove", MouseButtons.None, x, 200)
        Mouse(f.PictureBox1, "MouseClick", button, x, 200)
    End Sub
End Module
