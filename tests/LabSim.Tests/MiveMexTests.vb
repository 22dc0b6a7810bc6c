Imports System.Reflection
Imports MiveMex

''' <summary>
''' MiveMex: the exam mode window, each sim question from Start to its stored answer, the correct
''' answer, the previous report, the launcher and the program's start.
''' </summary>
Public Class MiveMexTests
    Implements IDisposable

    ' ---- helpers: open a question from frmmode, click a region of the sim's picture by name ----

    ''' <summary>Opens frmmode, starts question qid there and returns the sim form it opened.</summary>
    Private Shared Function Start(ByVal qid As Integer) As Form
        ' Each call starts from a fresh test database, so any stored answer read later was written
        ' during this test.
        TestDb.Fresh()
        Dim mode As New frmmode
        mode.Show()
        Dim lst = CType(Ctl(mode, "lstques"), ListBox)
        ' The trailing space keeps the prefix exact: for qid 10, "Question 10 " does not match
        ' "Question 101 (alc)". FindIndex gives -1 when no item matches, which leaves the list
        ' with no selection.
        lst.SelectedIndex = lst.Items.Cast(Of String)().ToList().FindIndex(Function(s) s.StartsWith("Question " & qid & " "))
        CType(Ctl(mode, "butstart"), Button).PerformClick()
        Ui.Pump(50)
        ' The sim is taken to be the most recently opened form, so any other form that butstart
        ' opened after it would be returned instead.
        Return Application.OpenForms.Cast(Of Form)().Last()
    End Function

    Private Shared Function Ctl(ByVal f As Form, ByVal name As String) As Control
        ' Child controls are searched at every depth; Single throws when the name is missing or
        ' when two nested controls share it, so a wrong name fails the test at once.
        Return f.Controls.Find(name, True).Single()
    End Function

    ''' <summary>A menu item of the form, by its field name.</summary>
    Private Shared Function Menu(ByVal f As Form, ByVal name As String) As ToolStripMenuItem
        ' The item is read as an instance property, public or not; for an unknown name GetProperty
        ' returns Nothing, and GetValue then throws.
        Return CType(f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f), ToolStripMenuItem)
    End Function

    ''' <summary>Raises a control's event as the user's mouse or keyboard would (OnClick, OnMouseDown …).</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        ' This finds the protected On… method whose one parameter is exactly the runtime type of
        ' e, so OnMouseDown needs a MouseEventArgs and OnKeyPress a KeyPressEventArgs; invoking it
        ' runs the control's handlers as a real event would.
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        Ui.Pump(20)
    End Sub

    ''' <summary>Clicks the middle of region name (netdgm_devcoord) on the sim's picture.</summary>
    Private Shared Sub Click(ByVal f As Form, ByVal name As String, Optional ByVal button As MouseButtons = MouseButtons.Left)
        Dim cmd = con.CreateCommand()
        ' The region centre is in the picture's own coordinates. For example, CtlLeft 100 and
        ' CtlWidth 41 give 120 either way: integer division gives 100 + 20, and real division
        ' gives 120.5, which CInt rounds to the even 120.
        cmd.CommandText = "select CtlLeft + CtlWidth / 2, CtlTop + CtlHeight / 2 from netdgm_devcoord where CtlType='Panel' and devname=?"
        Dim p = cmd.CreateParameter()
        p.Value = name
        cmd.Parameters.Add(p)
        Dim x, y As Integer
        Using dr = cmd.ExecuteReader()
            ' A missing region fails with its name in the message, instead of failing later with a
            ' cast error.
            Assert.True(dr.Read(), "no region " & name)
            x = CInt(dr(0))
            y = CInt(dr(1))
        End Using
        ' Each sim draws on one of these three pictures; First throws when the form has none of
        ' them.
        Dim pic = f.Controls.OfType(Of PictureBox)().First(Function(c) {"picwupdate", "picacclockpolicy", "picmobdev"}.Contains(c.Name))
        ' The mouse reaches only a region that no visible control (the search box …) covers.
        Assert.Same(pic, f.GetChildAtPoint(New Drawing.Point(pic.Left + x, pic.Top + y), GetChildAtPointSkip.Invisible))
        ' The event goes straight to the picture with one click and a zero wheel delta. The
        ' assertion above, where pic.Left + x turns picture coordinates into form coordinates, is
        ' what stops it from reaching a region that a real mouse could not.
        Raise(pic, "OnMouseDown", New MouseEventArgs(button, 1, x, y, 0))
    End Sub

    ''' <summary>The stored user answer of question qid.</summary>
    Private Shared Function Answer(ByVal qid As Integer) As String
        Dim cmd = con.CreateCommand()
        ' The positional ? parameter is filled from qid below.
        cmd.CommandText = "select userans from tbl_sim1quesans where qid=?"
        Dim p = cmd.CreateParameter()
        p.Value = qid
        cmd.Parameters.Add(p)
        ' A NULL userans makes CStr throw InvalidCastException; an unanswered question is expected
        ' to read "NA" instead.
        Return CStr(cmd.ExecuteScalar())
    End Function

    ''' <summary>Acts on the modal form of type T as soon as it shows.</summary>
    Private Shared Sub WhenShown(Of T As Form)(ByVal act As Action(Of T))
        ' Arm this before the click that opens the dialog: a modal dialog blocks that click, but
        ' its own message loop still runs this timer's ticks every 50 ms.
        Dim tm As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f = Ui.OpenForm(Of T)()
                                ' Ticks that come before the form exists, or while it is hidden,
                                ' do nothing, and the timer keeps polling.
                                If f Is Nothing OrElse Not f.Visible Then Exit Sub
                                ' The timer is disposed before act runs, so act runs only once,
                                ' even when it opens or closes further modal dialogs.
                                tm.Dispose()
                                act(f)
                            End Sub
        ' If no form of type T ever becomes visible, the timer keeps ticking and act never runs.
        tm.Start()
    End Sub

    ''' <summary>
    ''' Closing frmmode, frmexnetsim or frmsingleuser ends the program (Application.Exit), so they
    ''' are disposed instead; the sims and dialogs are closed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit creates a new instance for each test and disposes it afterwards, so this cleanup
        ' runs after every Fact.
        Ui.Run(Sub()
                   ' The newest forms go first, so dialogs and sims close before the windows that
                   ' opened them; ToList takes a copy because closing or disposing removes forms
                   ' from OpenForms while it is being walked.
                   For Each f In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                       If TypeOf f Is frmmode OrElse TypeOf f Is frmexnetsim OrElse TypeOf f Is frmsingleuser Then
                           f.Dispose()
                       ElseIf f.GetType() IsNot GetType(Form) Then
                           f.Close()
                       End If
                   Next
                   Ui.Pump(50)
                   ' These globals outlive the forms, so they are reset here to keep one test's
                   ' flags from reaching the next.
                   gblnsim3clk = False
                   blnsim3showansclk = False
                   gblnResOpen = False
               End Sub)
    End Sub

    ' ---- alc: account lockout policy ----

    <Fact>
    Public Sub AlcSearchThenThresholdIsStored()
        Ui.Run(Sub()
                   Dim f = Start(101)
                   Dim search = Ctl(f, "txtsearch")
                   search.Text = "local policy"
                   ' ChrW(13) is the character the Enter key sends, so the search text is
                   ' submitted.
                   Raise(search, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                   ' This is armed before the Click below, which is expected to open the threshold
                   ' dialog modally; five presses of butup and then OK are expected to leave "5"
                   ' as the stored answer.
                   WhenShown(Of frmlockoutthreshold)(Sub(d)
                                                         For i = 1 To 5
                                                             CType(Ctl(d, "butup"), Button).PerformClick()
                                                         Next
                                                         CType(Ctl(d, "butok"), Button).PerformClick()
                                                     End Sub)
                   Click(f, "alc5")
                   ' The double-click on the picture finishes the question, and the answer is read
                   ' right after it.
                   Raise(Ctl(f, "picacclockpolicy"), "OnDoubleClick", EventArgs.Empty)
                   Assert.Equal("5", Answer(101))
               End Sub)
    End Sub

    <Fact>
    Public Sub AlcSearchSuggestionOpensThePolicyScreen()
        Ui.Run(Sub()
                   Dim f = Start(101)
                   Dim search = Ctl(f, "txtsearch")
                   search.Text = "local"
                   ' A space is sent instead of Enter; the suggestion list lsttext is then
                   ' expected to hold at least one entry, and the first one is clicked.
                   Raise(search, "OnKeyPress", New KeyPressEventArgs(" "c))
                   Dim lst = CType(Ctl(f, "lsttext"), ListBox)
                   lst.SelectedIndex = 0
                   Raise(lst, "OnClick", EventArgs.Empty)
                   ' Region alc5 (the threshold) is on the policy screen only.
                   Click(f, "alc5")
               End Sub)
    End Sub

    <Fact>
    Public Sub AlcControlPanelThenPasswordPolicyIsStored()
        Ui.Run(Sub()
                   Dim f = Start(102)
                   Click(f, "stsearch2")
                   Click(f, "alc1")
                   Click(f, "alc3")
                   ' Before the dialog opens, the local security label must read Disabled; the
                   ' dialog then checks rdopassenabled and the answer becomes "enabled".
                   Assert.Equal("Disabled", Ctl(f, "lbllocalsec").Text)
                   WhenShown(Of frmpasswordpolicy)(Sub(d)
                                                       CType(Ctl(d, "rdopassenabled"), RadioButton).Checked = True
                                                       CType(Ctl(d, "butok"), Button).PerformClick()
                                                   End Sub)
                   Click(f, "alc9")
                   Raise(Ctl(f, "picacclockpolicy"), "OnDoubleClick", EventArgs.Empty)
                   Assert.Equal("enabled", Answer(102))
               End Sub)
    End Sub

    ' ---- mapp: mobile device ----

    <Fact>
    Public Sub MobileWifiWrongPasswordIsRefusedRightOneStored()
        Ui.Run(Sub()
                   Dim f = Start(103)
                   Click(f, "wifinet1")
                   Click(f, "wifinet2")
                   Click(f, "wifinet3")
                   ' A wrong password and then an empty one must each be refused with the same
                   ' message, while the stored answer stays "NA".
                   Ctl(f, "txtwifipass").Text = "wrongpass"
                   CType(Ctl(f, "butconnect"), Button).PerformClick()
                   Assert.Equal("Please enter the correct Wi-Fi password", Ui.Messages.Last())
                   Assert.Equal("NA", Answer(103))
                   Ctl(f, "txtwifipass").Text = ""
                   CType(Ctl(f, "butconnect"), Button).PerformClick()
                   Assert.Equal("Please enter the correct Wi-Fi password", Ui.Messages.Last())
                   Assert.Equal("NA", Answer(103))
                   Ctl(f, "txtwifipass").Text = "cert@1234"
                   CType(Ctl(f, "butconnect"), Button).PerformClick()
                   Assert.Equal("cert@1234", Answer(103))
                   ' The right password is expected to be stored as the answer and to dispose the
                   ' sim form.
                   Assert.True(f.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub MobileEmailAccountIsStored()
        Ui.Run(Sub()
                   Dim f = Start(104)
                   ' The four regions are clicked in this order to reach the screen that holds
                   ' txtemailadd.
                   For Each r In {"conmailserv1", "conmailserv2", "conmailserv3", "conmailserv4"}
                       Click(f, r)
                   Next
                   Ctl(f, "txtemailadd").Text = "user@example.com"
                   Click(f, "conmailserv6")
                   Ctl(f, "txtpasswd").Text = "cert@123"
                   Click(f, "conmailserv11")
                   Click(f, "conmailserv15")
                   Click(f, "conmailserv19")
                   Click(f, "conmailserv20")
                   Ctl(f, "txtusername").Text = "test"
                   Click(f, "conmailserv23")
                   ' The answer joins the address, the password and the user name with '#'.
                   Assert.Equal("user@example.com#cert@123#test", Answer(104))
                   Assert.Equal("connecting smart phone to email server Is done", Ui.Messages.Last())
               End Sub)
    End Sub

    ' ---- w10: one test per sub-lab ----

    <Fact>
    Public Sub W10StartupProgramDisabled()
        Ui.Run(Sub()
                   Dim f = Start(111)
                   Click(f, "endisstartupprog1")
                   Click(f, "endisstartupprog2")
                   Assert.Equal("Enabled", Ctl(f, "lblendisable").Text)
                   ' The right-click is expected to make the context menu available; its
                   ' mnudisable item is then invoked through Menu, and the answer becomes "no"
                   ' while the label reads Disabled.
                   Click(f, "endisstartupprog3", MouseButtons.Right)
                   Menu(f, "mnudisable").PerformClick()
                   Assert.Equal("no", Answer(111))
                   Assert.Equal("Disabled", Ctl(f, "lblendisable").Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub W10RefreshRate()
        Ui.Run(Sub()
                   Dim f = Start(112)
                   Click(f, "refreshrate1")
                   Click(f, "refreshrate5")
                   ' Choosing index 5 of cborefreshrate is expected to store the answer "5".
                   CType(Ctl(f, "cborefreshrate"), ComboBox).SelectedIndex = 5
                   Click(f, "refreshrate7")
                   Assert.Equal("5", Answer(112))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10PowerAndSleep()
        Ui.Run(Sub()
                   Dim f = Start(113)
                   Click(f, "powerandseelp1")
                   Click(f, "powerandsleep3")
                   Dim i = 0
                   For Each c In {"cboscreen1", "cboscreen2", "cbosleep1", "cbosleep2"}
                       ' Indexes 4, 5, 2 and 3 go to the four combo boxes in turn and come back in
                       ' the same order in the answer, "4#5#2#3".
                       CType(Ctl(f, c), ComboBox).SelectedIndex = {4, 5, 2, 3}(i)
                       i += 1
                   Next
                   Click(f, "powerandsleep9")
                   Assert.Equal("4#5#2#3", Answer(113))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10RemoteDesktopOnlyTheRightComputerIsStored()
        Ui.Run(Sub()
                   Dim f = Start(114)
                   Click(f, "remotedesktopcon1")
                   Ctl(f, "txtsearch").Text = "mstsc"
                   Click(f, "remotedesktopcon2")
                   ' An unknown computer name must show the can't-find message and leave "NA";
                   ' only LABPC01 is stored.
                   Ctl(f, "txtsearch").Text = "OTHERPC"
                   Click(f, "remotedesktopcon5")
                   Assert.StartsWith("Remote Desktop can't find the computer OTHERPC", Ui.Messages.Last())
                   Assert.Equal("NA", Answer(114))
                   Ctl(f, "txtsearch").Text = "LABPC01"
                   Click(f, "remotedesktopcon5")
                   Assert.Equal("LABPC01", Answer(114))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10CreateUser()
        Ui.Run(Sub()
                   Dim f = Start(115)
                   Click(f, "createuseracc1")
                   Click(f, "createuseracc6")
                   Ctl(f, "txtusername").Text = "Test"
                   Ctl(f, "txtpassword").Text = "pass"
                   Ctl(f, "txtrpassword").Text = "pass"
                   ' The answer holds the user name, the password and the repeated password,
                   ' separated by '#'.
                   Click(f, "createuseracc10")
                   Assert.Equal("Test#pass#pass", Answer(115))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10UserAccountControlSlider()
        Ui.Run(Sub()
                   Dim f = Start(116)
                   Click(f, "useracccontrolset1")
                   Click(f, "useracccontrolset4")
                   Click(f, "useracccontrolset6")
                   Click(f, "useracccontrolset8")
                   Assert.Equal("41#81", Answer(116))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10ChangePassword()
        Ui.Run(Sub()
                   Dim f = Start(117)
                   Click(f, "useraccpass1")
                   Click(f, "useraccpass13")
                   Ctl(f, "txtusername").Text = "wrong"
                   ' On this screen txtusername takes the current password: "wrong" is refused
                   ' with a message, and "test" lets the flow go on.
                   Click(f, "useraccpass6")
                   Assert.Equal("Please enter the correct current password", Ui.Messages.Last())
                   Ctl(f, "txtusername").Text = "test"
                   Click(f, "useraccpass6")
                   Ctl(f, "txtpassword").Text = "aplus@123"
                   Ctl(f, "txtrpassword").Text = "aplus@123"
                   Click(f, "useraccpass11")
                   ' The answer has two filled '#'-separated fields and an empty third one, so it
                   ' ends with '#'.
                   Assert.Equal("aplus@123#aplus@123#", Answer(117))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10RemoveUser()
        Ui.Run(Sub()
                   Dim f = Start(118)
                   Click(f, "removeuseracc1")
                   Click(f, "removeuseracc4")
                   CType(Ctl(f, "butremove"), Button).PerformClick()
                   Click(f, "removeuseracc7")
                   Assert.Equal("removed", Answer(118))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10ChangeAccountType()
        Ui.Run(Sub()
                   Dim f = Start(119)
                   Click(f, "changeuseracc1")
                   Click(f, "changeuseracc3")
                   Click(f, "changeuseracc4")
                   CType(Ctl(f, "butchangeacttype"), Button).PerformClick()
                   ' Index 1 of cboacctype is expected to mean Administrator, both in the answer
                   ' and in lblacctype.
                   CType(Ctl(f, "cboacctype"), ComboBox).SelectedIndex = 1
                   Click(f, "changeuseracc11")
                   Assert.Equal("Administrator", Answer(119))
                   Assert.Equal("Administrator - Local account", Ctl(f, "lblacctype").Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub W10BackupRestoreDrive()
        Ui.Run(Sub()
                   Dim f = Start(120)
                   Click(f, "backuprestore1")
                   Click(f, "backuprestore4")
                   ' Index 1 of cbodrive is expected to show as (E:) in lbldrive and to be stored
                   ' as "1".
                   CType(Ctl(f, "cbodrive"), ComboBox).SelectedIndex = 1
                   Click(f, "backuprestore6")
                   Assert.Equal("(E:)", Ctl(f, "lbldrive").Text)
                   Click(f, "backuprestore8")
                   Assert.Equal("1", Answer(120))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10OneDrive()
        Ui.Run(Sub()
                   Dim f = Start(121)
                   Click(f, "onedrive1")
                   Ctl(f, "txtusername").Text = "user@outlook.com"
                   Click(f, "onedrive3")
                   Ctl(f, "txtpassword").Text = "pass123"
                   Click(f, "onedrive6")
                   Click(f, "onedrive8")
                   ' A right-click on onedrive10 is followed by the copy item, and a right-click
                   ' on onedrive13 by the paste item; the third answer field is expected to be
                   ' ccnalabs.
                   Click(f, "onedrive10", MouseButtons.Right)
                   Menu(f, "mnuonedrivecopy").PerformClick()
                   Click(f, "onedrive11")
                   Click(f, "onedrive13", MouseButtons.Right)
                   Menu(f, "mnuonedrivepaste").PerformClick()
                   Click(f, "onedrive15")
                   Assert.Equal("user@outlook.com#pass123#ccnalabs", Answer(121))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10BackupDrive()
        Ui.Run(Sub()
                   Dim f = Start(122)
                   Click(f, "backupdrive1")
                   Click(f, "backupdrive4")
                   Click(f, "backupdrive10")
                   Assert.Equal("backup", Answer(122))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10RestoreBackupNeedsAFile()
        Ui.Run(Sub()
                   Dim f = Start(123)
                   Click(f, "restorebackup1")
                   Click(f, "restorebackup3")
                   Click(f, "restorebackup6")
                   Assert.Equal("Please select the file to restore", Ui.Messages.Last())
                   ' Saving before restorebackup5 is picked is refused with a message; after it is
                   ' picked, the same click stores the answer.
                   Click(f, "restorebackup5")
                   Click(f, "restorebackup6")
                   Assert.Equal("aplusnewlabs", Answer(123))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10BitLocker()
        Ui.Run(Sub()
                   Dim f = Start(124)
                   Click(f, "bitlocker1")
                   Click(f, "bitlocker5")
                   ' chkuserpass is clicked through OnClick so that its click handlers run, not
                   ' just a change of its Checked value.
                   Raise(Ctl(f, "chkuserpass"), "OnClick", EventArgs.Empty)
                   Ctl(f, "txtusername").Text = "Aplus@123"
                   Ctl(f, "txtpassword").Text = "Aplus@123"
                   CType(Ctl(f, "butnext"), Button).PerformClick()
                   Click(f, "bitlocker16")
                   CType(Ctl(f, "butnext1"), Button).PerformClick()
                   ' rdobitlocker2 and then rdobitlocker1 are picked on the two later screens, and
                   ' the answer ends with #b2#b1 in that order.
                   CType(Ctl(f, "rdobitlocker2"), RadioButton).Checked = True
                   Click(f, "bitlocker21")
                   CType(Ctl(f, "rdobitlocker1"), RadioButton).Checked = True
                   Click(f, "bitlocker26")
                   Click(f, "bitlocker29")
                   Assert.Equal("Aplus@123#b2#b1", Answer(124))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10DiskManagementFormat()
        Ui.Run(Sub()
                   Dim f = Start(125)
                   Ctl(f, "txtsearch").Text = "cmd"
                   ' A command other than diskmgmt.msc is refused, and the message text is matched
                   ' exactly.
                   CType(Ctl(f, "butok"), Button).PerformClick()
                   Assert.Equal("Enetr valid input", Ui.Messages.Last())
                   Ctl(f, "txtsearch").Text = "diskmgmt.msc"
                   CType(Ctl(f, "butok"), Button).PerformClick()
                   Click(f, "diskmanage5", MouseButtons.Right)
                   Menu(f, "mnuformat").PerformClick()
                   ' Format is expected to prefill the volume label with New Volume; the test
                   ' replaces it before saving.
                   Assert.Equal("New Volume", Ctl(f, "txtnewvlume").Text)
                   Ctl(f, "txtnewvlume").Text = "DATA"
                   Click(f, "diskmanage7")
                   Assert.Equal("DATA", Answer(125))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10GraphicsDriverUpdate()
        Ui.Run(Sub()
                   Dim f = Start(126)
                   Ctl(f, "txtsearch").Text = "devmgmt.msc"
                   CType(Ctl(f, "butok"), Button).PerformClick()
                   Click(f, "ugraphic5", MouseButtons.Right)
                   Menu(f, "mnuupdatedriver").PerformClick()
                   Click(f, "ugraphic7")
                   Click(f, "ugraphic11")
                   Assert.Equal("updated", Answer(126))
               End Sub)
    End Sub

    ''' <summary>Signs in to Teams on question qid (create or join), up to the screen after the password.</summary>
    Private Shared Function TeamsSignIn(ByVal qid As Integer) As Form
        Dim f = Start(qid)
        Ctl(f, "txtusername").Text = ""
        ' With an empty user name butok must be disabled; setting the text below is what enables
        ' it for the click.
        Assert.False(Ctl(f, "butok").Enabled)
        Ctl(f, "txtusername").Text = "user@outlook.com"
        CType(Ctl(f, "butok"), Button).PerformClick()
        Ctl(f, "txtpassword").Text = "Teams@123"
        ' Both qids 127 and 128 pass through this region, so the create and join tests share the
        ' sign-in path.
        Click(f, "mtcreateteam5")
        Return f
    End Function

    <Fact>
    Public Sub W10TeamsCreateTeam()
        Ui.Run(Sub()
                   Dim f = TeamsSignIn(127)
                   Click(f, "mtcreateteam7")
                   Click(f, "mtcreateteam13")
                   Ctl(f, "txtsearch").Text = "Sales"
                   Click(f, "mtcreateteam16")
                   ' lblteam1 is expected to show the first two letters of the team name,
                   ' upper-cased, so Sales gives SA.
                   Assert.Equal("SA", Ctl(f, "lblteam1").Text)
                   Click(f, "mtcreateteam18")
                   Assert.Equal("user@outlook.com#Teams@123#Sales", Answer(127))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10TeamsJoinTeam()
        Ui.Run(Sub()
                   Dim f = TeamsSignIn(128)
                   Click(f, "mtjointeam1")
                   Click(f, "mtjointeam3")
                   Click(f, "mtjointeam5")
                   Assert.Equal("user@outlook.com#Teams@123#join", Answer(128))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10LocationServiceOn()
        Ui.Run(Sub()
                   Dim f = Start(129)
                   Click(f, "locserv1")
                   Click(f, "locserv4")
                   ' The label must read off until the toggle is clicked.
                   Assert.Equal("Location for this device is off", Ctl(f, "lbllocationservice").Text)
                   Click(f, "locserv6")
                   ' piclocserv is clicked through OnClick; the camera question 130 uses the same
                   ' picture and label.
                   Raise(Ctl(f, "piclocserv"), "OnClick", EventArgs.Empty)
                   Assert.Equal("ON", Answer(129))
                   Assert.Equal("Location for this device is on", Ctl(f, "lbllocationservice").Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub W10CameraAccessOn()
        Ui.Run(Sub()
                   Dim f = Start(130)
                   Click(f, "camacc1")
                   Click(f, "camacc3")
                   Raise(Ctl(f, "piclocserv"), "OnClick", EventArgs.Empty)
                   Assert.Equal("ON", Answer(130))
                   Assert.Equal("Camera access for this device is on", Ctl(f, "lbllocationservice").Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub W10ScreenLockTimeout()
        Ui.Run(Sub()
                   Dim f = Start(131)
                   Click(f, "scrsaver1")
                   Click(f, "scrsaver5")
                   ' With the checkbox on, four presses of butup are expected to give "5#enabled".
                   CType(Ctl(f, "chkscrsaver"), CheckBox).Checked = True
                   For i = 1 To 4
                       CType(Ctl(f, "butup"), Button).PerformClick()
                   Next
                   Click(f, "scrsaver9")
                   Assert.Equal("5#enabled", Answer(131))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10UninstallApp()
        Ui.Run(Sub()
                   Dim f = Start(132)
                   Click(f, "uninstallapp1")
                   Click(f, "uninstallapp5")
                   ' The uninstall panel must lie wholly inside the form's client area, so a panel
                   ' placed partly outside it fails here.
                   Assert.True(f.ClientRectangle.Contains(Ctl(f, "paneluninstall").Bounds))
                   CType(Ctl(f, "butuninstall"), Button).PerformClick()
                   Assert.Equal("uninstall", Answer(132))
               End Sub)
    End Sub

    <Fact>
    Public Sub W10AutoUpdateService()
        Ui.Run(Sub()
                   Dim f = Start(133)
                   Click(f, "autoupdate1")
                   Click(f, "autoupdate8")
                   ' Index 3 of cboautoupdate is expected to store Disabled.
                   CType(Ctl(f, "cboautoupdate"), ComboBox).SelectedIndex = 3
                   Click(f, "autoupdate11")
                   Assert.Equal("Disabled", Answer(133))
               End Sub)
    End Sub

    ' ---- show answer, previous report, launcher ----

    <Fact>
    Public Sub ExamListAndReportHoldTheExamQuestionsOnly()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim mode As New frmmode
                   mode.Show()
                   CType(Ctl(mode, "rdoprevreport"), RadioButton).Checked = True
                   ' Both the question list and the previous report are checked, and each line's
                   ' second space-separated word is its question number.
                   For Each lines In {CType(Ctl(mode, "lstques"), ListBox).Items.Cast(Of String)(), Ctl(mode, "txtreport").Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)}
                       ' Range(101, 33) gives 101 to 133; dropping 105 to 110 leaves 27 numbers,
                       ' so each source must list exactly those questions, once each and in order.
                       Assert.Equal(Enumerable.Range(101, 33).Where(Function(q) q < 105 Or q > 110), lines.Select(Function(l) CInt(l.Split(" "c)(1))))
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub ShowAnswerCyclesTheCorrectAnswerImages()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim mode As New frmmode
                   mode.Show()
                   Dim lst = CType(Ctl(mode, "lstques"), ListBox)
                   ' IndexOf needs the full item text, including the lab tag in brackets.
                   lst.SelectedIndex = lst.Items.IndexOf("Question 101 (alc)")
                   CType(Ctl(mode, "butshowans"), Button).PerformClick()
                   Dim f = Ui.OpenForm(Of frmsim3showcorans)()
                   Dim pic = CType(Ctl(f, "piccorans"), PictureBox)
                   Dim seen As New List(Of Drawing.Image)
                   ' There are 45 samples, one per Pump(100); distinct Image objects are collected
                   ' by reference, and at least three different ones must appear.
                   For i = 1 To 45
                       If Not seen.Contains(pic.Image) Then seen.Add(pic.Image)
                       Ui.Pump(100)
                   Next
                   Assert.True(seen.Count >= 3, "images shown: " & seen.Count)
                   f.Close()
                   ' Closing the answer window is expected to clear blnsim3showansclk.
                   Assert.False(blnsim3showansclk)
               End Sub)
    End Sub

    <Fact>
    Public Sub Core1OpensPreviousReportThatComparesAndOpensReadOnly()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim cmd = con.CreateCommand()
                   ' The CASE writes LABPC01 to question 114 and 'x' to 112; question 113 keeps
                   ' its fresh value and is reported as not answered.
                   cmd.CommandText = "update tbl_sim1quesans set userans=case qid when 114 then 'LABPC01' else 'x' end where qid in (112, 114)"
                   cmd.ExecuteNonQuery()
                   Dim launcher As New frmexnetsim
                   launcher.Show()
                   CType(Ctl(launcher, "rdoexsim"), RadioButton).Checked = True
                   CType(Ctl(launcher, "butnext"), Button).PerformClick()
                   ' Next with rdoexsim checked must hide the launcher and leave an exam mode
                   ' window whose rdoprevreport is visible.
                   Assert.False(launcher.Visible)
                   Dim mode = Ui.OpenForm(Of frmmode)()
                   Dim prev = CType(Ctl(mode, "rdoprevreport"), RadioButton)
                   Assert.True(prev.Visible)
                   prev.Checked = True
                   Dim report = Ctl(mode, "txtreport").Text
                   Assert.Contains("Question 114 (w10): Correct", report)
                   ' Question 112 is reported with both answers; its correct answer, 5, is the
                   ' same value W10RefreshRate stores.
                   Assert.Contains("Question 112 (w10): Wrong - your answer: x, correct answer: 5", report)
                   Assert.Contains("Question 113 (w10): Not answered", report)
                   Dim lst = CType(Ctl(mode, "lstques"), ListBox)
                   lst.SelectedIndex = lst.Items.IndexOf("Question 114 (w10)")
                   CType(Ctl(mode, "butstart"), Button).PerformClick()
                   Dim f = Ui.OpenForm(Of frmwindows10labs)()
                   Click(f, "remotedesktopcon1")
                   Ctl(f, "txtsearch").Text = "mstsc"
                   Click(f, "remotedesktopcon2")
                   Dim box = CType(Ctl(f, "txtsearch"), TextBox)
                   Assert.Equal("LABPC01", box.Text)
                   ' Opening an answered question from the previous report is expected to show the
                   ' stored LABPC01 in a read-only box.
                   Assert.True(box.ReadOnly)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExamModeBackOpensTheLauncher()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim mode As New frmmode
                   mode.Show()
                   ' Back must hide exam mode and leave a visible launcher.
                   CType(Ctl(mode, "butback"), Button).PerformClick()
                   Assert.False(mode.Visible)
                   Assert.True(Ui.OpenForm(Of frmexnetsim)().Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub LauncherBackShowsTheUserThenComesBack()
        Ui.Run(Sub()
                   ' gstrsuser is set before the launcher opens, and frmsingleuser's lbluser is
                   ' expected to contain it.
                   gstrsuser = "student1"
                   Dim launcher As New frmexnetsim
                   launcher.Show()
                   CType(Ctl(launcher, "butback"), Button).PerformClick()
                   Assert.False(launcher.Visible)
                   Dim single1 = Ui.OpenForm(Of frmsingleuser)()
                   Assert.Contains("student1", Ctl(single1, "lbluser").Text)
                   CType(Ctl(single1, "butnext"), Button).PerformClick()
                   Assert.False(single1.Visible)
                   Assert.True(Ui.OpenForm(Of frmexnetsim)().Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub LauncherAboutShowsNameAndVersion()
        Ui.Run(Sub()
                   Dim launcher As New frmexnetsim
                   launcher.Show()
                   Dim version As String = ""
                   WhenShown(Of frmabout)(Sub(d)
                                              version = Ctl(d, "lblversion").Text
                                              d.Close()
                                          End Sub)
                   Menu(launcher, "mnuabout").PerformClick()
                   ' version is read inside the handler, before the dialog closes, so it is
                   ' already set when the menu click returns.
                   Assert.StartsWith("Version ", version)
               End Sub)
    End Sub

    ''' <summary>
    ''' Runs launcher option rdo (Next), and while the launcher waits, finds the program it started
    ''' (its command line holds exe), hands that command line to check, then ends the program.
    ''' </summary>
    Private Shared Sub RunFromLauncher(ByVal rdo As String, ByVal exe As String, ByVal check As Action(Of String))
        Dim cmdline As String = Nothing
        Dim failure As Exception = Nothing
        ' The watcher runs on its own thread because the launcher's Next click is expected to
        ' block this thread until the started program ends.
        Dim watcher As New Threading.Thread(
            Sub()
                Try
                    ' The watcher gives up after 30 seconds; cmdline then stays Nothing and the
                    ' assertion below fails.
                    Dim until = DateTime.Now.AddSeconds(30)
                    Do While DateTime.Now < until
                        ' Each numeric folder under /proc is a running process id, and all other
                        ' folders are skipped.
                        For Each d In IO.Directory.GetDirectories("/proc")
                            Dim pid As Integer
                            If Not Integer.TryParse(IO.Path.GetFileName(d), pid) Then Continue For
                            Dim text = ""
                            Try
                                ' /proc cmdline separates arguments with NUL characters, and
                                ' replacing them with spaces gives one searchable line; a process
                                ' that ends between listing and reading throws, and the empty
                                ' Catch leaves the text empty.
                                text = IO.File.ReadAllText(d & "/cmdline").Replace(ChrW(0), " ")
                            Catch
                            End Try
                            If text.Contains(exe) Then
                                cmdline = text
                                ' check runs on the watcher thread; an assertion failure there is
                                ' caught below and rethrown on the test thread after Join.
                                check(text)
                                ' Killing the started program is what lets the launcher's blocked
                                ' click return.
                                Process.GetProcessById(pid).Kill()
                                Exit Sub
                            End If
                        Next
                        Threading.Thread.Sleep(200)
                    Loop
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        ' The watcher starts before the click, so it is already polling when the program starts.
        watcher.Start()
        Dim launcher As New frmexnetsim
        launcher.Show()
        CType(Ctl(launcher, rdo), RadioButton).Checked = True
        CType(Ctl(launcher, "butnext"), Button).PerformClick()
        watcher.Join()
        ' Rethrowing here surfaces the watcher's failure, such as check's assertion message, on
        ' the test thread.
        If failure IsNot Nothing Then Throw failure
        Assert.NotNull(cmdline)
        ' Once the program has ended, the launcher must be visible again.
        Assert.True(launcher.Visible)
    End Sub

    <Fact>
    Public Sub LauncherLabSimStartsValrifenAndShowsAgain()
        Ui.Run(Sub()
                   ' The command line is passed as the assertion message, so a failure shows how
                   ' the program was started.
                   RunFromLauncher("rdonetsim", "Valrifen-demo.exe", Sub(c) Assert.True(WindowShown("Lab Simulator"), c))
               End Sub)
    End Sub

    <Fact>
    Public Sub LauncherCore2StartsTheExamSimulatorWithTheUser()
        Ui.Run(Sub()
                   gstrsuser = "student1"
                   ' The window title is expected to carry the user name set in gstrsuser.
                   RunFromLauncher("rdoexsim1", "apluspractapp-Examsim-Demo.exe",
                                   Sub(c) Assert.True(WindowShown("Exam Sim for A+ Core 2 - student1"), c))
               End Sub)
    End Sub

    ' ---- the program's start, as a process ----

    ''' <summary>True once a window with this title is on the X screen (within 20 s).</summary>
    Private Shared Function WindowShown(ByVal title As String) As Boolean
        Dim until = DateTime.Now.AddSeconds(20)
        Do While DateTime.Now < until
            ' xwininfo -name prints the attributes of the window with exactly that title, and its
            ' map state reads IsViewable once the window is shown; stderr is redirected so that
            ' the no-such-window error stays out of the test output.
            Dim p = Process.Start(New ProcessStartInfo("xwininfo", "-name """ & title & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim info = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            If info.Contains("IsViewable") Then Return True
            ' The check is repeated every 300 ms until the 20-second limit.
            Threading.Thread.Sleep(300)
        Loop
        Return False
    End Function

    Private Shared Function StartMiveMex(ByVal args As String) As Process
        ' The relative path MiveMex.exe resolves against the working directory, which is the
        ' folder of the assembly holding frmmode.
        Dim psi As New ProcessStartInfo("mono", "MiveMex.exe " & args) With {.UseShellExecute = False, .WorkingDirectory = IO.Path.GetDirectoryName(GetType(frmmode).Assembly.Location)}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(psi)
    End Function

    <Fact>
    Public Sub StartWithoutUserEndsAtOnce()
        Dim p = StartMiveMex("")
        ' With no user argument the program must exit by itself within 20 seconds; WaitForExit
        ' returns False otherwise.
        Assert.True(p.WaitForExit(20000))
    End Sub

    <Fact>
    Public Sub StartWithUserShowsExamMode()
        ' With a user name the program must show Exam Mode; the Kill in Finally ends it either
        ' way.
        Dim p = StartMiveMex("student1")
        Try
            Assert.True(WindowShown("Exam Mode"))
        Finally
            p.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ExamModeExitEndsTheProgram()
        Using program As New ProgramOnDisplay("MiveMex.exe", "student1")
            ' The text includes the mnemonic ampersand as the button carries it.
            program.ClickOn("E&xit")
            Assert.Equal(0, program.ExitCode())
        End Using
    End Sub

    <Fact>
    Public Sub LauncherExitEndsTheProgram()
        Using program As New ProgramOnDisplay("MiveMex.exe", "student1")
            program.ClickOn("&Back")
            ' The hidden exam mode window keeps its own E&xit: the launcher's stands left of its Next.
            Dim nextbutton = program.WindowAt("&Next")
            ' The click lands 60 pixels left of and 10 below the position WindowAt reports for
            ' Next.
            program.Click(nextbutton.X - 60, nextbutton.Y + 10)
            ' The launcher's Exit is expected to end the whole program with exit code 0.
            Assert.Equal(0, program.ExitCode())
        End Using
    End Sub
End Class
