Imports System.Drawing
Imports MiveMex
Imports Valrifen

''' <summary>
''' Lab profiles, driven from the labs window as the program opens it (the default frmlabsimmain,
''' Start Labsim, then frmlabs' menus): Lab Configuration > Add / Edit-Delete (frmuserlogin, then
''' frmlabconfiguration) and Lab Profiles > Select Profiles (frmselectprofiles).
''' </summary>
Public Class ProfileTests
    Implements IDisposable
    ''' <summary>
    ''' Lab titles as they appear as node text in the labs tree and in the configuration tree.
    ''' </summary>
    Private Const Memory As String = "Install memory modules"
    Private Const Cards As String = "Match the expansion cards"
    Private Const Printer As String = "Printer parts and their functions"
    Private Const Remote As String = "Allow Remote Desktop connections"

    ''' <summary>
    ''' The login callback is registered before the menu click so it can act on the login window
    ''' once it appears; its first click, with empty fields, must be refused while the window stays
    ''' open.
    ''' </summary>
    <Fact>
    Public Sub SignInRefusesEmptyNameAndOpensConfigurationInItsMode()
        Ui.Run(Sub()
                   Dim labs = OpenLabs()
                   Dim shown As Boolean
                   WhenShown(Of frmuserlogin)(Sub(f)
                                                  Click(f, "butlogin")
                                                  shown = f.Visible
                                                  Field(f, "txtusername").Text = "teacher"
                                                  Field(f, "txtpassword").Text = "pw"
                                                  Click(f, "butlogin")
                                              End Sub)
                   ClickMenu(labs, "mnueditlabprof")
                   Assert.True(shown)
                   Assert.Contains("Please enter user name and password", Ui.Messages)
                   Dim conf = Ui.OpenForm(Of frmlabconfiguration)()
                   ' Opened from Edit-Delete, the configuration window shows Delete and hides Add.
                   Assert.True(Field(conf, "butdelete").Visible)
                   Assert.False(Field(conf, "butadd").Visible)
                   ' blnconfiglabopen stays True while the configuration window is open, and Load
                   ' Lab is refused for that time.
                   Assert.True(Modsavelabs("blnconfiglabopen"))
                   PopupItem(labs, Memory, "mnuloadlab")
                   Assert.Equal("Please close the Lab Configuration window", Ui.Messages.Last())
                   conf.Close()
                   Assert.False(Modsavelabs("blnconfiglabopen"))
               End Sub)
    End Sub

    ''' <summary>
    ''' A new profile gets one lab_conf row for each lab left enabled: the total in labex_expln
    ''' minus the two disabled.
    ''' </summary>
    <Fact>
    Public Sub AddedProfileIsSelectedAndGreysItsDisabledLabs()
        Ui.Run(Sub()
                   Dim labs = OpenLabs()
                   AddProfile(labs, "Evening", False, {Memory, Printer})
                   Assert.Equal(CLng(Scalar("select count(*) from labex_expln")) - 2, Scalar("select count(*) from lab_conf c, lab_profconfig p where c.profind=p.profind and p.profname='Evening'"))
                   SelectProfile(labs, "Evening")
                   ' Under the selected profile a disabled lab is drawn DarkGray and an enabled
                   ' one Black.
                   Assert.Equal(Color.DarkGray, Node(labs, Memory).ForeColor)
                   Assert.Equal(Color.Black, Node(labs, Cards).ForeColor)
                   Assert.Equal("disabled", Node(labs, "Printers").Tag)
                   Assert.NotEqual("disabled", Node(labs, "PC Hardware").Tag)
                   ' A disabled lab can be neither loaded nor viewed.
                   Assert.Equal({False, False}, ViewAndLoad(labs, Memory))
                   ' viewlab off: the lab can be loaded but not viewed.
                   Assert.Equal({True, False}, ViewAndLoad(labs, Cards))
                   ' show answer and verify off: the lab window's buttons are off.
                   ChooseLab(labs, Cards, "butloadlab")
                   Dim labwindow = Ui.OpenForm(Of frmlabsimulator)()
                   Assert.False(Field(labwindow, "butshowans").Enabled)
                   Assert.False(Field(labwindow, "butverify").Enabled)
               End Sub)
    End Sub

    ''' <summary>
    ''' Loading lab 12 under a profile and then leaving it writes aplus_12-&lt;profind&gt;.con and
    ''' records the attempt in that profile's lab_conf row; the default's file and labex_expln stay
    ''' untouched.
    ''' </summary>
    <Fact>
    Public Sub ProfileKeepsItsStateAndFilesApartFromDefault()
        Ui.Run(Sub()
                   Dim labs = OpenLabs()
                   AddProfile(labs, "Lab", True, {Memory})
                   SelectProfile(labs, "Lab")
                   ChooseLab(labs, Remote, "butloadlab")
                   ' Leaving the profile saves the loaded lab under it.
                   SelectProfile(labs, "DefaultProfile")
                   Dim profind = Scalar("select profind from lab_profconfig where profname='Lab'")
                   Assert.True(IO.File.Exists(IO.Path.Combine(App_path(), "lab_conf", "aplus_12-" & profind & ".con")))
                   Assert.False(IO.File.Exists(IO.Path.Combine(App_path(), "lab_conf", "aplus_12-def.con")))
                   Assert.True(CBool(Scalar("select last_attempted from lab_conf where labind=12 and profind=" & profind)))
                   Assert.False(CBool(Scalar("select last_attempted from labex_expln where labind=12")))
                   ' Remote shows as unattempted under the default profile and changes colour
                   ' again once "Lab" is reselected.
                   Assert.Equal(Color.Black, Node(labs, Remote).ForeColor)
                   SelectProfile(labs, "Lab")
                   Assert.NotEqual(Color.Black, Node(labs, Remote).ForeColor)
               End Sub)
    End Sub

    ''' <summary>
    ''' Edits to an existing profile's lab checks and its viewlab box take effect in the labs tree
    ''' once the window is activated again.
    ''' </summary>
    <Fact>
    Public Sub EditedProfileChangesItsLabsAndViewLab()
        Ui.Run(Sub()
                   Dim labs = OpenLabs()
                   AddProfile(labs, "Morning", True, {Memory})
                   SelectProfile(labs, "Morning")
                   Assert.Equal({True, True}, ViewAndLoad(labs, Cards))
                   Dim conf = SignIn(labs, "mnueditlabprof")
                   CType(Field(conf, "cmbprofiles"), ComboBox).SelectedItem = "Morning"
                   Assert.False(LabNode(conf, Memory).Checked)
                   LabNode(conf, Memory).Checked = True
                   LabNode(conf, Cards).Checked = False
                   CType(Field(conf, "chkviewlab"), CheckBox).Checked = False
                   Click(conf, "butsave")
                   conf.Close()
                   Activated(labs)
                   Assert.Equal(Color.Black, Node(labs, Memory).ForeColor)
                   Assert.Equal(Color.DarkGray, Node(labs, Cards).ForeColor)
                   Assert.Equal({True, False}, ViewAndLoad(labs, Memory))
               End Sub)
    End Sub

    ''' <summary>
    ''' Deleting the only added profile, with its confirmation answered Yes, removes its lab_conf
    ''' rows and leaves DefaultProfile as the only choice.
    ''' </summary>
    <Fact>
    Public Sub DeletedProfileGoesWithItsRowsAndTheTreeReturnsToDefault()
        Ui.Run(Sub()
                   Dim labs = OpenLabs()
                   AddProfile(labs, "Weekend", True, {Memory})
                   SelectProfile(labs, "Weekend")
                   Dim conf = SignIn(labs, "mnueditlabprof")
                   CType(Field(conf, "cmbprofiles"), ComboBox).SelectedItem = "Weekend"
                   Ui.Answers.Enqueue("Yes")
                   Click(conf, "butdelete")
                   conf.Close()
                   Activated(labs)
                   Assert.Equal(0L, Scalar("select count(*) from lab_profconfig where profname='Weekend'"))
                   ' No rows remain at all, so the default profile keeps none in lab_conf after a
                   ' fresh database.
                   Assert.Equal(0L, Scalar("select count(*) from lab_conf"))
                   Assert.Equal(Color.Black, Node(labs, Memory).ForeColor)
                   Dim names As New List(Of String)
                   WhenShown(Of frmselectprofiles)(Sub(f)
                                                       names.AddRange(CType(Field(f, "cmbprofiles"), ComboBox).Items.Cast(Of String))
                                                       f.Close()
                                                   End Sub)
                   ClickMenu(labs, "mnuselectprofiles")
                   Assert.Equal({"DefaultProfile"}, names)
               End Sub)
    End Sub

    ''' <summary>
    ''' The dialog the Select Profiles menu shows must be disposed once it closes.
    ''' </summary>
    <Fact>
    Public Sub SelectProfilesDialogIsDisposedOnceClosed()
        Ui.Run(Sub()
                   Dim labs = OpenLabs()
                   Dim dialog As frmselectprofiles = Nothing
                   WhenShown(Of frmselectprofiles)(Sub(f)
                                                       dialog = f
                                                       f.Close()
                                                   End Sub)
                   ClickMenu(labs, "mnuselectprofiles")
                   Assert.True(dialog.IsDisposed)
               End Sub)
    End Sub

    ''' <summary>Closes what a test left open (LabsUi.Finish).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit makes a new instance for each test and disposes it afterwards, so Finish runs
        ' after every test.
        Ui.Run(AddressOf Finish)
    End Sub

    ' ---- helpers: the labs window as the program opens it, and its menus ----

    ''' <summary>A fresh database and no answer files, then the labs window (LabsUi.OpenLabs).</summary>
    Private Function OpenLabs() As frmlabs
        ' Old aplus_* files are deleted so that an earlier test's saved lab cannot be restored
        ' into this one.
        TestDb.Fresh()
        IO.Directory.CreateDirectory(IO.Path.Combine(App_path(), "lab_conf"))
        For Each f In IO.Directory.GetFiles(IO.Path.Combine(App_path(), "lab_conf"), "aplus_*")
            IO.File.Delete(f)
        Next
        Return LabsUi.OpenLabs()
    End Function

    ''' <summary>
    ''' The callback signs in when the login window appears; the configuration window opens after
    ''' the login, so messages are pumped before looking it up.
    ''' </summary>
    Private Function SignIn(ByVal labs As frmlabs, ByVal menu As String) As frmlabconfiguration
        WhenShown(Of frmuserlogin)(Sub(f)
                                       Field(f, "txtusername").Text = "teacher"
                                       Field(f, "txtpassword").Text = "pw"
                                       Click(f, "butlogin")
                                   End Sub)
        ClickMenu(labs, menu)
        Ui.Pump(100)
        Return Ui.OpenForm(Of frmlabconfiguration)()
    End Function

    ''' <summary>Adds a profile with show answer and verify off and the given labs disabled.</summary>
    Private Sub AddProfile(ByVal labs As frmlabs, ByVal name As String, ByVal viewlab As Boolean, ByVal disabled As String())
        ' Every lab stays checked (enabled) except those in disabled; Add stores the profile with
        ' the boxes as set here.
        Dim conf = SignIn(labs, "mnuaddlabprof")
        Field(conf, "txtprofname").Text = name
        CType(Field(conf, "chkshowanswer"), CheckBox).Checked = False
        CType(Field(conf, "chkverifyans"), CheckBox).Checked = False
        CType(Field(conf, "chkviewlab"), CheckBox).Checked = viewlab
        For Each lab In disabled
            LabNode(conf, lab).Checked = False
        Next
        Click(conf, "butadd")
        Ui.Pump(100)
    End Sub

    Private Sub SelectProfile(ByVal labs As frmlabs, ByVal name As String)
        ' The callback picks the profile and confirms; the labs window is then activated before
        ' the tests read its tree.
        WhenShown(Of frmselectprofiles)(Sub(f)
                                            CType(Field(f, "cmbprofiles"), ComboBox).SelectedItem = name
                                            Click(f, "butok")
                                        End Sub)
        ClickMenu(labs, "mnuselectprofiles")
        Activated(labs)
    End Sub

    ''' <summary>Left-clicks the lab in the tree; gives Load Lab's and View Lab's Enabled.</summary>
    Private Function ViewAndLoad(ByVal labs As frmlabs, ByVal lab As String) As Boolean()
        ' The callback reads both buttons' Enabled before Cancel closes the window; if the window
        ' never appears, Nothing is returned.
        Dim result As Boolean() = Nothing
        WhenShown(Of frmviewandloadlab)(Sub(f)
                                            result = {Field(f, "butloadlab").Enabled, Field(f, "butviewlab").Enabled}
                                            Click(f, "butcancel")
                                        End Sub)
        ClickNode(labs, lab, MouseButtons.Left)
        Return result
    End Function

    Private Sub ClickMenu(ByVal labs As frmlabs, ByVal name As String)
        CType(Item(labs, name), ToolStripMenuItem).PerformClick()
    End Sub

    ''' <summary>
    ''' Single throws when no control or more than one has the name, which makes it stricter than
    ''' NetworkLabTests' Ctl.
    ''' </summary>
    Private Function Field(ByVal f As Form, ByVal name As String) As Control
        Return f.Controls.Find(name, True).Single()
    End Function

    Private Sub Click(ByVal f As Form, ByVal name As String)
        CType(Field(f, name), Button).PerformClick()
    End Sub

    Private Function LabNode(ByVal conf As frmlabconfiguration, ByVal text As String) As TreeNode
        ' First throws when no node in the first two levels has the text.
        Return AllNodes(CType(Field(conf, "trlabs"), TreeView)).First(Function(n) n.Text = text)
    End Function

    Private Function AllNodes(ByVal tree As TreeView) As IEnumerable(Of TreeNode)
        ' Yields each top-level node followed by its direct children, so nodes deeper than two
        ' levels are not searched.
        Return tree.Nodes.Cast(Of TreeNode)().SelectMany(Function(s) {s}.Concat(s.Nodes.Cast(Of TreeNode)()))
    End Function

    ''' <summary>A field of Valrifen's Modsavelabs (a Friend module).</summary>
    Private Function Modsavelabs(ByVal name As String) As Object
        ' The module is Friend, so it is reached through frmlabs' assembly; the field is shared,
        ' hence GetValue(Nothing).
        Return GetType(frmlabs).Assembly.GetType("Valrifen.Modsavelabs").GetField(name).GetValue(Nothing)
    End Function
End Class
