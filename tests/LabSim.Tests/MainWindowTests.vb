Imports MiveMex
Imports Valrifen

''' <summary>Valrifen's main window (frmlabsimmain), its default instance as the program runs it.</summary>
Public Class MainWindowTests
    ''' <summary>
    ''' The result is cast to ToolStripMenuItem, so a name that resolves to any other kind of object
    ''' fails here with an InvalidCastException.
    ''' </summary>
    Private Function Menu(ByVal name As String) As ToolStripMenuItem
        Return CType(Item(MainWindow(), name), ToolStripMenuItem)
    End Function

    <Fact>
    Public Sub OpensWithDateAndTickingClockAndClearsLabReset()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       ' Every row is flagged first, so the zero count asserted at the end shows
                       ' that showing the main window cleared lab_reset on all rows, not just on
                       ' some.
                       Scalar("update labex_expln set lab_reset=1")
                       MainWindow().Show()
                       Ui.Pump(1200)
                       ' lbltime is read twice, with Pump(1100) between the reads; the NotEqual
                       ' assertion below needs its text to have changed in that span.
                       Dim clock = CType(Item(MainWindow(), "lbltime"), Label).Text
                       Ui.Pump(1100)
                       ' The expected text is the full weekday name, the full month name, a
                       ' two-digit day and a four-digit year.
                       Assert.Equal(Now.ToString("dddd, MMMM dd, yyyy"), CType(Item(MainWindow(), "lbldate"), Label).Text)
                       Assert.NotEqual(clock, CType(Item(MainWindow(), "lbltime"), Label).Text)
                       Assert.Equal(0L, CLng(Scalar("select count(*) from labex_expln where lab_reset=1")))
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub RegisterShowsHowToRegisterAndCloses()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       MainWindow().Show()
                       Dim shown As String = ""
                       ' The handler is armed before the menu click because the register dialog is
                       ' expected to be modal: the click returns only after butok has closed the
                       ' dialog, and by then shown holds the label text.
                       WhenShown(Of frmhelpregister)(Sub(f)
                                                         shown = f.Controls("lblregister").Text
                                                         CType(f.Controls("butok"), Button).PerformClick()
                                                     End Sub)
                       Menu("mnureg").PerformClick()
                       Assert.Contains("To register", shown)
                       ' Closing the dialog through butok must leave no frmhelpregister open.
                       Assert.Null(Ui.OpenForm(Of frmhelpregister)())
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutOpensTheAboutBox()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       MainWindow().Show()
                       Menu("mnuabout").PerformClick()
                       Ui.Pump(100)
                       Assert.StartsWith("About ", Ui.OpenForm(Of frmabout)().Text)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub LabExercisesOpensTheLabsWindow()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       MainWindow().Show()
                       Menu("mnulabexercises").PerformClick()
                       Ui.Pump(200)
                       Assert.NotNull(Ui.OpenForm(Of frmlabs)())
                       ' Opening the labs window is expected to set the global blnlabmanual and to
                       ' hide the main window rather than close it.
                       Assert.True(blnlabmanual)
                       Assert.False(MainWindow().Visible)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub BackupAndRestoreTheLabConfiguration()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Dim folder = IO.Path.Combine(App_path(), "lab_conf")
                       IO.Directory.CreateDirectory(folder)
                       ' The file name matches the lab_conf_filename stored for labind 14 below,
                       ' so the backup can pair that row with its file.
                       Dim file = IO.Path.Combine(folder, "aplus_14-def.con")
                       IO.File.WriteAllText(file, "answer" & vbCrLf)
                       Scalar("update labex_expln set last_attempted=1, lab_completed=1, lab_bookmarked=1, lab_conf_filename='aplus_14-def.con' where labind=14")
                       MainWindow().Show()
                       Menu("mnubackuplabs").PerformClick()
                       Assert.StartsWith("Backedup successfuly", Ui.Messages.Last())
                       ' Every row is cleared and the file is deleted, so the restore is the only
                       ' way the asserted flags, file name and file content can come back.
                       Scalar("update labex_expln set last_attempted=0, lab_completed=0, lab_bookmarked=0, lab_conf_filename='UA'")
                       IO.File.Delete(file)
                       Menu("mnurestorelabs").PerformClick()
                       Assert.Equal("Lab configuration restored successfuly", Ui.Messages.Last())
                       Assert.True(CBool(Scalar("select lab_completed from labex_expln where labind=14")))
                       Assert.True(CBool(Scalar("select lab_bookmarked from labex_expln where labind=14")))
                       Assert.Equal("aplus_14-def.con", Scalar("select lab_conf_filename from labex_expln where labind=14"))
                       ' The file content must round-trip exactly, including its CRLF.
                       Assert.Equal("answer" & vbCrLf, IO.File.ReadAllText(file))
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub StartsAsAProcessWithItsMainWindow()
        ' The demo executable is looked for beside the assembly that holds frmlabs, and it is
        ' started under mono with the argument labsim.
        Dim exe = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frmlabs).Assembly.Location), "Valrifen-demo.exe")
        Dim start As New Diagnostics.ProcessStartInfo("mono", """" & exe & """ labsim") With {.UseShellExecute = False, .WorkingDirectory = IO.Path.GetDirectoryName(exe)}
        ' MONO_IOMAP=all lets Mono map file paths without regard to case.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Diagnostics.Process.Start(start)
            Try
                Dim found = False
                ' Up to 60 polls, 500 ms apart, give the window about 30 seconds to appear.
                For i = 1 To 60
                    Threading.Thread.Sleep(500)
                    Dim tree As New Diagnostics.ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                    Using x = Diagnostics.Process.Start(tree)
                        ' xwininfo -root -tree prints each window name in double quotes, so the
                        ' quoted title matches only a window named exactly Lab Simulator, not one
                        ' whose name merely contains it.
                        found = x.StandardOutput.ReadToEnd().Contains("""Lab Simulator""")
                        x.WaitForExit()
                    End Using
                    ' If the process exits, the wait ends early; found then stays False and the
                    ' assertion fails.
                    If found OrElse p.HasExited Then Exit For
                Next
                Assert.True(found)
            Finally
                ' The program is killed if it is still running, whether or not its window was
                ' found.
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        Using program As New ProgramOnDisplay("Valrifen-demo.exe", "labsim")
            program.ClickOn("Exit")
            ' Exit is expected to end the process with exit code 0.
            Assert.Equal(0, program.ExitCode())
        End Using
    End Sub
End Class
