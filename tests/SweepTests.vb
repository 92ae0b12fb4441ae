Public Class SweepTests
    Implements IDisposable

    Private ReadOnly board As New Board("433.92:-30")

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
        board.Dispose()
    End Sub

    <Fact>
    Public Sub LiveSweepShowsTheCarrierFromTheBoardsAnswer()
        Dim f = StartWithBoard(board)
        OnUi(Sub()
                 f.TextBox1.Text = "430"
                 f.TextBox2.Text = "440"
                 ClickAfter(1500, f.Button1)
                 f.Button1.PerformClick()
                 Assert.Equal("START", f.Button1.Text)
                 Assert.InRange(Val(f.TextBox66.Text), -32, -28)
             End Sub)
        Assert.Contains(board.Commands, Function(c) c.StartsWith("x043000000"))
    End Sub
End Class
