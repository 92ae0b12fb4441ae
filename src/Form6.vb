Public Class Form6
    Inherits System.Windows.Forms.Form
    Friend WithEvents CheckBox1 As New System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As New System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As New System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As New System.Windows.Forms.TextBox
    Friend WithEvents RadioButton1 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton17 As New System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton20 As New System.Windows.Forms.RadioButton
End Class
