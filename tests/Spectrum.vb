Imports System.Reflection

''' <summary>Sweeps, the pictures the spectrum window shows, and the pointer on them.</summary>
Public Module Spectrum

    ''' <summary>
    ''' Runs the live sweep (START), then presses STOP after the given time, or earlier once
    ''' <paramref name="until"/> holds.
    ''' </summary>
    Public Sub Sweep(ByVal f As TorveTix.Form1, ByVal milliseconds As Integer, Optional ByVal until As Func(Of Boolean) = Nothing)
        Dim deadline = DateTime.Now.AddMilliseconds(milliseconds)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               If DateTime.Now < deadline AndAlso (until Is Nothing OrElse Not until()) Then Exit Sub
                               t.Stop()
                               t.Dispose()
                               f.Button1.PerformClick()
                           End Sub
        t.Start()
        f.Button1.PerformClick()
    End Sub

    ''' <summary>The colour of the LIVE trace.</summary>
    Public ReadOnly Property LiveColour As Color
        Get
            Return TorveTix.My.MyProject.Forms.Form8.PictureBox2.BackColor
        End Get
    End Property

    ''' <summary>
    ''' Starts the program with the board, lets <paramref name="before"/> set what the test needs,
    ''' sets the range 430-440 MHz and sweeps as <see cref="Sweep"/> does.
    ''' </summary>
    Public Function SweepFrom430To440(ByVal board As Board, ByVal milliseconds As Integer, Optional ByVal before As Action(Of TorveTix.Form1) = Nothing, Optional ByVal until As Func(Of Boolean) = Nothing) As TorveTix.Form1
        Dim f = StartWithBoard(board)
        OnUi(Sub()
                 If before IsNot Nothing Then before(f)
                 f.TextBox1.Text = "430"
                 f.TextBox2.Text = "440"
                 Sweep(f, milliseconds, until)
             End Sub)
        Return f
    End Function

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

    ''' <summary>Types the path into the next file dialog and presses its Save or Open button.</summary>
    Public Sub AnswerFileDialog(ByVal path As String)
        WhenDialogShown(Sub(dialog)
                            CType(FileDialogField(dialog, "fileNameComboBox"), ComboBox).Text = path
                            CType(FileDialogField(dialog, "openSaveButton"), Button).PerformClick()
                        End Sub)
    End Sub

    ''' <summary>Clicks the spectrum at column x as a person would: the pointer moves there, then clicks.</summary>
    Public Sub ClickSpectrum(ByVal f As TorveTix.Form1, ByVal button As MouseButtons, ByVal x As Integer)
        Mouse(f.PictureBox1, "MouseMove", MouseButtons.None, x, 200)
        Mouse(f.PictureBox1, "MouseClick", button, x, 200)
    End Sub

    ''' <summary>Presses NEXT on the Spectrum tab until the measurement panel shows.</summary>
    Public Sub ShowPanel(ByVal f As TorveTix.Form1, ByVal panel As GroupBox)
        For n = 1 To 5
            If panel.Visible Then Exit Sub
            Dim shownNext = {f.Button57, f.Button94, f.Button58, f.Button59, f.Button101}.First(Function(b) b.Parent.Visible)
            shownNext.PerformClick()
        Next
        Assert.True(panel.Visible)
    End Sub
End Module
