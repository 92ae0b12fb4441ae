Public Class Form7

    ' The draw routine reads the chosen trace and separator after the dialog closes.
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
