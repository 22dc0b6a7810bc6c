Imports System.Reflection
Imports MiveMex
Imports Valrifen

''' <summary>
''' The control-panel labs (CP) and the Windows 7 lab (w7), each loaded through the lab dialog's
''' Load Lab as the labs window opens it: answered wrong, left (the next Load Lab grades it), answered
''' right, left again, and reopened to show the saved answer.
''' </summary>
Public Class ControlPanelLabTests
    ''' <summary>
    ''' Flags reaches non-public instance members as well as public ones, so Raise can call
    ''' Control's protected On… methods and NtfsLab can read a form property that Controls.Find
    ''' cannot reach.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>The lab dialog's Load Lab for the named lab: the window it opens.</summary>
    Private Function LoadLab(Of T As Form)(ByVal labname As String) As T
        ' The lab is chosen only through lab_name, set before the dialog is made and its Load Lab
        ' clicked; the dialog gets no other argument here.
        lab_name = labname
        Dim dlg As New frmviewandloadlab
        dlg.Show()
        ' PerformClick runs butloadlab's Click handler as a user's click would, so the lab window
        ' is opened by the same code the labs window uses.
        CType(Ctl(dlg, "butloadlab"), Button).PerformClick()
        Ui.Pump(100)
        ' The window is found by its type T after the pump, and every answer and read-back in a
        ' test acts on the window returned here.
        Return Ui.OpenForm(Of T)()
    End Function

    ''' <summary>
    ''' Loads the lab, gives the wrong answer, leaves it (attempted, not completed), gives the right
    ''' one, leaves it (completed), then checks what the reopened window shows.
    ''' </summary>
    Private Sub RunLab(Of T As Form)(ByVal labname As String, ByVal labind As Integer, ByVal wrong As String, ByVal right As String,
                                     ByVal answer As Action(Of T, String), ByVal shown As Func(Of T, String))
        Ui.Run(Sub()
                   TestDb.Fresh()
                   ' The lab_conf folder under App_path() is made before any lab loads;
                   ' CreateDirectory does nothing when the folder is already there.
                   IO.Directory.CreateDirectory(IO.Path.Combine(App_path(), "lab_conf"))
                   ' Modsavelabs is reached by reflection in the assembly that holds frmlabs. Its
                   ' shared field gstrlabprofile is reset before each run because a shared field
                   ' keeps its value from one test to the next in the same process.
                   GetType(frmlabs).Assembly.GetType("Valrifen.Modsavelabs").GetField("gstrlabprofile").SetValue(Nothing, "")
                   ' lab_ind starts at 0 for every run and is set back to 0 in Finally, so no test
                   ' sees the index another test left.
                   lab_ind = 0
                   Try
                       ' The first window is answered wrong and never kept; the next LoadLab
                       ' leaves it, and that second load is what grades it, so Graded is only
                       ' checked after the following load.
                       answer(LoadLab(Of T)(labname), wrong)
                       Dim f = LoadLab(Of T)(labname)
                       ' After the wrong answer the row must read "1/0": attempted but not
                       ' completed. After the right answer and one more load it must read "1/1".
                       Assert.Equal("1/0", Graded(labind))
                       answer(f, right)
                       f = LoadLab(Of T)(labname)
                       Assert.Equal("1/1", Graded(labind))
                       ' Contains rather than Equal, because the read-back text, such as a label
                       ' or a stored answer, may hold more than the answer itself.
                       Assert.Contains(right, shown(f))
                   Finally
                       ' Finally closes every window and clears lab_ind and lab_name even when an
                       ' assertion fails, so the next test starts from the same state.
                       Ui.CloseAll()
                       lab_ind = 0
                       lab_name = ""
                   End Try
               End Sub)
    End Sub

    Private Function Graded(ByVal labind As Integer) As String
        ' || is SQLite's string concatenation, so last_attempted 1 and lab_completed 0 come back
        ' as the single text "1/0", compared as a string.
        Return CStr(TestDb.Scalar("select last_attempted || '/' || lab_completed from labex_expln where labind=" & labind))
    End Function

    Private Function Ctl(ByVal f As Form, ByVal name As String) As Control
        ' Find with True searches nested containers too; indexing (0) throws when no control has
        ' that name, so a renamed control fails the test at this line.
        Return f.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Clicks the named region of the current screen on the form's picture.</summary>
    Private Sub Click(ByVal f As Form, ByVal pic As String, ByVal region As String, Optional ByVal dbl As Boolean = False)
        Dim cmd = con.CreateCommand()
        ' A region is a named rectangle in netdgm_devcoord, keyed by devname; only its left and
        ' top are read here.
        cmd.CommandText = "select CtlLeft, CtlTop from netdgm_devcoord where devname='" & region & "'"
        Dim x, y As Integer
        Using dr = cmd.ExecuteReader()
            ' An unknown region name fails here, with the name as the assertion's message.
            Assert.True(dr.Read(), region)
            ' The point is one pixel inside the region's stored top-left corner: CtlLeft 120 and
            ' CtlTop 40 give (121, 41) in the picture's coordinates.
            x = CInt(dr(0)) + 1
            y = CInt(dr(1)) + 1
        End Using
        ' The mouse reaches only a region that no visible control (the search box …) covers.
        Assert.False(TypeOf f.GetChildAtPoint(New Drawing.Point(Ctl(f, pic).Left + x, Ctl(f, pic).Top + y), GetChildAtPointSkip.Invisible) Is TextBox, region & " lies under a text box")
        ' The mouse-down carries picture coordinates, as the picture itself would receive them,
        ' with one click and no wheel movement.
        Raise(Ctl(f, pic), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
        ' For a double click, OnDoubleClick is raised after the mouse-down, as the alc5 step of
        ' the lockout lab needs.
        If dbl Then Raise(Ctl(f, pic), "OnDoubleClick", EventArgs.Empty)
        Ui.Pump(50)
    End Sub

    Private Sub Raise(ByVal c As Control, ByVal onevent As String, ByVal e As EventArgs)
        ' GetMethod finds the protected On… method declared on Control by name, and Invoke passes
        ' e as its only argument.
        GetType(Control).GetMethod(onevent, Flags).Invoke(c, {e})
    End Sub

    Private Sub Enter(ByVal f As Form, ByVal box As String, ByVal text As String)
        Ctl(f, box).Text = text
        ' After the text is set, a key press of character 13 (Enter) is raised, for boxes that act
        ' on Enter rather than on a change of text.
        Raise(Ctl(f, box), "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>Once a modal window (not a message box) shows, runs the action on it.</summary>
    Private Sub OnDialog(ByVal action As Action(Of Form))
        ' ShowDialog does not return until its window closes, so the action is set up before the
        ' click that opens the dialog. It then runs from a timer tick, which fires every 50 ms
        ' while that dialog's message loop runs.
        Dim tm As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim d = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Modal AndAlso o.Visible AndAlso o.GetType().Name <> "MessageBoxForm")
                                If d Is Nothing Then Return
                                ' The timer is disposed before the action runs, so the action runs
                                ' once even if it takes longer than a tick or opens another modal
                                ' window.
                                tm.Dispose()
                                action(d)
                            End Sub
        tm.Start()
    End Sub

    <Fact>
    Public Sub RemoteDesktopLab()
        ' The same path leads to the answer screen both when answering and when reading back, so
        ' the reopened window shows the box at the same screen before its text is read.
        Dim toname = Sub(f As frmremotedesktop)
                         Click(f, "picwupdate", "remotedesktopcon1")
                         Ctl(f, "txtsearch").Text = "mstsc"
                         Click(f, "picwupdate", "remotedesktopcon2")
                     End Sub
        ' 12 is the labind of the labex_expln row that Graded reads for this lab; "WRONGPC" is
        ' given first, "LABPC01" second.
        RunLab(Of frmremotedesktop)("Allow Remote Desktop connections", 12, "WRONGPC", "LABPC01",
                                    Sub(f, v)
                                        toname(f)
                                        Ctl(f, "txtsearch").Text = v
                                        Click(f, "picwupdate", "remotedesktopcon5")
                                        Click(f, "picwupdate", "remotedesktopcon3")
                                    End Sub,
                                    Function(f)
                                        toname(f)
                                        Return Ctl(f, "txtsearch").Text
                                    End Function)
    End Sub

    <Fact>
    Public Sub NtfsLab()
        Dim toformat = Sub(f As frmntfs1)
                           Ctl(f, "txtsearch").Text = "diskmgmt.msc"
                           CType(Ctl(f, "butok"), Button).PerformClick()
                           ' A ToolStripMenuItem is not a Control, so Controls.Find cannot reach
                           ' it; the form's property is read by reflection with Flags instead.
                           CType(f.GetType().GetProperty("mnuformat", Flags).GetValue(f), ToolStripMenuItem).PerformClick()
                       End Sub
        RunLab(Of frmntfs1)("Format a volume as NTFS", 13, "BACKUP", "DATA",
                            Sub(f, v)
                                toformat(f)
                                Ctl(f, "txtnewvlume").Text = v
                                Click(f, "picwupdate", "diskmanage7")
                            End Sub,
                            Function(f)
                                toformat(f)
                                Return Ctl(f, "txtnewvlume").Text
                            End Function)
    End Sub

    <Fact>
    Public Sub UserAccountLab()
        Dim toname = Sub(f As frmuseraccountsettings)
                         ' txtsearch is filled through Enter, with the Enter key raised, before
                         ' the first picture click.
                         Enter(f, "txtsearch", "user accounts")
                         Click(f, "picuseraccount", "crunew3")
                     End Sub
        RunLab(Of frmuseraccountsettings)("User account settings", 14, "guest1", "admin1",
                                          Sub(f, v)
                                              toname(f)
                                              Ctl(f, "txtuseraccountname").Text = v
                                              Click(f, "picuseraccount", "crunew6")
                                          End Sub,
                                          Function(f)
                                              toname(f)
                                              Return Ctl(f, "txtuseraccountname").Text
                                          End Function)
    End Sub

    ''' <summary>The answer the reopened user-account window read back from the lab's answer file.</summary>
    Private Function Stored(ByVal labind As Integer) As String
        ' For labs whose window has no field holding the answer, the saved answer is read from
        ' labcpex_answers instead.
        Return CStr(TestDb.Scalar("select labuseranswers from labcpex_answers where labind=" & labind))
    End Function

    <Fact>
    Public Sub ChangePasswordLab()
        RunLab(Of frmuseraccountsettings)("Change a user account password", 19, "wrongpw", "lanmelio",
                                          Sub(f, v)
                                              Enter(f, "txtsearch", "user accounts")
                                              Click(f, "picuseraccount", "chpass3")
                                              Ctl(f, "txtcurrentpass").Text = "lanmelios"
                                              Ctl(f, "txtnewpassword").Text = v
                                              Ctl(f, "txtconfirmnewpass").Text = v
                                              Click(f, "picuseraccount", "chpass8")
                                          End Sub,
                                          Function(f) Stored(19))
    End Sub

    <Fact>
    Public Sub AccountTypeLab()
        RunLab(Of frmuseraccountsettings)("Change a user account type", 20, "Standard User", "Administrator",
                                          Sub(f, v)
                                              Enter(f, "txtsearch", "user accounts")
                                              Click(f, "picuseraccount", "chuactype3")
                                              Click(f, "picuseraccount", "chuactype5")
                                              ' The answer picks the radio button: "Administrator"
                                              ' checks rdoadmin, anything else checks rdostduser.
                                              CType(Ctl(f, If(v = "Administrator", "rdoadmin", "rdostduser")), RadioButton).Checked = True
                                              Click(f, "picuseraccount", "chuactype9")
                                          End Sub,
                                          Function(f)
                                              Enter(f, "txtsearch", "user accounts")
                                              Return Ctl(f, "lblacctype").Text
                                          End Function)
    End Sub

    <Fact>
    Public Sub DeleteAccountLab()
        RunLab(Of frmuseraccountsettings)("Delete a user account", 21, "cancel", "removed",
                                          Sub(f, v)
                                              Enter(f, "txtsearch", "user accounts")
                                              ' The first three regions are the same for both
                                              ' answers; only the last, deluac11 for "removed" and
                                              ' deluac12 otherwise, differs, and decides what is
                                              ' stored.
                                              For Each r In {"deluac3", "deluac5", "deluac7", If(v = "removed", "deluac11", "deluac12")}
                                                  Click(f, "picuseraccount", r)
                                              Next
                                          End Sub,
                                          Function(f) Stored(21))
    End Sub

    <Fact>
    Public Sub UacSliderLab()
        Dim toslider = Sub(f As frmuseraccountsettings)
                           Enter(f, "txtsearch", "user accounts")
                           Click(f, "picuseraccount", "uac3")
                       End Sub
        ' Here the answers are region names: a click on v (uac5 or uac6) moves the slider, and
        ' uac8 follows it.
        RunLab(Of frmuseraccountsettings)("User Account Control settings", 22, "uac5", "uac6",
                                          Sub(f, v)
                                              toslider(f)
                                              Click(f, "picuseraccount", v)
                                              Click(f, "picuseraccount", "uac8")
                                          End Sub,
                                          Function(f)
                                              toslider(f)
                                              Dim knob = Ctl(f, "butuac")
                                              ' The knob's Top and Left are matched to a region's
                                              ' stored coordinates, so the read-back is the
                                              ' devname the knob sits on, such as uac6 after the
                                              ' right answer.
                                              Return CStr(TestDb.Scalar("select devname from netdgm_devcoord where CtlTop=" & knob.Top & " and CtlLeft=" & knob.Left))
                                          End Function)
    End Sub

    <Fact>
    Public Sub WindowsUpdateLab()
        Dim toservice = Sub(f As frmwindowsupdates)
                            Click(f, "picwupdate", "autoupdate1")
                            Click(f, "picwupdate", "autoupdate8")
                        End Sub
        RunLab(Of frmwindowsupdates)("Configure Windows Update", 15, "Manual", "Automatic",
                                     Sub(f, v)
                                         toservice(f)
                                         ' Setting SelectedItem to the string selects the item
                                         ' only when the combo holds an equal item.
                                         CType(Ctl(f, "cboautoupdate"), ComboBox).SelectedItem = v
                                         Click(f, "picwupdate", "autoupdate11")
                                     End Sub,
                                     Function(f)
                                         toservice(f)
                                         Return Ctl(f, "cboautoupdate").Text
                                     End Function)
    End Sub

    <Fact>
    Public Sub AccountLockoutLab()
        RunLab(Of frmaccountlockoutpolicy)("Account lockout policy", 16, "3", "5",
                                           Sub(f, v)
                                               Enter(f, "txtsearch", "security policy")
                                               ' OnDialog is armed before the double click on alc5
                                               ' that opens the dialog. There the up or down button
                                               ' is clicked until lblthreshold equals v; from 3 to
                                               ' 5, that is butup twice.
                                               OnDialog(Sub(d)
                                                            Dim lbl = Ctl(d, "lblthreshold")
                                                            Do While CInt(lbl.Text) <> CInt(v)
                                                                CType(Ctl(d, If(CInt(lbl.Text) < CInt(v), "butup", "butdown")), Button).PerformClick()
                                                            Loop
                                                            CType(Ctl(d, "butok"), Button).PerformClick()
                                                        End Sub)
                                               Click(f, "picacclockpolicy", "alc5", True)
                                           End Sub,
                                           Function(f)
                                               Enter(f, "txtsearch", "security policy")
                                               Return Ctl(f, "lbllocalsec").Text
                                           End Function)
    End Sub

    <Fact>
    Public Sub MobileWifiLab()
        Dim topassword = Sub(f As frmmobiledevicelab)
                             Click(f, "picmobdev", "wifinet1")
                             Click(f, "picmobdev", "wifinet3")
                         End Sub
        RunLab(Of frmmobiledevicelab)("Connect a mobile device to Wi-Fi", 17, "GuestWifi99", "CorpWifi2024",
                                      Sub(f, v)
                                          topassword(f)
                                          Ctl(f, "txtwifipass").Text = v
                                          CType(Ctl(f, "butconnect"), Button).PerformClick()
                                      End Sub,
                                      Function(f)
                                          topassword(f)
                                          Return Ctl(f, "txtwifipass").Text
                                      End Function)
    End Sub

    <Fact>
    Public Sub Windows10RefreshRateLab()
        Dim torate = Sub(f As frmwindows10labs)
                         Click(f, "picwupdate", "refreshrate1")
                         Click(f, "picwupdate", "refreshrate5")
                     End Sub
        RunLab(Of frmwindows10labs)("Windows 10 settings", 18, "3", "5",
                                    Sub(f, v)
                                        torate(f)
                                        ' "3" and "5" are list indexes here, not values, and the
                                        ' read-back is the index as text, so Contains compares "5"
                                        ' with "5".
                                        CType(Ctl(f, "cborefreshrate"), ComboBox).SelectedIndex = CInt(v)
                                        Click(f, "picwupdate", "refreshrate7")
                                    End Sub,
                                    Function(f)
                                        torate(f)
                                        Return CStr(CType(Ctl(f, "cborefreshrate"), ComboBox).SelectedIndex)
                                    End Function)
    End Sub

    <Fact>
    Public Sub Windows7FeaturesLab()
        ' details collects the name of each modal window shown, one for each time the answer
        ' action runs.
        Dim details As New List(Of String)
        RunLab(Of frmwindows7features)("Windows 7 features", 11, "Generic PnP Monitor", "Intel(R) HD Graphics",
                                       Sub(f, v)
                                           CType(Ctl(f, "lstdevices"), ListBox).SelectedItem = v
                                           OnDialog(Sub(d)
                                                        details.Add(d.Name)
                                                        d.Close()
                                                    End Sub)
                                           CType(Ctl(f, "butdriverdetails"), Button).PerformClick()
                                           CType(Ctl(f, "butok"), Button).PerformClick()
                                       End Sub,
                                       Function(f) Ctl(f, "lstdevices").Text)
        ' The wrong device is answered first, so its window, frmdriverdetails, must come before
        ' frmdriverdetails1.
        Assert.Equal({"frmdriverdetails", "frmdriverdetails1"}, details)
    End Sub
End Class
