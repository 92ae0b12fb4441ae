Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' Runs every test on one long-lived UI thread, starts the program behind its activation check
''' and answers modal dialogs while they are open.
''' </summary>
Public Module Harness

    Private uiThread As Thread
    Private host As Form
    Public ReadOnly BuildFolder As String = Path.GetDirectoryName(GetType(TorveTix.Form1).Assembly.Location)

    Private Sub EnsureStarted()
        If host IsNot Nothing Then Exit Sub
        Dim ready As New ManualResetEvent(False)
        uiThread = New Thread(Sub()
                                  host = New Form With {.ShowInTaskbar = False, .Opacity = 0}
                                  Dim h = host.Handle
                                  ready.Set()
                                  Application.Run()
                              End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>Runs the action on the UI thread and rethrows what it threw.</summary>
    Public Sub OnUi(ByVal action As Action)
        EnsureStarted()
        Dim failure As Exception = Nothing
        host.Invoke(New MethodInvoker(Sub()
                                          Try
                                              action()
                                          Catch ex As Exception
                                              failure = ex
                                          End Try
                                      End Sub))
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' A fresh working folder holding the program's data files, the program's registry key
    ''' removed, then Form1 created, Form1_Load's part behind the activation check run and the
    ''' window shown. Form1_Load itself stays unhooked, so the check is never passed.
    ''' </summary>
    Public Function StartProgram(Optional ByVal prepare As Action(Of String) = Nothing) As TorveTix.Form1
        CloseProgram()
        Dim work As String = Path.Combine(Path.GetTempPath(), "torvetix-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(work)
        For Each f In Directory.GetFiles(BuildFolder)
            Dim ext = Path.GetExtension(f).ToLower
            If ext = ".ini" OrElse ext = ".txt" OrElse ext = ".wav" Then File.Copy(f, Path.Combine(work, Path.GetFileName(f)))
        Next
        ' Application.StartupPath is the runner's folder here; the satellite lists go beside it.
        Dim lists As String = Path.Combine(Application.StartupPath, "transponder_lists")
        Directory.CreateDirectory(lists)
        For Each f In Directory.GetFiles(Path.Combine(BuildFolder, "transponder_lists"))
            File.Copy(f, Path.Combine(lists, Path.GetFileName(f)), True)
        Next
        Environment.CurrentDirectory = work
        Registry.CurrentUser.DeleteSubKeyTree("Software\SMA Simple Spectrum", False)
        If prepare IsNot Nothing Then prepare(work)
        Return Restart()
    End Function

    ''' <summary>Closes the window and starts the program again in the same working folder and registry.</summary>
    Public Function Restart() As TorveTix.Form1
        CloseProgram()
        Dim main As TorveTix.Form1 = Nothing
        OnUi(Sub()
                 main = TorveTix.My.MyProject.Forms.Form1
                 Dim load As EventHandler = CType([Delegate].CreateDelegate(GetType(EventHandler), main, "Form1_Load"), EventHandler)
                 RemoveHandler main.Load, load
                 AddHandler main.Load, Sub()
                                           main.read_transponder_lists()
                                           SetField(main, "save_trace", CByte(10))
                                           main.load_settings()
                                       End Sub
                 ' Mono places each new window further down and right; one start of the program
                 ' stands at the first place (a window position stored in the .ini still wins).
                 main.StartPosition = FormStartPosition.Manual
                 main.Location = Point.Empty
                 main.Show()
                 Application.DoEvents()
             End Sub)
        Return main
    End Function

    ''' <summary>Closes the window as a person would (FormClosing runs) and drops the default instance.</summary>
    Public Sub CloseProgram()
        If host Is Nothing Then Exit Sub
        OnUi(Sub()
                 ' libgdiplus can corrupt its heap when the finalizer thread frees fonts while this
                 ' thread makes others; a start makes hundreds, so the finalizers run while it waits.
                 GC.WaitForPendingFinalizers()
                 If TorveTix.My.MyProject.Forms.m_Form1 IsNot Nothing Then
                     TorveTix.My.MyProject.Forms.Form1.Close()
                     TorveTix.My.MyProject.Forms.Form1 = Nothing
                 End If
                 ' The dialogs are default instances that outlive the window: the next start gets them afresh.
                 TorveTix.My.MyProject.Forms.Form6 = Nothing
                 TorveTix.My.MyProject.Forms.Form7 = Nothing
                 TorveTix.My.MyProject.Forms.Form8 = Nothing
                 GC.Collect()
                 GC.WaitForPendingFinalizers()
             End Sub)
    End Sub

    ''' <summary>
    ''' Answers the next showing of a modal dialog: once it is visible, the action runs on it
    ''' (pressing its keys); the action must close it.
    ''' </summary>
    Public Sub WhenShown(ByVal dialog As Form, ByVal action As Action)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               If dialog.Visible Then
                                   t.Stop()
                                   t.Dispose()
                                   action()
                               End If
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Lets the window process its messages and timers for the given time.</summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Runs the steps in turn, each the given time after the last one ended, from inside a
    ''' running loop's DoEvents.
    ''' </summary>
    Public Sub InTurn(ByVal milliseconds As Integer, ByVal ParamArray steps() As Action)
        Dim pending As New Queue(Of Action)(steps)
        Dim t As New System.Windows.Forms.Timer With {.Interval = milliseconds}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               pending.Dequeue()()
                               If pending.Count > 0 Then t.Start() Else t.Dispose()
                           End Sub
        t.Start()
    End Sub

    Public ReadOnly RepoFolder As String = Path.GetFullPath(Path.Combine(BuildFolder, "..", "..", "..", ".."))

    ''' <summary>A stand-in of stubs/ run with Debian's Python in a folder of its own; Dispose stops it.</summary>
    Public MustInherit Class StandIn
        Implements IDisposable
        Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "standin-" & Guid.NewGuid.ToString("N"))
        Private proc As Process

        ''' <summary>Starts the script with its arguments and waits up to 10 s until ready holds.</summary>
        Protected Sub Run(ByVal script As String, ByVal arguments As String, ByVal ready As Func(Of Boolean))
            Directory.CreateDirectory(Folder)
            Dim psi As New ProcessStartInfo("/usr/bin/python3", """" & Path.Combine(RepoFolder, "stubs", script) & """ " & arguments) With {.UseShellExecute = False}
            psi.EnvironmentVariables.Remove("LD_PRELOAD")
            proc = Process.Start(psi)
            Dim until = DateTime.Now.AddSeconds(10)
            While Not ready() AndAlso DateTime.Now < until
                Thread.Sleep(50)
            End While
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not proc.HasExited Then proc.Kill()
            proc.WaitForExit()
        End Sub
    End Class

    ''' <summary>
    ''' The sweep board stand-in (stubs/board.py) on a pseudo-terminal of its own, with carriers
    ''' given as "MHz:dBm" or "MHz:dBm:width". Port is the path to choose in Setup, Log the file
    ''' that lists every command the board received.
    ''' </summary>
    Public Class Board
        Inherits StandIn
        Public ReadOnly Port As String = Path.Combine(Folder, "ttyUSB0")
        Public ReadOnly Log As String = Path.Combine(Folder, "board.log")

        Public Sub New(ByVal ParamArray carriers() As String)
            Run("board.py", "--port " & Port & " --log " & Log & " " & String.Join(" ", carriers), Function() File.Exists(Port))
        End Sub

        ''' <summary>The commands received so far, one a line, without the leading 0x8F.</summary>
        Public Function Commands() As String()
            If Not File.Exists(Log) Then Return New String() {}
            Using r As New FileStream(Log, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), t As New StreamReader(r)
                Return t.ReadToEnd.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            End Using
        End Function
    End Class

    ''' <summary>
    ''' The GPS receiver stand-in (stubs/gps.py): a $GPGGA sentence a second on Port, from a
    ''' position that moves the given minutes of latitude north with each sentence.
    ''' </summary>
    Public Class Gps
        Inherits StandIn
        Public ReadOnly Port As String = Path.Combine(Folder, "ttyUSB1")

        Public Sub New(ByVal latitude As String, ByVal longitude As String, Optional ByVal north As String = "0")
            Run("gps.py", "--port " & Port & " --lat " & latitude & " --lon " & longitude & " --north " & north, Function() File.Exists(Port))
        End Sub
    End Class

    ''' <summary>
    ''' The mail server stand-in (stubs/mail.py) on localhost port 25, taking the login and
    ''' password given here; Messages are the mails it received.
    ''' </summary>
    Public Class MailServer
        Inherits StandIn

        Public Sub New(ByVal login As String, ByVal password As String)
            Run("mail.py", "--folder " & Folder & " --login " & login & " --password " & password, AddressOf Listening)
        End Sub

        Private Shared Function Listening() As Boolean
            Try
                Using c As New Net.Sockets.TcpClient("localhost", 25)
                    Return True
                End Using
            Catch ex As Net.Sockets.SocketException
                Return False
            End Try
        End Function

        Public Function Messages() As String()
            Return Directory.GetFiles(Folder, "*.eml").OrderBy(Function(n) n).Select(Function(n) File.ReadAllText(n)).ToArray
        End Function
    End Class

    ''' <summary>Starts the program with the board's port stored as the chosen COM port.</summary>
    Public Function StartWithBoard(ByVal board As Board) As TorveTix.Form1
        Return StartProgram(Sub(work) Registry.SetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", "Port", board.Port))
    End Function

    ''' <summary>Selects the tab page that holds the control, as a person does before using it.</summary>
    Public Sub ShowTabOf(ByVal control As Control)
        Dim c As Control = control
        While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks a control that has no PerformClick (a check box, a picture box) as a mouse click does.</summary>
    Public Sub ClickOn(ByVal control As Control)
        control.GetType.GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Answers the next colour or file dialog: Mono shows it in a form of its own, whose owner
    ''' field is the dialog.
    ''' </summary>
    Public Sub WhenDialogShown(ByVal action As Action(Of Object))
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim shown = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.Visible AndAlso o.GetType.Name = "DialogForm")
                               If shown Is Nothing Then Exit Sub
                               t.Stop()
                               t.Dispose()
                               action(GetField(shown, "owner"))
                           End Sub
        t.Start()
    End Sub

    Public Function FileDialogField(ByVal dialog As Object, ByVal name As String) As Object
        Return GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
    End Function
    Public Function GetField(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType.GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function

    Public Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType.GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    Public Function RegistryValue(ByVal name As String) As Object
        Return Registry.GetValue("HKEY_CURRENT_USER\Software\SMA Simple Spectrum", name, Nothing)
    End Function
End Module
