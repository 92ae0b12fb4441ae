''' <summary>
''' Hides itself and shows the default Form1 instance, both as soon as it loads and whenever Button1
''' is clicked.
''' </summary>
Public Class Form2

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Hide()
        Form1.Show()
    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Hide()
        Form1.Show()
    End Sub
End Class
