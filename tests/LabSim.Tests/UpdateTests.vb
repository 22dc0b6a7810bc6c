Imports System.Configuration
Imports System.Runtime.InteropServices
Imports MiveMex

''' <summary>
''' Check for Updates in both programs against the update server's stand-in (stubs/UpdateServer),
''' which the tests start as a process on a free loopback port. The path that ends the program
''' (`End`) runs with the program started as a process on a display of its own.
''' </summary>
Public Class UpdateTests
    ' The code compares with the program's version (My.Application.Info.Version, which Ui points
    ' at the program's assembly); the stand-in announces that one or one newer than both programs'.
    Shared ReadOnly Running As Version = GetType(frmexnetsim).Assembly.GetName().Version
    Shared ReadOnly Same As String = Running.ToString(3)
    Shared ReadOnly Newer As String = (Math.Max(Running.Major, GetType(Valrifen.frmlabsimmain).Assembly.GetName().Version.Major) + 1) & ".0.0"

    Private Shared Function CheckForUpdates(ByVal f As Form, ByVal menu As String) As ToolStripMenuItem
        Dim strip = f.Controls.OfType(Of MenuStrip)().First()
        Return CType(CType(strip.Items(menu), ToolStripMenuItem).DropDownItems("mnucheckforupdates"), ToolStripMenuItem)
    End Function

    ' Clicks Cancel on the download window once its progress bar has moved.
    Private Shared Sub CancelWhenUnderway()
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim dw = Ui.OpenForm(Of frmdownload)()
                               If dw Is Nothing OrElse CType(dw.Controls("prgdownload"), ProgressBar).Value = 0 Then Exit Sub
                               t.Stop()
                               CType(dw.Controls("butcancel"), Button).PerformClick()
                           End Sub
        t.Start()
    End Sub

    ' Waits until the stand-in's installer has run in the folder (it writes installer-ran.txt).
    Private Shared Function InstallerRan(ByVal folder As String) As Boolean
        Dim until = DateTime.Now.AddSeconds(15)
        Do Until IO.File.Exists(IO.Path.Combine(folder, "installer-ran.txt")) OrElse DateTime.Now > until
            Threading.Thread.Sleep(100)
        Loop
        Return IO.File.Exists(IO.Path.Combine(folder, "installer-ran.txt"))
    End Function

    <Fact>
    Public Sub MiveMexUpdateRunsInstallerAndEnds()
        Using server As New StandInServer(Newer), program As New ProgramOnDisplay("MiveMex.exe", "student1", server)
            ' frmmain opens the exam mode window; its Back leads to the launcher.
            program.ClickOn("&Back")
            Dim w = program.WindowAt("Exam Simulator/Lab Simulator")
            program.Click(w.X + 20, w.Y + 12)
            program.Keys(Keys.Down, Keys.Down, Keys.Enter)
            program.Answer("Updates Available")
            program.Answer("Closing Application")
            Assert.True(program.Program.WaitForExit(15000))
            Assert.True(InstallerRan(server.Folder))
        End Using
    End Sub

    <Fact>
    Public Sub MiveMexCancelledDownloadStays()
        Using server As New StandInServer(Newer, 4000)
            Ui.Run(Sub()
                       Dim f As New frmexnetsim
                       f.Show()
                       CancelWhenUnderway()
                       Ui.Answers.Enqueue("Yes")
                       Dim shown = Ui.Messages.Count
                       CheckForUpdates(f, "FileToolStripMenuItem").PerformClick()
                       Assert.Equal({"New version of A+ Exams w/Labsim.Do you want to update now?", "Download cancelled by user"}, Ui.Messages.Skip(shown))
                       Assert.True(f.Visible)
                       f.Dispose()
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub MiveMexSameVersionIsLatest()
        Using server As New StandInServer(Same)
            Ui.Run(Sub()
                       Dim f As New frmexnetsim
                       f.Show()
                       Dim shown = Ui.Messages.Count
                       CheckForUpdates(f, "FileToolStripMenuItem").PerformClick()
                       Assert.Equal({"You have latest A+ Exams w/Labsim"}, Ui.Messages.Skip(shown))
                       f.Dispose()
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ValrifenUpdateRunsInstallerAndEnds()
        Using server As New StandInServer(Newer), program As New ProgramOnDisplay("Valrifen-demo.exe", "labsim", server)
            ' Simulator, then Help (its first item is Contents) down to Check for Updates.
            Dim w = program.WindowAt("Lab Simulator")
            program.Click(w.X + 20, w.Y + 12)
            program.Keys(Keys.Right, Keys.Down, Keys.Down, Keys.Down, Keys.Enter)
            program.Answer("Updates Available")
            program.Answer("Closing Application")
            Assert.True(program.Program.WaitForExit(15000))
            Assert.True(InstallerRan(server.Folder))
        End Using
    End Sub

    <Fact>
    Public Sub ValrifenCancelledDownloadStays()
        Using server As New StandInServer(Newer, 4000)
            Ui.Run(Sub()
                       TestDb.Fresh()
                       Dim f As New Valrifen.frmlabsimmain
                       f.Show()
                       CancelWhenUnderway()
                       Ui.Answers.Enqueue("Yes")
                       Dim shown = Ui.Messages.Count
                       CheckForUpdates(f, "mnuhelp").PerformClick()
                       Assert.Equal({"New version of A+ Labsimulator is available.Do you want to update now?", "Download cancelled by user"}, Ui.Messages.Skip(shown))
                       Assert.True(f.Visible)
                       f.Dispose()
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ValrifenSameVersionIsLatest()
        ' Valrifen is 4.1.0, the version its main window shows.
        Using server As New StandInServer("4.1.0")
            Ui.Run(Sub()
                       TestDb.Fresh()
                       Dim f As New Valrifen.frmlabsimmain
                       f.Show()
                       Dim shown = Ui.Messages.Count
                       CheckForUpdates(f, "mnuhelp").PerformClick()
                       Assert.Equal({"You have latest A+ Labsimulator"}, Ui.Messages.Skip(shown))
                       f.Dispose()
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ValrifenTwoDigitVersionIsNewer()
        ' 10.0.0 is newer than 4.1.0, though its parts joined, "1000", sort before "410" as text.
        Using server As New StandInServer("10.0.0")
            Ui.Run(Sub()
                       TestDb.Fresh()
                       Dim f As New Valrifen.frmlabsimmain
                       f.Show()
                       Ui.Answers.Enqueue("No")
                       Dim shown = Ui.Messages.Count
                       CheckForUpdates(f, "mnuhelp").PerformClick()
                       Assert.Equal({"New version of A+ Labsimulator is available.Do you want to update now?"}, Ui.Messages.Skip(shown))
                       f.Dispose()
                   End Sub)
        End Using
    End Sub
End Class

''' <summary>
''' The update and feedback servers' stand-in, run as a process on a free loopback port in a
''' folder of its own, with the programs' settings pointed at it; disposing stops it.
''' </summary>
Friend Class StandInServer
    Implements IDisposable
    ' bin/, where the programs and the stand-in are built (the tests are built there too).
    Public Shared ReadOnly Bin As String = IO.Path.GetDirectoryName(GetType(StandInServer).Assembly.Location)
    Public ReadOnly Folder As String
    Public ReadOnly Url As String
    Private ReadOnly proc As Process

    Public Sub New(ByVal version As String, Optional ByVal pause As Integer = 0)
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Url = "http://127.0.0.1:" & port & "/"
        Folder = IO.Path.Combine(IO.Path.GetTempPath(), "updateserver" & port)
        IO.Directory.CreateDirectory(Folder)
        Dim exe = IO.Path.Combine(Bin, "UpdateServer.exe")
        proc = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & port & " " & version & " " & pause) With {
                             .WorkingDirectory = Folder, .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Dim until = DateTime.Now.AddSeconds(10)
        Do
            Try
                Using w As New Net.WebClient
                    w.DownloadString(Url & "netsims.xml")
                End Using
                Exit Do
            Catch ex As Net.WebException When DateTime.Now < until AndAlso Not proc.HasExited
                Threading.Thread.Sleep(100)
            Catch ex As Net.WebException
                If Not proc.HasExited Then proc.Kill()
                Throw New Exception("the stand-in did not answer: " & proc.StandardOutput.ReadToEnd() & proc.StandardError.ReadToEnd(), ex)
            End Try
        Loop
        ' In the test process the programs' code reads the test host's settings, which Mono keeps
        ' in its client configuration system: put the two there.
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static
        Dim system = GetType(ConfigurationManager).GetField("configSystem", flags).GetValue(Nothing)
        Dim settings = CType(system.GetType().GetProperty("Configuration", flags).GetValue(system), Configuration).AppSettings.Settings
        settings.Remove("UpdatesUrl")
        settings.Add("UpdatesUrl", Url & "netsims.xml")
        settings.Remove("FeedbackUrl")
        settings.Add("FeedbackUrl", Url & "Feedback.php")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not proc.HasExited Then proc.Kill()
        proc.WaitForExit(5000)
        IO.Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>
''' A program of bin/ started as a process, with its settings pointed at the stand-in, on an X
''' display of its own (Xvfb, big enough for its windows), driven by mouse and keys through the
''' XTEST extension; disposing ends it and the display and puts the settings back.
''' </summary>
Friend Class ProgramOnDisplay
    Implements IDisposable
    Public ReadOnly Program As Process
    Private ReadOnly xvfb As Process
    Private ReadOnly display As String
    Private ReadOnly xdisplay As IntPtr
    Private ReadOnly config As String
    Private ReadOnly configtext As String

    <DllImport("libX11.so.6")> Private Shared Function XOpenDisplay(ByVal name As String) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XCloseDisplay(ByVal d As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XFlush(ByVal d As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XKeysymToKeycode(ByVal d As IntPtr, ByVal sym As IntPtr) As Integer
    End Function
    <DllImport("libXtst.so.6")> Private Shared Function XTestFakeKeyEvent(ByVal d As IntPtr, ByVal code As Integer, ByVal down As Boolean, ByVal delay As IntPtr) As Integer
    End Function
    <DllImport("libXtst.so.6")> Private Shared Function XTestFakeMotionEvent(ByVal d As IntPtr, ByVal screen As Integer, ByVal x As Integer, ByVal y As Integer, ByVal delay As IntPtr) As Integer
    End Function
    <DllImport("libXtst.so.6")> Private Shared Function XTestFakeButtonEvent(ByVal d As IntPtr, ByVal button As Integer, ByVal down As Boolean, ByVal delay As IntPtr) As Integer
    End Function

    ''' <summary>Without a server the program runs in bin/ with its settings as they are.</summary>
    Public Sub New(ByVal exe As String, ByVal args As String, Optional ByVal server As StandInServer = Nothing)
        ' Xvfb picks a free display itself and names it on its output once it is ready.
        xvfb = Process.Start(New ProcessStartInfo("Xvfb", "-displayfd 1 -screen 0 1024x768x24 -nolisten tcp") With {
                             .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        display = ":" & xvfb.StandardOutput.ReadLine()
        xdisplay = XOpenDisplay(display)
        Dim psi As New ProcessStartInfo("mono", """" & IO.Path.Combine(StandInServer.Bin, exe) & """ " & args) With {
            .WorkingDirectory = If(server Is Nothing, StandInServer.Bin, server.Folder), .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        psi.EnvironmentVariables("DISPLAY") = display
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        If server IsNot Nothing Then
            config = IO.Path.Combine(StandInServer.Bin, exe & ".config")
            configtext = IO.File.ReadAllText(config)
            Dim doc As New Xml.XmlDocument
            doc.Load(config)
            doc.SelectSingleNode("//appSettings/add[@key='UpdatesUrl']/@value").Value = server.Url & "netsims.xml"
            doc.Save(config)
        End If
        Program = Process.Start(psi)
    End Sub

    ''' <summary>The top left corner of the window (or control) with this title, once it is shown and still.</summary>
    Public Function WindowAt(ByVal title As String) As Drawing.Point
        Dim until = DateTime.Now.AddSeconds(20)
        Dim seen As Drawing.Point? = Nothing
        Do
            Dim info As New Process With {.StartInfo = New ProcessStartInfo("xwininfo", "-display " & display & " -name """ & title & """") With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}}
            info.Start()
            Dim shown = info.StandardOutput.ReadToEnd()
            info.WaitForExit()
            Dim x = Text.RegularExpressions.Regex.Match(shown, "Absolute upper-left X:\s+(-?\d+)")
            Dim y = Text.RegularExpressions.Regex.Match(shown, "Absolute upper-left Y:\s+(-?\d+)")
            If x.Success Then
                ' A window still being laid out moves: its place counts once it has held for half a second.
                Dim at As New Drawing.Point(CInt(x.Groups(1).Value), CInt(y.Groups(1).Value))
                If seen.HasValue AndAlso seen.Value = at Then Return at
                seen = at
                Threading.Thread.Sleep(300)
            End If
            If DateTime.Now > until OrElse Program.HasExited Then
                Throw New TimeoutException("no window " & title & If(Program.HasExited, ": the program ended " & Program.StandardOutput.ReadToEnd() & Program.StandardError.ReadToEnd(), ""))
            End If
            Threading.Thread.Sleep(200)
        Loop
    End Function

    ''' <summary>Clicks into the window (or control) with this title, once it is shown.</summary>
    Public Sub ClickOn(ByVal title As String)
        Dim w = WindowAt(title)
        Click(w.X + 20, w.Y + 10)
    End Sub

    ''' <summary>The program's exit code once it has ended by itself (within 15 s).</summary>
    Public Function ExitCode() As Integer
        If Not Program.WaitForExit(15000) Then Throw New TimeoutException("the program did not end")
        Return Program.ExitCode
    End Function

    ''' <summary>Gives the first button (Yes, OK) of the message box with this title.</summary>
    Public Sub Answer(ByVal title As String)
        Dim w = WindowAt(title)
        Click(w.X + 10, w.Y + 10)
        Keys(Windows.Forms.Keys.Enter)
    End Sub

    Public Sub Click(ByVal x As Integer, ByVal y As Integer)
        XTestFakeMotionEvent(xdisplay, -1, x, y, IntPtr.Zero)
        XFlush(xdisplay)
        Threading.Thread.Sleep(200)
        XTestFakeButtonEvent(xdisplay, 1, True, IntPtr.Zero)
        XTestFakeButtonEvent(xdisplay, 1, False, IntPtr.Zero)
        XFlush(xdisplay)
        Threading.Thread.Sleep(500)
    End Sub

    Public Sub Keys(ByVal ParamArray presses As Keys())
        For Each k In presses
            ' X key symbols of the keys used here.
            Dim sym = If(k = Windows.Forms.Keys.Enter, &HFF0D, If(k = Windows.Forms.Keys.Right, &HFF53, &HFF54))
            Dim code = XKeysymToKeycode(xdisplay, New IntPtr(sym))
            XTestFakeKeyEvent(xdisplay, code, True, IntPtr.Zero)
            XTestFakeKeyEvent(xdisplay, code, False, IntPtr.Zero)
            XFlush(xdisplay)
            Threading.Thread.Sleep(300)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Program.HasExited Then Program.Kill()
        Program.WaitForExit(5000)
        XCloseDisplay(xdisplay)
        ' Ended as Xvfb expects (TERM), so that it takes its lock file and socket away.
        Process.Start("kill", xvfb.Id.ToString()).WaitForExit()
        xvfb.WaitForExit(5000)
        If config IsNot Nothing Then IO.File.WriteAllText(config, configtext)
    End Sub
End Class
