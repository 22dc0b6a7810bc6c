Imports System.Drawing
Imports System.Reflection
Imports MiveMex
Imports Valrifen

''' <summary>
''' Reaches Valrifen's forms as the program joins them: its main window is the default instance
''' (My.Forms), Start Labsim opens the labs window, and the tree and menus are clicked as a user would.
''' </summary>
Public Module LabsUi
    ''' <summary>
    ''' Static and NonPublic are included because the My project type, its Forms property and
    ''' Modsavelabs' globals are reached across the assembly by reflection, and module members are
    ''' Shared.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Valrifen's main window: the default instance that frmlabs shows again.</summary>
    Public Function MainWindow() As frmlabsimmain
        ' My.MyProject is Friend to Valrifen, so it is fetched by name, and its Forms property is
        ' Shared, hence GetValue(Nothing). The frmlabsimmain property of My.Forms returns the
        ' default instance and builds a new one when none exists or the last was disposed, so
        ' every call gives the same window until Finish disposes it.
        Dim myproject = GetType(frmlabs).Assembly.GetType("Valrifen.My.MyProject")
        Dim forms = myproject.GetProperty("Forms", Flags).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty("frmlabsimmain").GetValue(forms), frmlabsimmain)
    End Function

    ''' <summary>A control or menu item of a form, by its designer name.</summary>
    Public Function Item(ByVal owner As Object, ByVal name As String) As Object
        ' Looks up a property, not a field, so the name must be a property of the owner's runtime
        ' type, as VB makes of WithEvents variables. A wrong name makes GetProperty return Nothing
        ' and this line throw NullReferenceException.
        Return owner.GetType().GetProperty(name, Flags).GetValue(owner)
    End Function

    ''' <summary>A global of Valrifen's Modsavelabs (gstrlabprofile, gintprevlabind …).</summary>
    Public Sub SetGlobal(ByVal name As String, ByVal value As Object)
        ' Modsavelabs is a module, so its members are Shared and the field is set with a Nothing
        ' target. The value must fit the field's type, for example a String for gstrlabprofile and
        ' an Integer for gintprevlabind.
        GetType(frmlabs).Assembly.GetType("Valrifen.Modsavelabs").GetField(name, Flags).SetValue(Nothing, value)
    End Sub

    ''' <summary>
    ''' Errors of the lab windows while a test runs, kept (under Mono an unhandled UI error runs
    ''' Application.Exit, which would end the whole test run) and failed at the test's end.
    ''' </summary>
    Public ReadOnly LabErrors As New List(Of Exception)

    ''' <summary>
    ''' Runs on the UI thread for each unhandled exception from a window's handlers, so a failing
    ''' click leaves the test running and is reported by Finish.
    ''' </summary>
    Private Sub KeepLabError(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        LabErrors.Add(e.Exception)
    End Sub

    ''' <summary>The main window shown, then Start Labsim: the labs window it opens.</summary>
    Public Function OpenLabs() As frmlabs
        ' Added on every call and removed once in Finish, so each OpenLabs must be paired with one
        ' Finish. A second OpenLabs before it would record each error twice.
        AddHandler Application.ThreadException, AddressOf KeepLabError
        MainWindow().Show()
        Ui.Pump(100)
        ' The click goes through the designer button's own Click handler, the same code a user's
        ' click runs, which opens the labs window.
        CType(Item(MainWindow(), "butlabmanual"), Button).PerformClick()
        Ui.Pump(300)
        Return Ui.OpenForm(Of frmlabs)()
    End Function

    Public Function Tree(ByVal labs As frmlabs) As TreeView
        Return CType(Item(labs, "trlabexercise"), TreeView)
    End Function

    ''' <summary>
    ''' Searches only two levels, sections first and then each section's labs, and returns the first
    ''' node whose text matches exactly, so a section and a lab with the same text yield the
    ''' section. An unknown text gives Nothing, which ClickNode passes on as the event's node.
    ''' </summary>
    Public Function Node(ByVal labs As frmlabs, ByVal text As String) As TreeNode
        For Each section As TreeNode In Tree(labs).Nodes
            If section.Text = text Then Return section
            For Each lab As TreeNode In section.Nodes
                If lab.Text = text Then Return lab
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>Clicks a tree node with the given button, as the mouse does.</summary>
    Public Sub ClickNode(ByVal labs As frmlabs, ByVal text As String, ByVal button As MouseButtons)
        Dim nd = Node(labs, text)
        ' OnNodeMouseClick is protected, so it is invoked by reflection. It raises NodeMouseClick
        ' with the given node and button, one click at 0,0, so the tree's handlers run as for a
        ' real click without any mouse input.
        GetType(TreeView).GetMethod("OnNodeMouseClick", Flags).Invoke(Tree(labs), {New TreeNodeMouseClickEventArgs(nd, button, 1, 0, 0)})
        Ui.Pump(100)
    End Sub

    ''' <summary>Right-clicks a node, then picks an item of its menu.</summary>
    Public Sub PopupItem(ByVal labs As frmlabs, ByVal text As String, ByVal menuitem As String)
        ClickNode(labs, text, MouseButtons.Right)
        ' The strip is closed before the item's PerformClick so no menu is left open once the
        ' item's handler runs. That handler still sees whatever the right-click set.
        CType(Item(labs, "popupmenu"), ContextMenuStrip).Close()
        CType(Item(labs, menuitem), ToolStripMenuItem).PerformClick()
        Ui.Pump(200)
    End Sub

    ''' <summary>
    ''' Once a (modal) form of type T shows, runs the action on it; if the action fails, the error
    ''' is kept with the lab errors and the form closed, so that its modal loop ends.
    ''' </summary>
    Public Sub WhenShown(Of T As Form)(ByVal action As Action(Of T))
        ' Must be called before the step that opens the form: a modal form blocks its caller, and
        ' this timer only ticks from the message loop running inside that form.
        Dim tm As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f = Ui.OpenForm(Of T)()
                                ' Polls every 50 ms until a visible T is found. The timer is
                                ' stopped and disposed before the action, so the action runs at
                                ' most once even if it opens further modal loops.
                                If f Is Nothing OrElse Not f.Visible Then Return
                                tm.Stop()
                                tm.Dispose()
                                Try
                                    action(f)
                                Catch ex As Exception
                                    LabErrors.Add(ex)
                                    f.Close()
                                End Try
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>
    ''' The labs window gets the focus back, as after a dialog or a lab window closes (Xvfb has no
    ''' window manager to raise Activated).
    ''' </summary>
    Public Sub Activated(ByVal labs As frmlabs)
        Ui.Pump(100)
        ' OnActivated is protected, so reflection raises the form's Activated event directly, and
        ' the labs window's handlers run as if the focus had returned.
        GetType(Form).GetMethod("OnActivated", Flags).Invoke(labs, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The WM_ACTIVATE that a window manager hands the labs window as the focus leaves it (active
    ''' False) or comes back (True); Xvfb here has none, so the test hands it on as X11 would.
    ''' </summary>
    Public Sub Activation(ByVal labs As frmlabs, ByVal active As Boolean)
        ' 0x6 is WM_ACTIVATE: a wParam of 1 is WA_ACTIVE and 0 is WA_INACTIVE, and the zero lParam
        ' names no other window. Reading Handle creates the handle if needed. Sending the message
        ' through Form's own WndProc lets the form's usual activation handling run, rather than
        ' calling handlers directly.
        GetType(Form).GetMethod("WndProc", Flags).Invoke(labs, {Message.Create(labs.Handle, &H6, New IntPtr(If(active, 1, 0)), IntPtr.Zero)})
        Ui.Pump(100)
    End Sub

    ''' <summary>Clicks a lab, then the given button of the View / Load dialog it opens.</summary>
    Public Sub ChooseLab(ByVal labs As frmlabs, ByVal text As String, ByVal dialogbutton As String)
        ' The watcher is armed before the click because the dialog is modal and ClickNode does not
        ' return while it is up. The button, such as butloadlab, butviewlab or butcancel, is found
        ' by name anywhere in the dialog's control tree.
        WhenShown(Of frmviewandloadlab)(Sub(f) CType(f.Controls.Find(dialogbutton, True)(0), Button).PerformClick())
        ClickNode(labs, text, MouseButtons.Left)
        Ui.Pump(200)
    End Sub

    Public Function IsOpen(ByVal name As String) As Boolean
        ' Matches by the form's Name, not its type, and ignores disposed forms still in the list.
        Return Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Name = name AndAlso Not f.IsDisposed)
    End Function

    ''' <summary>
    ''' Ends a test: closes the labs window as the user does (it shows the main window again), then
    ''' disposes what is left; the main window is never closed (its FormClosing ends the program).
    ''' </summary>
    Public Sub Finish()
        ' The labs window is closed, not disposed, so its closing handlers run first; the tests on
        ' the main window and on lab windows rely on them.
        Dim labs = Ui.OpenForm(Of frmlabs)()
        If labs IsNot Nothing Then labs.Close()
        Ui.Pump(100)
        ' ToList takes a copy because disposing a form removes it from OpenForms while the loop
        ' walks it. Only the main window and forms named with a frm prefix, in any case, are
        ' disposed. Disposing the main window makes the next MainWindow call build a new default
        ' instance.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf f Is frmlabsimmain OrElse f.Name.StartsWith("frm", StringComparison.OrdinalIgnoreCase) Then f.Dispose()
        Next
        ' The shared globals are reset so the next test starts with no lab chosen, no profile and
        ' no previous lab index, whatever this test left.
        lab_ind = 0
        lab_name = ""
        frm_load_labs = False
        blnlabmanual = False
        SetGlobal("gstrlabprofile", "")
        SetGlobal("gintprevlabind", 0)
        ' Removed before the assertion, so a failing test does not leave its handler attached for
        ' the next one.
        RemoveHandler Application.ThreadException, AddressOf KeepLabError
        ' The list is copied and cleared before asserting, so a failure here still leaves it empty
        ' for the next test.
        Dim errors = LabErrors.ToList()
        LabErrors.Clear()
        Assert.Empty(errors)
    End Sub
End Module

''' <summary>
''' Each test starts from TestDb.Fresh(), seeds rows or files, opens the labs window and calls
''' Finish in a Finally block. That way forms, globals and the error handler are reset even when an
''' assertion fails.
''' </summary>
Public Class LabsWindowTests
    ''' <summary>Seeded state: 14 completed, 11 attempted, 1 bookmarked, the rest not attempted.</summary>
    Private Sub SeedStates()
        ' In the tree these rows come out as lab 14 (User account settings) LightGreen, lab 11
        ' (Windows 7 features) Orange and the bookmarked lab bold, while untouched labs such as 13
        ' stay Black.
        Scalar("update labex_expln set last_attempted=1, lab_completed=1 where labind=14")
        Scalar("update labex_expln set last_attempted=1 where labind=11")
        Scalar("update labex_expln set lab_bookmarked=1 where labind=1")
    End Sub

    ''' <summary>Seeded answer file of a lab, named in its row.</summary>
    Private Function SeedAnswerFile(Optional ByVal labind As Integer = 14) As String
        ' The file goes to lab_conf under App_path(); for labind 7 it is aplus_7-def.con, and the
        ' row is updated to name it and mark the lab attempted. Its content does not matter,
        ' because the reset tests check only that the file is deleted.
        Dim folder = IO.Path.Combine(App_path(), "lab_conf")
        IO.Directory.CreateDirectory(folder)
        Dim file = IO.Path.Combine(folder, "aplus_" & labind & "-def.con")
        IO.File.WriteAllText(file, "x" & vbCrLf)
        Scalar("update labex_expln set last_attempted=1, lab_conf_filename='aplus_" & labind & "-def.con' where labind=" & labind)
        Return file
    End Function

    <Fact>
    Public Sub TreeIsBuiltFromTheListAndColouredByState()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       SeedStates()
                       Dim labs = OpenLabs()
                       ' While the labs window is up, the main window is hidden.
                       Assert.False(MainWindow().Visible)
                       Assert.Equal(9, Tree(labs).Nodes.Count)
                       ' Each labname= line of labs-sim.txt becomes one lab node, so the number of
                       ' such lines equals the sum of the sections' child counts.
                       Assert.Equal(IO.File.ReadAllLines(IO.Path.Combine(App_path(), "labs-sim.txt")).Count(Function(l) l.StartsWith("labname=")), Tree(labs).Nodes.Cast(Of TreeNode)().Sum(Function(s) s.Nodes.Count))
                       ' Colours follow SeedStates: completed is LightGreen, attempted only is
                       ' Orange, untouched is Black, and a bookmarked lab is drawn bold.
                       Assert.Equal(Color.LightGreen, Node(labs, "User account settings").ForeColor)
                       Assert.Equal(Color.Orange, Node(labs, "Windows 7 features").ForeColor)
                       Assert.Equal(Color.Black, Node(labs, "Format a volume as NTFS").ForeColor)
                       Assert.True(Node(labs, "Install memory modules").NodeFont.Bold)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub LabsOutsideTheChosenProfileAreGrey()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Scalar("insert into lab_profconfig (profname, showanswer, verifyans, viewlab, userprof) values ('class1', 1, 1, 1, 1)")
                       ' The insert-select gives lab 14 the profind that the previous insert
                       ' created, so class1 holds only that lab.
                       Scalar("insert into lab_conf (profind, labind) select profind, 14 from lab_profconfig where profname='class1'")
                       MainWindow().Show()
                       ' The profile global is set after the main window exists and before Start
                       ' Labsim, so the labs window finds it when it builds the tree.
                       SetGlobal("gstrlabprofile", "class1")
                       Dim labs = OpenLabs()
                       ' Lab 14, inside the profile and unseeded, is Black, while lab 11, outside
                       ' it, is DarkGray.
                       Assert.Equal(Color.Black, Node(labs, "User account settings").ForeColor)
                       Assert.Equal(Color.DarkGray, Node(labs, "Windows 7 features").ForeColor)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ManualLoadsAndASectionClickJumpsToIt()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Dim labs = OpenLabs()
                       Assert.EndsWith("A+ Manual.pdf", labs.adobereader.src)
                       Dim pdf = IO.File.ReadAllText(labs.adobereader.src)
                       ' The first four characters are the PDF header, which shows the src file is
                       ' a readable PDF.
                       Assert.Equal("%PDF", pdf.Substring(0, 4))
                       ' every lab's destination in the list (labpath=A+Manual.pdf #labN) is in the decrypted manual
                       For Each labpath In IO.File.ReadAllLines(IO.Path.Combine(App_path(), "labs-sim.txt")).Where(Function(l) l.StartsWith("labpath="))
                           ' A line ending in #lab7, for example, is split at # and the text
                           ' (lab7) is searched for, the form a named destination takes as a PDF
                           ' literal string.
                           Assert.Contains("(" & labpath.Split("#"c)(1) & ")", pdf)
                       Next
                       ClickNode(labs, "Networking", MouseButtons.Left)
                       ' A section click sets the named destination to the section's name in lower
                       ' case.
                       Assert.Equal("networking", labs.adobereader.NamedDest)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadLabOpensTheLabWindowForItsType()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Dim labs = OpenLabs()
                       ChooseLab(labs, "User account settings", "butloadlab")
                       ' Loading sets the shared lab index and type and opens the lab window for
                       ' type CP.
                       Assert.Equal(14, lab_ind)
                       Assert.Equal("CP", lab_type)
                       Assert.True(IsOpen("frmuseraccountsettings"))
                       Assert.Contains("Lab has been loaded to the simulator", Ui.Messages)
                       ' The manual also jumps to lab14, the prefix lab followed by the lab index.
                       Assert.Equal("lab14", labs.adobereader.NamedDest)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ViewLabSavesTheLoadedLabAndJumpsTheManual()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Dim labs = OpenLabs()
                       ChooseLab(labs, "User account settings", "butloadlab")
                       ChooseLab(labs, "Windows 7 features", "butviewlab")
                       ' Viewing a second lab while lab 14 is loaded saves lab 14 as attempted and
                       ' unloads it, setting lab_ind back to 0. It also jumps the manual to lab11
                       ' and opens no lab window.
                       Assert.True(CBool(Scalar("select last_attempted from labex_expln where labind=14")))
                       Assert.Equal(0, lab_ind)
                       Assert.Equal("lab11", labs.adobereader.NamedDest)
                       Assert.False(IsOpen("frmwindows7features"))
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelLeavesNoLabChosen()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Dim labs = OpenLabs()
                       ChooseLab(labs, "User account settings", "butcancel")
                       Assert.Equal(0, lab_ind)
                       Assert.Equal("", lab_name)
                       Assert.False(IsOpen("frmuseraccountsettings"))
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ResettingTheLoadedLabClearsItAndReopensIt()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       ' Lab 7 first gets an answer file and an attempted row, so the reset has
                       ' something to clear.
                       Dim file = SeedAnswerFile(7)
                       Dim labs = OpenLabs()
                       PopupItem(labs, "Arrange the troubleshooting steps", "mnuloadlab")
                       ' The window from the first load is kept so the test can show that the
                       ' reset disposes it and opens a fresh frmlabsimulator1.
                       Dim first = Ui.OpenForm(Of frmlabsimulator1)()
                       Ui.Answers.Enqueue("Yes")
                       PopupItem(labs, "Arrange the troubleshooting steps", "mnuresetlabs")
                       Assert.False(IO.File.Exists(file))
                       Assert.Equal("UA", Scalar("select lab_conf_filename from labex_expln where labind=7"))
                       Assert.False(CBool(Scalar("select last_attempted from labex_expln where labind=7")))
                       Assert.True(CBool(Scalar("select lab_reset from labex_expln where labind=7")))
                       Assert.True(first.IsDisposed)
                       Assert.True(IsOpen("frmlabsimulator1"))
                       Assert.Contains("Lab has been reset to default values", Ui.Messages)
                       Assert.Equal(Color.Black, Node(labs, "Arrange the troubleshooting steps").ForeColor)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ResettingAWindows7LabClearsItsOwnAnswerOnly()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       SeedStates()
                       Dim labs = OpenLabs()
                       ' Answers as two loaded Windows 7 labs hold them (the labs window's Load clears them all).
                       Scalar("update waptypeques set userans='Generic PnP Monitor' where labind=11")
                       ' The row for labind 99 holds another lab's answer. Resetting lab 11 must
                       ' turn only lab 11's userans back to UA and leave this one as it is.
                       Scalar("insert into waptypeques (labind, devname, devtype, devvalue, devfldtype, userans) values (99, 'igdkmd64.sys', 'w7', 'Intel(R) HD Graphics', 'device', 'Intel(R) HD Graphics')")
                       Ui.Answers.Enqueue("Yes")
                       PopupItem(labs, "Windows 7 features", "mnuresetlabs")
                       Assert.Equal("UA", Scalar("select userans from waptypeques where labind=11"))
                       Assert.Equal("Intel(R) HD Graphics", Scalar("select userans from waptypeques where labind=99"))
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ARightClickedLabKeepsItsOwnStateWhenTheLabsWindowIsActivated()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       SeedStates()
                       Dim labs = OpenLabs()
                       ChooseLab(labs, "Windows 7 features", "butloadlab")
                       Ui.Answers.Enqueue("Yes")
                       ' The reset targets lab 14 while lab 11 is the lab loaded.
                       PopupItem(labs, "User account settings", "mnuresetlabs")
                       Assert.Equal(Color.Black, Node(labs, "User account settings").ForeColor)
                       ' Raising Activated must not repaint the reset lab from older state: it
                       ' stays Black, and the loaded lab keeps Orange.
                       Activated(labs)
                       Assert.Equal(Color.Black, Node(labs, "User account settings").ForeColor)
                       Assert.Equal(Color.Orange, Node(labs, "Windows 7 features").ForeColor)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ALabLoadedFromTheDialogRecoloursItsNodeWhenItCloses()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Dim labs = OpenLabs()
                       ' An activation comes first, so the deactivation inside the dialog and the
                       ' reactivation after the lab window closes make the sequence a window
                       ' manager would send.
                       Activation(labs, True)
                       ' the dialog takes the focus while the labs window is disabled, then loads the lab
                       WhenShown(Of frmviewandloadlab)(Sub(f)
                                                           Activation(labs, False)
                                                           CType(f.Controls.Find("butloadlab", True)(0), Button).PerformClick()
                                                       End Sub)
                       ClickNode(labs, "Install memory modules", MouseButtons.Left)
                       Ui.Pump(200)
                       ' Closing the lab window and then reactivating the labs window is what
                       ' recolours Install memory modules Orange, as attempted.
                       Ui.OpenForm(Of frmlabsimulator)().Close()
                       Activation(labs, True)
                       Assert.Equal(Color.Orange, Node(labs, "Install memory modules").ForeColor)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub RightClickViewJumpsTheManualToTheLab()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Dim labs = OpenLabs()
                       PopupItem(labs, "Format a volume as NTFS", "mnuviewlab")
                       Assert.Equal("lab13", labs.adobereader.NamedDest)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadLabAfterAResetClearsTheResetFlag()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       SeedStates()
                       Dim labs = OpenLabs()
                       PopupItem(labs, "User account settings", "mnuloadlab")
                       Ui.Answers.Enqueue("Yes")
                       PopupItem(labs, "User account settings", "mnuresetlabs")
                       PopupItem(labs, "Windows 10 settings", "mnuloadlab")
                       ' Loading another lab, 18, after resetting 14 clears 14's lab_reset flag.
                       Assert.False(CBool(Scalar("select lab_reset from labex_expln where labind=14")))
                       Assert.Equal(18, lab_ind)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub BookmarkAndClearALab()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Dim labs = OpenLabs()
                       ' The same menu item toggles: the first click sets lab_bookmarked and bolds
                       ' the node, and the second click clears both.
                       PopupItem(labs, "Format a volume as NTFS", "mnubookmarklab")
                       Assert.True(CBool(Scalar("select lab_bookmarked from labex_expln where labind=13")))
                       Assert.True(Node(labs, "Format a volume as NTFS").NodeFont.Bold)
                       Ui.Answers.Enqueue("Yes")
                       PopupItem(labs, "Format a volume as NTFS", "mnubookmarklab")
                       Assert.False(CBool(Scalar("select lab_bookmarked from labex_expln where labind=13")))
                       Assert.False(Node(labs, "Format a volume as NTFS").NodeFont.Bold)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SectionMenuBookmarksAndClearsAllItsLabs()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Dim labs = OpenLabs()
                       PopupItem(labs, "Networking", "mnubookmarklab")
                       ' Networking holds labs 8, 9 and 10. CLng makes the count a Long to match
                       ' 3L.
                       Assert.Equal(3L, CLng(Scalar("select count(*) from labex_expln where lab_bookmarked=1 and labind in (8,9,10)")))
                       PopupItem(labs, "Networking", "mnubookmarklab")
                       ' A second click on the section clears them, leaving no bookmark anywhere.
                       Assert.Equal(0L, CLng(Scalar("select count(*) from labex_expln where lab_bookmarked=1")))
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SectionMenuResetsAllItsLabs()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Dim file = SeedAnswerFile()
                       SeedStates()
                       Dim labs = OpenLabs()
                       Ui.Answers.Enqueue("Yes")
                       PopupItem(labs, "Security", "mnuresetlabs")
                       ' Resetting Security clears lab 14 (its file deleted, no longer attempted,
                       ' its node Black) but leaves lab 11 attempted, since 11 lies in another
                       ' section.
                       Assert.False(IO.File.Exists(file))
                       Assert.False(CBool(Scalar("select last_attempted from labex_expln where labind=14")))
                       Assert.Equal(Color.Black, Node(labs, "User account settings").ForeColor)
                       Assert.True(CBool(Scalar("select last_attempted from labex_expln where labind=11")))
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub FileResetAllLabs()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Dim file = SeedAnswerFile()
                       SeedStates()
                       Dim labs = OpenLabs()
                       ' The File menu is clicked before its item, as a user opens it.
                       CType(Item(labs, "mnufile"), ToolStripMenuItem).PerformClick()
                       Ui.Answers.Enqueue("Yes")
                       CType(Item(labs, "mnuresetalllabs"), ToolStripMenuItem).PerformClick()
                       Ui.Pump(200)
                       Assert.False(IO.File.Exists(file))
                       ' All progress flags in labex_expln are cleared, and every labcpex_answers
                       ' row is back to NA.
                       Assert.Equal(0L, CLng(Scalar("select count(*) from labex_expln where last_attempted=1 or lab_completed=1")))
                       Assert.Equal(0L, CLng(Scalar("select count(*) from labcpex_answers where labuseranswers<>'NA'")))
                       Assert.Equal(Color.Black, Node(labs, "User account settings").ForeColor)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub FileClearAllBookmarks()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       SeedStates()
                       Dim labs = OpenLabs()
                       CType(Item(labs, "mnufile"), ToolStripMenuItem).PerformClick()
                       CType(Item(labs, "mnuclearallbookmarks"), ToolStripMenuItem).PerformClick()
                       Ui.Pump(100)
                       Assert.Equal(0L, CLng(Scalar("select count(*) from labex_expln where lab_bookmarked=1")))
                       Assert.False(Node(labs, "Install memory modules").NodeFont.Bold)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub FileViewBookmarkedLabsOnly()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       SeedStates()
                       Dim labs = OpenLabs()
                       CType(Item(labs, "mnufile"), ToolStripMenuItem).PerformClick()
                       CType(Item(labs, "mnuviewbookmarklabs"), ToolStripMenuItem).PerformClick()
                       Ui.Pump(100)
                       ' Only sections holding a bookmarked lab are expanded, and with SeedStates'
                       ' single bookmark that is PC Hardware.
                       Dim expanded = Tree(labs).Nodes.Cast(Of TreeNode)().Where(Function(s) s.IsExpanded).Select(Function(s) s.Text)
                       Assert.Equal({"PC Hardware"}, expanded.ToArray())
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingTheLabsWindowClosesTheLabWindowsAndShowsTheMainWindow()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Dim labs = OpenLabs()
                       ChooseLab(labs, "Arrange the troubleshooting steps", "butloadlab")
                       ' A second lab window open beside it, as a lab's own dialogs are (the w10 lab's sim form).
                       gintqid = 18
                       Dim second As New frmwindows10labs
                       second.Show()
                       CType(Item(labs, "mnufile"), ToolStripMenuItem).PerformClick()
                       ' Exit closes the labs window, which must close both lab windows, show the
                       ' main window again and set lab_ind back to 0.
                       CType(Item(labs, "mnuexit"), ToolStripMenuItem).PerformClick()
                       Ui.Pump(200)
                       Assert.False(IsOpen("frmlabsimulator1"))
                       Assert.False(IsOpen("frmwindows10labs"))
                       Assert.True(MainWindow().Visible)
                       Assert.Equal(0, lab_ind)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub
End Class
