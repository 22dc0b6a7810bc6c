' Runs the steps of a Windows 10 lab simulation on this form. Stored answers for the current
' question are read from tbl_sim1quesans (rows where qid equals gintqid and subqtype is 'w10') and
' shown in labels, combo boxes, text boxes and radio buttons. Changes are written back through
' update_anstable. Controls are placed at coordinates read from netdgm_devcoord by device name.
' Most step handlers add one to intsublabind and then call fetch_formsize, fetchimage and
' procto_loadimage in that order before placing the new step's controls, and every query runs on
' the shared connection con, closing each reader before the next command.
Partial Public Class frmwindows10labs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the stored answer and shows it as an enabled/disabled label, an on/off location or
    ''' camera message with an image path, or a refresh-rate choice, depending on what the status
    ''' text holds.
    ''' </summary>
    Private Sub fetch_ans_selected()
        Dim dreader As OleDb.OleDbDataReader
        Dim strstatus As String = ""
        Dim strsou As String = ""
        ' Because of select *, columns are read by position: index 4 holds the status and index 6
        ' tells location service from camera access, so this depends on the table's column order.
        Dim oledbcmd As New OleDb.OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='w10'", con)
        dreader = oledbcmd.ExecuteReader
        If dreader.HasRows Then
            dreader.Read()
            strstatus = dreader.Item(4)
            strsou = dreader.Item(6)
        End If
        ' The reader is closed before any control is touched, so con is free for the next command,
        ' such as a write from a menu handler.
        dreader.Close()
        ' "NA" skips all display. When no row exists strstatus stays empty, passes this test, but
        ' matches none of the cases below, so every control keeps its current value.
        If strstatus <> "NA" Then
            'populate the enable/disable
            If strstatus = "yes" Then
                ' "yes" and "no" are the same values that mnuenable_Click and mnudisable_Click
                ' store through update_anstable.
                lblendisable.Text = "Enabled"
            ElseIf strstatus = "no" Then
                lblendisable.Text = "Disabled"
            ElseIf strstatus = "ON" Then
                'it is on so set the text to the label and then load the image at corresponding position of the image
                If strsou = "locservice" Then
                    lbllocationservice.Text = "Location for this device is on"
                ElseIf strsou = "cameraaccess" Then
                    lbllocationservice.Text = "Camera access for this device is on"
                End If
                ' Only the Tag gets the image path, built from the application folder; nothing
                ' here loads the picture.
                piclocserv.Tag = My.Application.Info.DirectoryPath & "\img1_locserv.jpg"
            ElseIf strstatus = "OFF" Then
                'set the appropriate text to the label and load the image from the corresponding location
                If strsou = "locservice" Then
                    lbllocationservice.Text = "Location for this device is off"
                ElseIf strsou = "cameraaccess" Then
                    lbllocationservice.Text = "Camera access for this device is off"
                End If
                piclocserv.Tag = My.Application.Info.DirectoryPath & "\img2_locserv.jpg"
            End If
            '=================set the refresh rate acc to the ans selected=====================
            If strstatus = CStr(0) Then
                'set the selected refresh rate it to never
                cborefreshrate.SelectedIndex = 0
            ElseIf strstatus = CStr(1) Then
                ' Digits "0" to "5" select the same index; for example a stored "3" selects the
                ' fourth entry. Any other text, including yes/no/ON/OFF handled above, leaves the
                ' selection unchanged.
                cborefreshrate.SelectedIndex = 1
            ElseIf strstatus = CStr(2) Then
                cborefreshrate.SelectedIndex = 2
            ElseIf strstatus = CStr(3) Then
                cborefreshrate.SelectedIndex = 3
            ElseIf strstatus = CStr(4) Then
                cborefreshrate.SelectedIndex = 4
            ElseIf strstatus = CStr(5) Then
                cborefreshrate.SelectedIndex = 5
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the user name step of the BitLocker screen from the "#"-separated stored answer.
    ''' </summary>
    Private Sub fetchansselectedfor_bitlockeruserpass()
        Dim dreader As OleDb.OleDbDataReader
        Dim strstatus As String = ""
        Dim oledbcmd As New OleDb.OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='w10'", con)
        dreader = oledbcmd.ExecuteReader
        If dreader.HasRows Then
            dreader.Read()
            strstatus = dreader.Item(4)
        End If
        dreader.Close()
        If strstatus <> "NA" Then
            ' For example "abc#b1#b2" splits into "abc", "b1" and "b2", so UBound is 2.
            Dim arrselind() As String = Split(strstatus, "#")
            ' At least one "#" is needed; a value without one gives UBound 0 and leaves both boxes
            ' as they are.
            If UBound(arrselind) > 0 Then
                ' Both boxes get the first segment, which keeps the case-insensitive match check
                ' in butnext_Click passing.
                txtusername.Text = arrselind(0)
                txtpassword.Text = arrselind(0)
            End If
        End If
    End Sub

    Private Sub update_anstable(ByVal strans As String)
        Dim oelcmd As New OleDb.OleDbCommand("update tbl_sim1quesans set userans=? where qid=" & gintqid & " and subqtype='w10'", con)
        oelcmd.Parameters.AddWithValue("@userans", If(strans, ""))
        oelcmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Moves the enable/disable label to the 'endisstartupprog4' panel. If that row is missing, the
    ''' coordinates stay 0 and the label moves to the top-left corner. Setting Single values into
    ''' Integer properties rounds them, so 12.5 becomes 12.
    ''' </summary>
    Private Sub fetch_coordinatesfor_label()
        Dim dreader As OleDb.OleDbDataReader
        Dim oelcmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='endisstartupprog4'", con)
        dreader = oelcmd.ExecuteReader
        Dim topcoord As Single
        Dim leftcoord As Single
        Dim heightcoord As Single
        Dim widthcoord As Single
        If dreader.HasRows Then
            dreader.Read()
            leftcoord = dreader.Item("CtlLeft")
            topcoord = dreader.Item("CtlTop")
            heightcoord = dreader.Item("CtlHeight")
            widthcoord = dreader.Item("CtlWidth")
        End If
        dreader.Close()
        'relocate the enable/disable label
        lblendisable.Left = leftcoord
        lblendisable.Top = topcoord
        ' This text is set every time, so calling this method after fetch_ans_selected overwrites
        ' a restored "Disabled".
        lblendisable.Text = "Enabled"
    End Sub

    ''' <summary>
    ''' Same placement logic as the label version, but the device name is a parameter, so one
    ''' routine serves any panel name passed in, such as "onedrive4".
    ''' </summary>
    Private Sub fetch_coordinatesfor_txtsearch(ByVal strdevname As String)
        Dim dreader As OleDb.OleDbDataReader
        Dim oelcmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname=?", con)
        oelcmd.Parameters.AddWithValue("@devname", If(strdevname, ""))
        dreader = oelcmd.ExecuteReader
        Dim topcoord As Single
        Dim leftcoord As Single
        Dim heightcoord As Single
        Dim widthcoord As Single
        If dreader.HasRows Then
            dreader.Read()
            leftcoord = dreader.Item("CtlLeft")
            topcoord = dreader.Item("CtlTop")
            heightcoord = dreader.Item("CtlHeight")
            widthcoord = dreader.Item("CtlWidth")
        End If
        dreader.Close()
        'relocate the search text box
        txtsearch.Left = leftcoord
        txtsearch.Top = topcoord
    End Sub

#Region "mnuright click for eabling and disabling of the micro"

    ''' <summary>
    ''' The right-click menu updates the label at once and stores "no", which fetch_ans_selected
    ''' later shows again as "Disabled".
    ''' </summary>
    Private Sub mnudisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudisable.Click
        Dim strans As String = "no"
        'set the text to the lbl endisable to disabled
        lblendisable.Text = "Disabled"
        'update the user ans into the ans table
        Call update_anstable(strans)
    End Sub

    Private Sub mnuenable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuenable.Click
        Dim strans As String = "yes"
        'set the text to the lbl endisable to enabled
        lblendisable.Text = "Enabled"
        'update the user ans into the ans table
        Call update_anstable(strans)
    End Sub
#End Region

    ''' <summary>
    ''' Apply only switches itself off; together with the DropDownClosed handler it is enabled again
    ''' each time the refresh-rate list closes.
    ''' </summary>
    Private Sub butapply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butapply.Click
        If butapply.Enabled Then
            butapply.Enabled = False
        End If
    End Sub

    Private Sub cborefreshrate_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cborefreshrate.DropDownClosed
        If butapply.Enabled = False Then
            butapply.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Marking every key press handled discards typed characters, so the refresh rate can only be
    ''' chosen from the list.
    ''' </summary>
    Private Sub cborefreshrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cborefreshrate.KeyPress
        e.Handled = True
    End Sub


    ''' <summary>
    ''' Hit-tests the pointer against every Panel rectangle in netdgm_devcoord, running the query
    ''' again on each mouse move. e.X and e.Y are relative to picwupdate, so the stored coordinates
    ''' are read in that same space.
    ''' </summary>
    Private Sub picwupdate_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picwupdate.MouseMove
        'fetch the present coordinates
        Dim x As Single = e.X
        Dim y As Single = e.Y
        'fetch the panel control's coordinates
        Dim dreader As OleDb.OleDbDataReader
        Dim oelcmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'", con)
        dreader = oelcmd.ExecuteReader
        While dreader.Read
            Dim leftcoord As Single = dreader.Item("CtlLeft")
            Dim topcoord As Single = dreader.Item("CtlTop")
            Dim heightcoord As Single = dreader.Item("CtlHeight")
            Dim widthcoord As Single = dreader.Item("CtlWidth")
            ' Edges count as inside: a panel with left 100 and width 50 matches x from 100 to 150.
            If x >= leftcoord And x <= leftcoord + widthcoord And y >= topcoord And y <= topcoord + heightcoord Then
                picwupdate.Cursor = Cursors.Hand
                ' Leaving at the first hit keeps later rows from resetting the cursor to Default;
                ' with no Panel rows the cursor is not changed at all.
                Exit While
            Else
                picwupdate.Cursor = Cursors.Default
            End If
        End While
        dreader.Close()
    End Sub

#Region "remove account code"

    ''' <summary>
    ''' Acts only when stractype is "rem". The two-second sleep blocks the UI thread before the next
    ''' step's screen is loaded.
    ''' </summary>
    Private Sub butremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butremove.Click
        If stractype = "rem" Then
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
            ' Both account buttons are hidden so the old step's controls do not stay on the new
            ' screen.
            butchangeacttype.Visible = False
            butremove.Visible = False
        End If
    End Sub

#End Region

#Region "change account code"

    ''' <summary>
    ''' For stractype "ch" the next step replaces the account-type labels with the combo box, placed
    ''' and then filled from the stored answer.
    ''' </summary>
    Private Sub butchangeacttype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butchangeacttype.Click
        If stractype = "ch" Then
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
            butchangeacttype.Visible = False
            butremove.Visible = False
            lbltest.Visible = False
            lblacctype.Visible = False
            cboacctype.Visible = True
            Call fetch_coordinatesfor_cboactype()
        End If
    End Sub

    ''' <summary>
    ''' Places the account-type combo box at the 'changeuseracc10' panel, then restores the saved
    ''' choice.
    ''' </summary>
    Private Sub fetch_coordinatesfor_cboactype()
        Dim dreader As OleDb.OleDbDataReader
        Dim oelcmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='changeuseracc10'", con)
        dreader = oelcmd.ExecuteReader
        Dim topcoord As Single
        Dim leftcoord As Single
        Dim heightcoord As Single
        Dim widthcoord As Single
        If dreader.HasRows Then
            dreader.Read()
            leftcoord = dreader.Item("CtlLeft")
            topcoord = dreader.Item("CtlTop")
            heightcoord = dreader.Item("CtlHeight")
            widthcoord = dreader.Item("CtlWidth")
        End If
        dreader.Close()
        'relocate the cboactype
        cboacctype.Left = leftcoord
        cboacctype.Top = topcoord
        ' Index 0 is set first as the default; the call below overrides it only for
        ' "Administrator" or "Standard User".
        cboacctype.SelectedIndex = 0
        Call fetch_ans_selected_foractype()
    End Sub

    ''' <summary>
    ''' Maps the stored answer to the combo index: "Administrator" gives 1, "Standard User" gives 0,
    ''' and anything else leaves the default from the caller.
    ''' </summary>
    Private Sub fetch_ans_selected_foractype()
        Dim dreader As OleDb.OleDbDataReader
        Dim strstatus As String = ""
        Dim oledbcmd As New OleDb.OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='w10'", con)
        dreader = oledbcmd.ExecuteReader
        If dreader.HasRows Then
            dreader.Read()
            strstatus = dreader.Item(4)
        End If
        dreader.Close()
        If strstatus <> "NA" Then
            If strstatus = "Administrator" Then
                cboacctype.SelectedIndex = 1
            ElseIf strstatus = "Standard User" Then
                cboacctype.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the backup drive choice: "0", "1" or "2" select that index; other values leave
    ''' cbodrive unchanged.
    ''' </summary>
    Private Sub fetch_ans_selected_forbackuprestore()
        Dim dreader As OleDb.OleDbDataReader
        Dim strstatus As String = ""
        Dim oledbcmd As New OleDb.OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='w10'", con)
        dreader = oledbcmd.ExecuteReader
        If dreader.HasRows Then
            dreader.Read()
            strstatus = dreader.Item(4)
        End If
        dreader.Close()
        If strstatus <> "NA" Then
            'set the selected drive acc to the ans selected
            If strstatus = CStr(0) Then
                cbodrive.SelectedIndex = 0
            ElseIf strstatus = CStr(1) Then
                cbodrive.SelectedIndex = 1
            ElseIf strstatus = CStr(2) Then
                cbodrive.SelectedIndex = 2
            End If
        End If
    End Sub

    Private Sub cboacctype_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboacctype.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Clicking either account label in change mode shows the change and remove buttons and
    ''' positions them; butchangeacttype_Click hides both labels afterwards.
    ''' </summary>
    Private Sub lbltest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbltest.Click
        If stractype = "ch" Then
            butchangeacttype.Visible = True
            butremove.Visible = True
            Call fetchcoordinatesfor_butchangeandremove1()
        End If
    End Sub


    Private Sub lblacctype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblacctype.Click
        If stractype = "ch" Then
            butchangeacttype.Visible = True
            butremove.Visible = True
            Call fetchcoordinatesfor_butchangeandremove1()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Unlike the combo-box version, only a literal "NA" gets the default "Local account". An empty
    ''' status from a missing row falls through both tests and leaves the label text unchanged.
    ''' </summary>
    Private Sub fetch_ans_selected_foracctype()
        Dim dreader As OleDb.OleDbDataReader
        Dim strstatus As String = ""
        Dim oledbcmd As New OleDb.OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='w10'", con)
        dreader = oledbcmd.ExecuteReader
        If dreader.HasRows Then
            dreader.Read()
            strstatus = dreader.Item(4)
        End If
        dreader.Close()
        If strstatus <> "NA" Then
            If strstatus = "Administrator" Then
                lblacctype.Text = "Administrator - Local account"
            ElseIf strstatus = "Standard User" Then
                lblacctype.Text = "Local account"
            End If
        Else
            'if the ans is not select then set the default value to it
            lblacctype.Text = "Local account"
        End If
    End Sub

    ''' <summary>
    ''' This and the other combo KeyPress handlers below discard typed characters, so the drive,
    ''' screen and sleep values come only from their lists.
    ''' </summary>
    Private Sub cbodrive_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbodrive.KeyPress
        e.Handled = True
    End Sub

    Private Sub cboscreen1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboscreen1.KeyPress
        e.Handled = True
    End Sub

    Private Sub cboscreen2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboscreen2.KeyPress
        e.Handled = True
    End Sub

    Private Sub cbosleep1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbosleep1.KeyPress
        e.Handled = True
    End Sub

    Private Sub cbosleep2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbosleep2.KeyPress
        e.Handled = True
    End Sub

#Region "sharing"

    ''' <summary>
    ''' Opens the share step: advances one step, shows the search box with the caret at the start,
    ''' and places it at the 'onedrive4' panel.
    ''' </summary>
    Private Sub ShareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnushare.Click
        intsublabind = intsublabind + 1
        Call fetch_formsize()
        Call fetchimage()
        Call procto_loadimage()
        txtsearch.Visible = True
        txtsearch.Focus()
        txtsearch.SelectionStart = 0
        Call fetch_coordinatesfor_txtsearch("onedrive4")
    End Sub

#End Region

#Region "Bitlocker code"

    ''' <summary>
    ''' Validates the two BitLocker entries before moving on. The match is case-insensitive, so
    ''' "Abc" and "aBC" pass. Each failed check shows a message and returns without changing the
    ''' step.
    ''' </summary>
    Private Sub butnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnext.Click
        If txtusername.Text = "" Then
            MsgBox("Enetr the password")
            txtusername.Focus()
            Exit Sub
        End If
        If txtpassword.Text = "" Then
            MsgBox("Please Reenter your password")
            txtpassword.Focus()
            Exit Sub
        End If
        If UCase(txtpassword.Text) <> UCase(txtusername.Text) Then
            MsgBox("Both the password should match")
            Exit Sub
        End If
        Threading.Thread.Sleep(2000)
        ' The accepted text is kept in strselfilename for later steps.
        strselfilename = txtusername.Text
        butnext.Visible = False
        chkuserpass.Visible = False
        lblbitlocker1.Visible = False
        lblbitlocker2.Visible = False
        lblbitlocker3.Visible = False
        txtusername.Visible = False
        txtpassword.Visible = False
        butnext1.Visible = True
        ' The next-step button is shown disabled; this handler does not enable it.
        butnext1.Enabled = False
        intsublabind = intsublabind + 1
        Call fetch_formsize()
        Call fetchimage()
        Call procto_loadimage()
        'relocate the next 1 button at the appropriate location
        Call fetch_coordinatesforbitlockercontrols1()
    End Sub

    ''' <summary>
    ''' Returns subqtype1 of the first row for the question. Unlike the other queries it does not
    ''' filter on subqtype, and it returns an empty string when no row exists, which matches no
    ''' branch in butok_Click.
    ''' </summary>
    Private Function fetch_labsubtype_text() As String
        Dim strvalue1 As String = ""
        Dim dreader As OleDb.OleDbDataReader
        Dim oeledcmd As New OleDb.OleDbCommand("select subqtype1 from tbl_sim1quesans where qid=" & gintqid, con)
        dreader = oeledcmd.ExecuteReader
        If dreader.HasRows Then
            dreader.Read()
            strvalue1 = dreader.Item(0)
        End If
        dreader.Close()
        Return strvalue1
    End Function


    ''' <summary>
    ''' Places butnext1 at the 'bitlocker17' panel; if the row is missing it goes to (0,0).
    ''' </summary>
    Private Sub fetch_coordinatesforbitlockercontrols1()
        Dim dreader As OleDb.OleDbDataReader
        Dim oelcmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker17'", con)
        dreader = oelcmd.ExecuteReader
        Dim ctltop As Single
        Dim ctlleft As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single
        If dreader.HasRows Then
            dreader.Read()
            ctlleft = dreader.Item("CtlLeft")
            ctltop = dreader.Item("CtlTop")
            ctlheight = dreader.Item("CtlHeight")
            ctlwidth = dreader.Item("CtlWidth")
        End If
        dreader.Close()
        'relocate the butnext 1 which for appropriate location
        butnext1.Left = ctlleft
        butnext1.Top = ctltop
    End Sub

    ''' <summary>
    ''' The radio buttons are made visible before they are positioned and unchecked by
    ''' fetch_coordinatesforbitlockercontrols2.
    ''' </summary>
    Private Sub butnext1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnext1.Click
        butnext1.Visible = False
        rdobitlocker1.Visible = True
        rdobitlocker2.Visible = True
        Threading.Thread.Sleep(2000)
        intsublabind = intsublabind + 1
        Call fetch_formsize()
        Call fetchimage()
        Call procto_loadimage()
        Call fetch_coordinatesforbitlockercontrols2()
    End Sub

    ''' <summary>
    ''' Places the two BitLocker radio buttons at 'bitlocker19' and 'bitlocker20', clears them, then
    ''' restores the choice from the second answer segment.
    ''' </summary>
    Private Sub fetch_coordinatesforbitlockercontrols2()
        Dim dreader As OleDb.OleDbDataReader
        Dim oelcmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker19'", con)
        dreader = oelcmd.ExecuteReader
        Dim ctltop As Single
        Dim ctlleft As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single
        If dreader.HasRows Then
            dreader.Read()
            ctlleft = dreader.Item("CtlLeft")
            ctltop = dreader.Item("CtlTop")
            ctlheight = dreader.Item("CtlHeight")
            ctlwidth = dreader.Item("CtlWidth")
        End If
        dreader.Close()
        'relocate the bit locker option butt 1 at the appropriate pos
        rdobitlocker1.Left = ctlleft
        rdobitlocker1.Top = ctltop
        'set the us to unc
        rdobitlocker1.Checked = False

        ' The command and reader are reused after the first reader is closed. If 'bitlocker20' is
        ' missing, the bitlocker19 coordinates are kept and both buttons end up on the same spot.
        oelcmd = New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker20'", con)
        dreader = oelcmd.ExecuteReader
        If dreader.HasRows Then
            dreader.Read()
            ctlleft = dreader.Item("CtlLeft")
            ctltop = dreader.Item("CtlTop")
            ctlheight = dreader.Item("CtlHeight")
            ctlwidth = dreader.Item("CtlWidth")
        End If
        dreader.Close()
        'relocate the bit locker option butt 2 at the appropriate pos
        rdobitlocker2.Left = ctlleft
        rdobitlocker2.Top = ctltop
        'set the us to unc
        rdobitlocker2.Checked = False
        'fetch the selected
        Call fetchansselectedfor_bitlocker_optionbut1()
    End Sub

    ''' <summary>
    ''' Same layout as the previous step, using 'bitlocker24' and 'bitlocker25' and the third answer
    ''' segment.
    ''' </summary>
    Private Sub fetch_coordinatesforbitlockercontrols3()
        Dim dreader As OleDb.OleDbDataReader
        Dim oelcmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker24'", con)
        dreader = oelcmd.ExecuteReader
        Dim ctltop As Single
        Dim ctlleft As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single
        If dreader.HasRows Then
            dreader.Read()
            ctlleft = dreader.Item("CtlLeft")
            ctltop = dreader.Item("CtlTop")
            ctlheight = dreader.Item("CtlHeight")
            ctlwidth = dreader.Item("CtlWidth")
        End If
        dreader.Close()
        'relocate the bit locker option butt 1 at the appropriate pos
        rdobitlocker1.Left = ctlleft
        rdobitlocker1.Top = ctltop
        'set the us to unc
        rdobitlocker1.Checked = False

        oelcmd = New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker25'", con)
        dreader = oelcmd.ExecuteReader
        If dreader.HasRows Then
            dreader.Read()
            ctlleft = dreader.Item("CtlLeft")
            ctltop = dreader.Item("CtlTop")
            ctlheight = dreader.Item("CtlHeight")
            ctlwidth = dreader.Item("CtlWidth")
        End If
        dreader.Close()
        'relocate the bit locker option butt 2 at the appropriate pos
        rdobitlocker2.Left = ctlleft
        rdobitlocker2.Top = ctltop
        'set the us to unc
        rdobitlocker2.Checked = False
        'fetch the selected
        Call fetchansselectedfor_bitlocker_optionbut2()
    End Sub

    ''' <summary>
    ''' Reads segment 1 of the answer: "x#b1" checks rdobitlocker1, "x#b2" checks rdobitlocker2, and
    ''' any other text checks neither.
    ''' </summary>
    Private Sub fetchansselectedfor_bitlocker_optionbut1()
        Dim dreader As OleDb.OleDbDataReader
        Dim strstatus As String = ""
        Dim oledbcmd As New OleDb.OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='w10'", con)
        dreader = oledbcmd.ExecuteReader
        If dreader.HasRows Then
            dreader.Read()
            strstatus = dreader.Item(4)
        End If
        dreader.Close()
        If strstatus <> "NA" Then
            Dim arrselind() As String = Split(strstatus, "#")
            If UBound(arrselind) > 0 Then
                Dim stroptselind As String = arrselind(1)
                If stroptselind = "b1" Then
                    rdobitlocker1.Checked = True
                ElseIf stroptselind = "b2" Then
                    rdobitlocker2.Checked = True
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Needs two "#" separators for segment 2: "x#b1#b2" checks rdobitlocker2, while "x#b1" has
    ''' UBound 1 and changes nothing.
    ''' </summary>
    Private Sub fetchansselectedfor_bitlocker_optionbut2()
        Dim dreader As OleDb.OleDbDataReader
        Dim strstatus As String = ""
        Dim oledbcmd As New OleDb.OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='w10'", con)
        dreader = oledbcmd.ExecuteReader
        If dreader.HasRows Then
            dreader.Read()
            strstatus = dreader.Item(4)
        End If
        dreader.Close()
        If strstatus <> "NA" Then
            Dim arrselind() As String = Split(strstatus, "#")
            If UBound(arrselind) > 1 Then
                Dim stroptselind As String = arrselind(2)
                If stroptselind = "b1" Then
                    rdobitlocker1.Checked = True
                ElseIf stroptselind = "b2" Then
                    rdobitlocker2.Checked = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The check box turns the whole user name and password group, with its Next button, on or off
    ''' together.
    ''' </summary>
    Private Sub chkuserpass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkuserpass.Click
        If chkuserpass.Checked = True Then
            lblbitlocker1.Enabled = True
            lblbitlocker2.Enabled = True
            lblbitlocker3.Enabled = True
            txtusername.Enabled = True
            txtpassword.Enabled = True
            butnext.Enabled = True
        ElseIf chkuserpass.Checked = False Then
            lblbitlocker1.Enabled = False
            lblbitlocker2.Enabled = False
            lblbitlocker3.Enabled = False
            txtusername.Enabled = False
            txtpassword.Enabled = False
            butnext.Enabled = False
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Advances to the format step and places the new-volume controls.
    ''' </summary>
    Private Sub mnuformat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuformat.Click
        intsublabind = intsublabind + 1
        Call fetch_formsize()
        Call fetchimage()
        Call procto_loadimage()
        Call fetch_coordinatesfor_newvolumecontrol()
    End Sub

    ''' <summary>
    ''' Decides the next step from the question's subqtype1. "ntfs" and "ugraphic" need exact,
    ''' case-sensitive search text, so "DiskMgmt.msc" is rejected. The team subtypes check the user
    ''' name instead. Any other subtype makes the click do nothing.
    ''' </summary>
    Private Sub butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butok.Click
        'we want to fetch the subsubtype of the main question for the referrence
        Dim strsubtypetext As String = fetch_labsubtype_text()
        If strsubtypetext = "ntfs" Then
            'it is for formatting with ntfs
            If txtsearch.Text = "diskmgmt.msc" Then
                txtsearch.Visible = False
                butok.Visible = False
                Threading.Thread.Sleep(2000)
                intsublabind = intsublabind + 1
                Call fetch_formsize()
                Call fetchimage()
                Call procto_loadimage()
            Else
                MsgBox("Enetr valid input")
            End If
        ElseIf strsubtypetext = "ugraphic" Then
            'it is for the update of the graphic by windows update
            If txtsearch.Text = "devmgmt.msc" Then
                txtsearch.Visible = False
                butok.Visible = False
                Threading.Thread.Sleep(2000)
                intsublabind = intsublabind + 1
                Call fetch_formsize()
                Call fetchimage()
                Call procto_loadimage()
            Else
                MsgBox("Enetr valid input")
            End If
        ElseIf strsubtypetext = "mtcreateteam" Or strsubtypetext = "mtjointeam" Then
            'it is for the micro create team subtype
            If UCase(txtusername.Text) = "USER@OUTLOOK.COM" Then
                'remove the username
                txtusername.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
                txtusername.Visible = False
                butok.Enabled = True
                butok.Visible = False
                'set the self file name
                strselfilename = txtusername.Text
                Threading.Thread.Sleep(2000)
                intsublabind = intsublabind + 1
                Call fetch_formsize()
                Call fetchimage()
                Call procto_loadimage()
                Call fetchcoordinatesfor_mtcreateandjoinpassword()
            Else
                MsgBox("Invalid user id")
                Exit Sub
            End If
        End If
    End Sub
#Region "search text changed"

    ''' <summary>
    ''' OK stays disabled while the search box is empty, so the command checks in butok_Click never
    ''' run on empty search text.
    ''' </summary>
    Private Sub txtsearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsearch.TextChanged
        If txtsearch.Text = "" Then
            butok.Enabled = False
        Else
            butok.Enabled = True
        End If
    End Sub

#End Region

End Class
