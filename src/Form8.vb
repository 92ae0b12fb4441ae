Public Class Form8
    Inherits System.Windows.Forms.Form
    Public accept As Boolean
    Friend WithEvents PictureBox1 As New System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As New System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As New System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As New System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As New System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As New System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As New System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As New System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As New System.Windows.Forms.PictureBox
End Class
