' Holds the state of a Windows Forms window: Single and Integer settings for frequencies and a dB
' range, strings, Point arrays, Graphics objects and a Bitmap for drawing, and references to its
' buttons, text boxes, labels, picture boxes, tab pages, timers and a save dialog. Each plain Dim
' field is private and shared by every member of the form, so a handler that reads one sees
' whatever the last writer left there. ComVisible(True) exposes the class to COM. Its
' PermissionSet attribute demands full trust from callers under code access security.
Imports System.IO.Ports
Imports System.Threading.Thread
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Security.Permissions

<ComVisible(True)> _
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<PermissionSet(SecurityAction.Demand, Name:="FullTrust")> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts as Nothing. VB's &amp; operator and Len treat Nothing as an empty string, but calling
    ''' a String method on it, such as Substring, throws NullReferenceException.
    ''' </summary>
    Dim indata As String


    Dim gpstime As String


    ''' <summary>
    ''' Each Graphics wraps a GDI+ handle, and replacing one without Dispose keeps the old handle
    ''' alive until finalization. Drawing through a Graphics from a control's CreateGraphics is lost
    ''' when that control repaints. Drawing through one from Graphics.FromImage stays in the bitmap.
    ''' </summary>
    Dim grafico As Graphics

    Dim grafico2 As Graphics

    Dim grafico3 As Graphics

    Dim grafico4 As Graphics

    ''' <summary>
    ''' A Bitmap holds unmanaged memory and needs Dispose when replaced. Any Graphics made from it
    ''' with Graphics.FromImage should be disposed before the bitmap itself.
    ''' </summary>
    Dim trigger_map As Bitmap


    Dim m1 As Single
    Dim m2 As Single
    Dim mdbm1 As Single
    Dim mdbm2 As Single
    Dim mark As Boolean

    ''' <summary>
    ''' Each array is Nothing until it is assigned or sized with ReDim, and ReDim without Preserve
    ''' discards the points already stored. Graphics.DrawLines throws ArgumentNullException for
    ''' Nothing and ArgumentException for fewer than two points.
    ''' </summary>
    Dim trace1() As System.Drawing.Point
    Dim trace2() As System.Drawing.Point
    Dim trace3() As System.Drawing.Point
    Dim trace4() As System.Drawing.Point
    Dim trace5() As System.Drawing.Point
    Dim trace6() As System.Drawing.Point
    Dim trace8() As System.Drawing.Point

    Dim tresh_trans As Integer

    Dim wx As Integer
    ''' <summary>
    ''' Single keeps about seven significant digits, so a value built by repeated addition drifts.
    ''' Adding 0.1 ten times to 0 in Single gives about 1.0000001, not 1, so an exact equality test
    ''' against end_freq can miss.
    ''' </summary>
    Dim start_freq As Single
    Dim end_freq As Single
    Dim step_freq As Single
    Dim pause_freq As Single
    Dim current_freq As Single
    Dim x As Integer
    Dim xn As Integer
    ''' <summary>
    ''' Both start at 0. If a scale ever divides by db_max - db_min, VB's / on Integers converts to
    ''' Double and gives Infinity or NaN instead of throwing, while \ throws DivideByZeroException.
    ''' </summary>
    Dim db_min As Integer
    Dim db_max As Integer
    ''' <summary>
    ''' In VB.NET one As clause types every name in the list, so start_f, end_f and steps are all
    ''' Integer and all start at 0.
    ''' </summary>
    Dim start_f, end_f, steps As Integer
    Dim increment As Single
    ''' <summary>
    ''' These hold digits as text, so numeric use needs a conversion. Val("12a") returns 12 and
    ''' Val("") returns 0, while CInt on non-numeric text throws InvalidCastException.
    ''' </summary>
    Dim start_digits As String
    Dim increment_digits As String
    Dim steps_digits As String
    Dim offset As Integer
    Dim min_freq As Single
    Dim max_freq As Single
    ''' <summary>
    ''' Both start at 0. Constructing a Bitmap with a width or height of 0 throws ArgumentException.
    ''' </summary>
    Dim error_map_size As Integer
    Dim error_map_size_y As Integer


    ''' <summary>
    ''' All three are levels in dB relative to dbmax.
    ''' </summary>
    Dim treshold As Single
    Dim maxline As Single
    Dim minline As Single


    Dim errormapyvalue As String

    ''' <summary>
    ''' By designer convention this container owns non-visual components such as timers, so
    ''' disposing it releases them together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach handlers to these fields. Assigning a new control to
    ''' a field detaches the handlers from the old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A PictureBox displays the bitmap in its Image property. Drawing into that bitmap in place
    ''' does not appear until the control is invalidated or refreshed.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' While nothing is chosen, SelectedIndex is -1 and SelectedItem is Nothing, so calling
    ''' SelectedItem.ToString then throws NullReferenceException.
    ''' </summary>
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Button33 As System.Windows.Forms.Button
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread. Its handler can touch controls
    ''' directly, but the window stops responding while the handler runs.
    ''' </summary>
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a file name, so FileName is
    ''' meaningful only after that result.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The timer raises no Tick until Enabled is True or Start is called. Interval is in
    ''' milliseconds, and setting it to zero or less throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    ''' <summary>
    ''' CheckedChanged fires on every change of Checked, including changes made from code, so
    ''' setting Checked programmatically also runs its handler.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Setting a label's Text from a thread other than the UI thread raises
    ''' InvalidOperationException while cross-thread checks are on. Control.Invoke moves such an
    ''' update onto the UI thread.
    ''' </summary>
    Friend WithEvents Label38 As System.Windows.Forms.Label

End Class
