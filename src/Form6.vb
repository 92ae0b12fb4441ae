Public Class Form6

    ' The drawing reads the boxes and buttons on every frame, so OK only has to close.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
