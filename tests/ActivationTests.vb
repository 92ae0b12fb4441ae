Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Threading

''' <summary>Job 1: the activation check, run as the program's own process with a fresh HOME.</summary>
Public Class ActivationTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh temporary HOME for each instance. xUnit builds a new instance for every test, so
    ''' each test starts with no stored activation code, and Mono's registry file lands under this
    ''' folder.
    ''' </summary>
    Private ReadOnly home As String = Path.Combine(Path.GetTempPath(), "home-" & Guid.NewGuid.ToString("N"))
    Private program As Process

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A program still running is killed, so its dialogs cannot linger and be matched by the
        ' next test's window search by title.
        If program IsNot Nothing AndAlso Not program.HasExited Then program.Kill()
        CloseProgram()
    End Sub

    Private ReadOnly Property StoredValues As String
        Get
            ' Mono keeps the emulated CurrentUser registry as values.xml under
            ' HOME/.mono/registry. A missing file reads as "", so DoesNotContain still passes and
            ' Contains fails with a readable message.
            Dim f = Path.Combine(home, ".mono", "registry", "CurrentUser", "software", "sma simple spectrum", "values.xml")
            Return If(File.Exists(f), File.ReadAllText(f), "")
        End Get
    End Property

    Private Sub Launch()
        Directory.CreateDirectory(home)
        ' UseShellExecute must be False for the HOME override to reach the child process. The exe
        ' path is quoted so a build folder with spaces stays one argument.
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(BuildFolder, "TorveTix.exe") & """") With {.UseShellExecute = False, .WorkingDirectory = home}
        psi.EnvironmentVariables("HOME") = home
        program = Process.Start(psi)
    End Sub

    Private Shared Function Run(ByVal tool As String, ByVal args As String) As String
        Dim psi As New ProcessStartInfo(tool, args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(psi)
            ' The output is read to its end before WaitForExit, so a full output pipe cannot stall
            ' the child while it is waited on.
            Dim text = p.StandardOutput.ReadToEnd
            p.WaitForExit()
            Return text.Trim
        End Using
    End Function

    ''' <summary>Waits for a visible window whose title holds the text, focuses it and presses keys.</summary>
    Private Shared Function Answer(ByVal title As String, ByVal keys As String) As String
        Dim id As String = ""
        Dim until = DateTime.Now.AddSeconds(20)
        While id = "" AndAlso DateTime.Now < until
            ' xdotool prints one window id per line, and the last match is taken. With no match,
            ' LastOrDefault gives Nothing, which VB's = treats as equal to "", so polling goes on
            ' every 200 ms until 20 s pass.
            id = Run("xdotool", "search --onlyvisible --name """ & title & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).LastOrDefault
            If id = "" Then Thread.Sleep(200)
        End While
        Assert.False(String.IsNullOrEmpty(id), "no window """ & title & """")
        Run("xdotool", "windowfocus " & id)
        Thread.Sleep(300)
        ' keys is a whole xdotool command line, so "sleep 0.3" presses nothing and only leaves the
        ' window focused.
        Run("xdotool", keys)
        Return id
    End Function

    <Fact>
    Public Sub WithNoStoredCodeTheSystemCodeIsCopiedAndTheEnteredCodeStored()
        Launch()
        Answer("MAC Address", "key Return")
        Answer("Please enter the activation code", "sleep 0.3")
        ' The assertions expect the system code on the clipboard as 12 uppercase hex digits, and
        ' also in the title of some visible window.
        Dim systemCode = Run("xclip", "-o -selection clipboard")
        Assert.Matches("^[0-9A-F]{12}$", systemCode)
        Assert.Contains(systemCode, Run("xdotool", "search --onlyvisible --name . getwindowname %@"))
        Run("xdotool", "type 0A1B2C3D")
        Run("xdotool", "key Return")
        Answer("TorveTix", "key Return")
        Assert.True(program.WaitForExit(20000))
        ' The code is element text in values.xml, so the angle brackets make the match exact
        ' rather than a substring of another value.
        Assert.Contains(">0A1B2C3D<", StoredValues)
    End Sub

    <Fact>
    Public Sub AWrongStoredCodeIsRefusedAndCleared()
        Dim dir = Path.Combine(home, ".mono", "registry", "CurrentUser", "software", "sma simple spectrum")
        Directory.CreateDirectory(dir)
        ' A code is planted in the registry file before start; afterwards it must be gone, either
        ' from the file or with the file itself.
        File.WriteAllText(Path.Combine(dir, "values.xml"), "<values><value name=""Activation Code"" type=""string"">0123456789ABCDEF0123</value></values>")
        Launch()
        Answer("TorveTix", "key Return")
        Assert.True(program.WaitForExit(20000))
        Assert.DoesNotContain("0123456789ABCDEF0123", StoredValues)
    End Sub

    <Fact>
    Public Sub SelectMacAddressListsTheAdaptersAndShowsAndCopiesTheSystemCodeOfTheOneChosen()
        Dim f = StartProgram()
        OnUi(Sub()
                 f.TextBox62.Text = "000000000000"
                 Dim listed As New List(Of String)
                 WhenShown(TorveTix.My.MyProject.Forms.Form4, Sub()
                                                                  For Each item In TorveTix.My.MyProject.Forms.Form4.ComboBox1.Items
                                                                      listed.Add(item.ToString)
                                                                  Next
                                                                  ' An address of our own: each digit plus the key's digit, mod 16.
                                                                  TorveTix.My.MyProject.Forms.Form4.ComboBox1.SelectedIndex = TorveTix.My.MyProject.Forms.Form4.ComboBox1.Items.Add("B469FCE4F64C")
                                                                  TorveTix.My.MyProject.Forms.Form4.Button1.PerformClick()
                                                              End Sub)
                 ShowTabOf(f.Button47)
                 f.Button47.PerformClick()
                 ' Only adapters with a non-empty physical address are expected, in the
                 ' framework's order; the combo box list must match it exactly.
                 Dim expected = NetworkInterface.GetAllNetworkInterfaces.Select(Function(n) n.GetPhysicalAddress.ToString).Where(Function(m) m <> "").ToList
                 Assert.Equal(expected, listed)
                 Assert.Equal({"AA8E94F4A26B", "AA8E94F4A26B"}, {f.TextBox62.Text, Clipboard.GetText})
             End Sub)
    End Sub
End Class
