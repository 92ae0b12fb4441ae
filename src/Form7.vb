Public Class Form7
    Inherits System.Windows.Forms.Form
    Friend WithEvents RadioButton1 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As New System.Windows.Forms.RadioButton
End Class
