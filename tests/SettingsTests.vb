Imports System.IO

''' <summary>Job 22 (small window) and job 31 (settings kept across a restart, colours aside).</summary>
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' A random device name keeps runs apart. Dispose removes the link made for it.
    ''' </summary>
    Private ReadOnly port As String = "/dev/ttyUSB" & New Random().Next(100, 999)

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
        If File.Exists(port) Then File.Delete(port)
    End Sub

    <Fact>
    Public Sub HideSwitchesToTheSmallWindowAndBack()
        Dim f = StartProgram()
        OnUi(Sub()
                 f.Button48.PerformClick()
                 ' DoEvents lets the visibility changes take effect before they are checked.
                 Application.DoEvents()
                 Assert.False(f.Visible)
                 Dim small = TorveTix.My.MyProject.Forms.Form2
                 Assert.True(small.Visible)
                 small.Button1.PerformClick()
                 Application.DoEvents()
                 Assert.True(f.Visible)
                 Assert.False(small.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub SetupChoicesAndTheWindowIniAreReadAtTheNextStart()
        ' The device path is linked to /dev/null before the start, so a port by this name exists
        ' to be picked in ComboBox1.
        Dim link As New ProcessStartInfo("ln", "-s /dev/null " & port) With {.UseShellExecute = False}
        Process.Start(link).WaitForExit()
        Dim f = StartProgram()
        Dim work = Environment.CurrentDirectory
        OnUi(Sub()
                 ShowTabOf(f.ComboBox1)
                 f.ComboBox1.SelectedItem = port
                 ' CheckBox2 starts checked, and the click clears it. The stored value is
                 ' therefore "No", and it reads back unchecked after the restart.
                 ClickOn(f.CheckBox2)
                 f.CheckBox15.Checked = True
                 f.CheckBox13.Checked = True
                 f.TextBox1.Text = "100"
                 f.TextBox2.Text = "200"
                 f.Location = New Point(40, 30)
             End Sub)
        ' The settings are read only after closing, when the program has written them.
        CloseProgram()
        Assert.Equal(port, RegistryValue("Port"))
        Assert.Equal("No", RegistryValue("Use 3 decimal places"))
        Assert.Equal("YES", RegistryValue("Memorize Frequency Settings"))
        Assert.Equal("Yes", RegistryValue("Show Transponder Name"))
        Dim ini = File.ReadAllLines(Path.Combine(work, "WELNEFEN Simple Spectrum Analyser.ini"))
        ' The ini holds the port, the window's X and Y, then the start with three decimals.
        Assert.Equal({port, "40", "30", "100.000"}, ini.Take(4).ToArray)

        f = Restart()
        OnUi(Sub()
                 Assert.Equal(port, f.ComboBox1.Text)
                 Assert.False(f.CheckBox2.Checked)
                 Assert.True(f.CheckBox15.Checked)
                 Assert.True(f.CheckBox13.Checked)
                 Assert.Equal("100.000", f.TextBox1.Text)
                 Assert.Equal("200.000", f.TextBox2.Text)
                 Assert.Equal(New Point(40, 30), f.Location)
             End Sub)
    End Sub
End Class
