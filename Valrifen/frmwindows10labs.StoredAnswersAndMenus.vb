' Restores a learner's saved Windows 10 lab answer into the form's controls, writes new answers
' back, and moves the form from one lab screen to the next. Saved answers come from the
' labcpex_answers row matching lab_ind and labsubtype 'w10', and the text "NA" there means nothing
' has been saved yet. Control positions come from netdgm_devcoord rows whose CtlType is 'Panel',
' looked up by devname. To advance a screen, a handler increments intsublabind and then calls
' fetch_formsize, fetchimage and procto_loadimage in that order, before placing any controls for
' the new screen.
Imports System.Data.OleDb
Partial Public Class frmwindows10labs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One answer string serves several kinds of lab, so the value picks which control to set.
    ''' "yes"/"no" set the enable label, "ON"/"OFF" set the location or camera text and picture tag,
    ''' and "0" to "5" pick the refresh-rate item. For example, "3" skips the first chain and sets
    ''' SelectedIndex 3. If no row is found, strans stays empty, no branch matches, and the controls
    ''' keep their current state.
    ''' </summary>
    Private Sub fetch_ans_selected()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim strans As String = ""
        Dim strcatgory As String = ""
        cmd = New OleDbCommand("select * from labcpex_answers where labind=" & lab_ind & " and labsubtype='w10'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            ' Only the first matching row is read; column 2 holds the answer and column 4 holds
            ' the category used for "ON"/"OFF".
            rdr.Read()
            strans = rdr(2)
            strcatgory = rdr(4)
        End If
        rdr.Close()
        If strans <> "NA" Then
            If strans = "yes" Then
                lblendisable.Text = "Enabled"
            ElseIf strans = "no" Then
                lblendisable.Text = "Disabled"
            ElseIf strans = "ON" Then
                If strcatgory = "locservice" Then
                    lbllocationservice.Text = "Location for this device is on"
                ElseIf strcatgory = "cameraaccess" Then
                    lbllocationservice.Text = "Camera access for this device is on"
                End If
                ' This only stores the image path in Tag; nothing in this method loads the
                ' picture.
                piclocserv.Tag = My.Application.Info.DirectoryPath & "\img1_locserv.jpg"
            ElseIf strans = "OFF" Then
                If strcatgory = "locservice" Then
                    lbllocationservice.Text = "Location for this device is off"
                ElseIf strcatgory = "cameraaccess" Then
                    lbllocationservice.Text = "Camera access for this device is off"
                End If
                piclocserv.Tag = My.Application.Info.DirectoryPath & "\img2_locserv.jpg"
            End If
            ' This second chain is separate from the first, but the values the two chains test
            ' never overlap, so at most one control is changed.
            If strans = "0" Then
                cborefreshrate.SelectedIndex = 0
            ElseIf strans = "1" Then
                cborefreshrate.SelectedIndex = 1
            ElseIf strans = "2" Then
                cborefreshrate.SelectedIndex = 2
            ElseIf strans = "3" Then
                cborefreshrate.SelectedIndex = 3
            ElseIf strans = "4" Then
                cborefreshrate.SelectedIndex = 4
            ElseIf strans = "5" Then
                cborefreshrate.SelectedIndex = 5
            End If
        End If
    End Sub
    ''' <summary>
    ''' The saved value is split on "#", and the first part goes into both text boxes. For
    ''' "secret#b1", inds is {"secret","b1"}, UBound is 1, and both boxes get "secret". A value with
    ''' no "#" gives UBound 0, and both boxes are left unchanged.
    ''' </summary>
    Private Sub fetchansselectedfor_bitlockeruserpass()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim inds() As String
        Dim strans As String = ""
        cmd = New OleDbCommand("select * from labcpex_answers where labind=" & lab_ind & " and labsubtype='w10'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            strans = rdr(2)
        End If
        rdr.Close()
        If strans <> "NA" Then
            inds = Split(strans, "#")
            If UBound(inds) > 0 Then
                txtusername.Text = inds(0)
                txtpassword.Text = inds(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Overwrites the stored answer for the current lab. The answer is passed as an OleDb
    ''' positional parameter, while lab_ind is joined into the SQL text.
    ''' </summary>
    Private Sub update_anstable(ByVal strans As String)
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand("update labcpex_answers set labuseranswers=? where labind=" & lab_ind & " and labsubtype='w10'", con)
        cmd.Parameters.AddWithValue("?", strans)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' If no coordinate row exists, lt and vt stay 0, so the label lands at the form's top-left
    ''' corner. The label always ends up showing "Enabled", whatever the saved answer is.
    ''' </summary>
    Private Sub fetch_coordinatesfor_label()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim ht, vt, wt, lt As Single
        cmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='endisstartupprog4'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            lt = rdr("CtlLeft")
            vt = rdr("CtlTop")
            ht = rdr("CtlHeight")
            wt = rdr("CtlWidth")
        End If
        rdr.Close()
        lblendisable.Left = lt
        lblendisable.Top = vt
        lblendisable.Text = "Enabled"
    End Sub
    ''' <summary>
    ''' Places the search box at the panel named by strdevname. The name is passed as a parameter,
    ''' so any devname works. With no match, the box moves to 0,0.
    ''' </summary>
    Private Sub fetch_coordinatesfor_txtsearch(ByVal strdevname As String)
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim ht, vt, wt, lt As Single
        cmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname=?", con)
        cmd.Parameters.AddWithValue("?", strdevname)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            lt = rdr("CtlLeft")
            vt = rdr("CtlTop")
            ht = rdr("CtlHeight")
            wt = rdr("CtlWidth")
        End If
        rdr.Close()
        txtsearch.Left = lt
        txtsearch.Top = vt
    End Sub
    ''' <summary>
    ''' The label is updated before the database write, so if the update fails the screen already
    ''' shows the new state.
    ''' </summary>
    Private Sub mnudisable_Click(sender As System.Object, e As System.EventArgs)
        Dim stransans As String = "no"
        lblendisable.Text = "Disabled"
        update_anstable(stransans)
    End Sub

    Private Sub mnuenable_Click(sender As System.Object, e As System.EventArgs)
        Dim stransans As String = "yes"
        lblendisable.Text = "Enabled"
        update_anstable(stransans)
    End Sub

    ''' <summary>
    ''' Apply just greys itself out; closing the refresh-rate drop-down enables it again, so the
    ''' pair tracks whether a change is pending.
    ''' </summary>
    Private Sub butapply_Click(sender As System.Object, e As System.EventArgs)
        If butapply.Enabled = True Then
            butapply.Enabled = False
        End If
    End Sub

    Private Sub cborefreshrate_DropDownClosed(sender As Object, e As System.EventArgs)
        If butapply.Enabled = False Then
            butapply.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Swallowing every key stops the user typing into the combo, so its value can only change by
    ''' picking from the list. The other KeyPress handlers below work the same way.
    ''' </summary>
    Private Sub cborefreshrate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Sets the hand cursor when the pointer is inside any 'Panel' rectangle, and the default
    ''' cursor otherwise. For a row with left 10, width 50, top 20 and height 30, a point at (40,35)
    ''' passes all four bounds tests. The loop exits on the first hit, so a later row cannot reset
    ''' the cursor. The table is queried again on every mouse move.
    ''' </summary>
    Private Sub picwupdate_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Dim ht, vt, wt, lt As Single
        Dim xval As Single = e.X
        Dim yval As Single = e.Y
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        cmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'", con)
        rdr = cmd.ExecuteReader
        Do While rdr.Read
            lt = rdr("CtlLeft")
            vt = rdr("CtlTop")
            ht = rdr("CtlHeight")
            wt = rdr("CtlWidth")
            ' The bounds are inclusive on both edges; with left 10 and width 50, both x=10 and
            ' x=60 count as inside.
            If xval >= lt And xval <= (lt + wt) And yval >= vt And yval <= (vt + ht) Then
                picwupdate.Cursor = Cursors.Hand
                Exit Do
            Else
                picwupdate.Cursor = Cursors.Default
            End If
        Loop
        rdr.Close()
    End Sub

    ''' <summary>
    ''' Only works when the lab expects the "rem" action. Any other stractype leaves the click with
    ''' no effect, so the wrong button does not advance the lab.
    ''' </summary>
    Private Sub butremove_Click(sender As System.Object, e As System.EventArgs)
        If stractype = "rem" Then
            ' Pauses the calling thread for two seconds before the next screen is loaded.
            System.Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            butchangeacttype.Visible = False
            butremove.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This is the "ch" counterpart of the remove button. After advancing, it swaps the static
    ''' account labels for the account-type combo, which is then positioned and filled from the
    ''' saved answer.
    ''' </summary>
    Private Sub butchangeacttype_Click(sender As System.Object, e As System.EventArgs)
        If stractype = "ch" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            butchangeacttype.Visible = False
            butremove.Visible = False
            lbltest.Visible = False
            lblacctype.Visible = False
            cboacctype.Visible = True
            fetch_coordinatesfor_cboactype()
        End If
    End Sub
    ''' <summary>
    ''' The combo is first reset to index 0 so that, when no answer is saved ("NA" or an unknown
    ''' value), it shows the item at index 0. The saved answer is then applied over that reset,
    ''' which is why the call comes last.
    ''' </summary>
    Private Sub fetch_coordinatesfor_cboactype()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim ht, vt, wt, lt As Single
        cmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='changeuseracc10'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            lt = rdr("CtlLeft")
            vt = rdr("CtlTop")
            ht = rdr("CtlHeight")
            wt = rdr("CtlWidth")
        End If
        rdr.Close()
        cboacctype.Left = lt
        cboacctype.Top = vt
        cboacctype.SelectedIndex = 0
        fetch_ans_selected_foractype()
    End Sub
    ''' <summary>
    ''' Maps the saved text onto the combo's item order: "Administrator" is index 1 and "Standard
    ''' User" is index 0. Any other text leaves the index set by the caller.
    ''' </summary>
    Private Sub fetch_ans_selected_foractype()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim strans As String = ""
        cmd = New OleDbCommand("select * from labcpex_answers where labind=" & lab_ind & " and labsubtype='w10'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            strans = rdr(2)
        End If
        rdr.Close()
        If strans <> "NA" Then
            If strans = "Administrator" Then
                cboacctype.SelectedIndex = 1
            ElseIf strans = "Standard User" Then
                cboacctype.SelectedIndex = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' The stored digits "0" to "2" are used directly as drive combo indexes. Other values,
    ''' including an empty string when there is no row, leave the selection unchanged.
    ''' </summary>
    Private Sub fetch_ans_selected_forbackuprestore()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim strans As String = ""
        cmd = New OleDbCommand("select * from labcpex_answers where labind=" & lab_ind & " and labsubtype='w10'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            strans = rdr(2)
        End If
        rdr.Close()
        If strans <> "NA" Then
            If strans = "0" Then
                cbodrive.SelectedIndex = 0
            ElseIf strans = "1" Then
                cbodrive.SelectedIndex = 1
            ElseIf strans = "2" Then
                cbodrive.SelectedIndex = 2
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other loaders, "NA" also gets a label: it shows "Local account", the same as
    ''' "Standard User". An empty or unknown value leaves the label's text as it is.
    ''' </summary>
    Private Sub fetch_ans_selected_foracctype()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim strcuracctype As String = ""
        cmd = New OleDbCommand("select * from labcpex_answers where labind=" & lab_ind & " and labsubtype='w10'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            strcuracctype = rdr(2)
        End If
        rdr.Close()
        If strcuracctype <> "NA" Then
            If strcuracctype = "Administrator" Then
                lblacctype.Text = "Administrator - Local account"
            ElseIf strcuracctype = "Standard User" Then
                lblacctype.Text = "Local account"
            End If
        Else
            lblacctype.Text = "Local account"
        End If
    End Sub
    Private Sub cboacctype_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Clicking either the test label or the account-type label shows the change and remove
    ''' buttons, but only in "ch" mode. Both handlers share the same placement call.
    ''' </summary>
    Private Sub lbltest_Click(sender As System.Object, e As System.EventArgs)
        If stractype = "ch" Then
            butchangeacttype.Visible = True
            butremove.Visible = True
            fetchcoordinatesfor_butchangeandremove1()
        End If
    End Sub

    Private Sub lblacctype_Click(sender As System.Object, e As System.EventArgs)
        If stractype = "ch" Then
            butchangeacttype.Visible = True
            butremove.Visible = True
            fetchcoordinatesfor_butchangeandremove1()
        End If
    End Sub

    Private Sub cbodrive_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = True
    End Sub

    Private Sub cboscreen1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = True
    End Sub

    Private Sub cboscreen2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = True
    End Sub

    Private Sub cbosleep1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = True
    End Sub

    Private Sub cbosleep2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Advances one screen and then shows the search box with the caret at the start, positioned
    ''' from the "onedrive4" panel row.
    ''' </summary>
    Private Sub ShareToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        intsublabind = intsublabind + 1
        fetch_formsize()
        fetchimage()
        procto_loadimage()
        txtsearch.Visible = True
        txtsearch.Focus()
        txtsearch.SelectionStart = 0
        fetch_coordinatesfor_txtsearch("onedrive4")
    End Sub

    ''' <summary>
    ''' The first box is checked against the second, case-insensitively through UCase, so "Abc" and
    ''' "ABC" count as matching. Only when both are filled and match does the lab advance, and the
    ''' accepted text is kept in strselfilename.
    ''' </summary>
    Private Sub butnext_Click(sender As System.Object, e As System.EventArgs)
        If txtusername.Text = "" Then
            MsgBox("Enetr the password")
            txtusername.Focus()
        ElseIf txtpassword.Text = "" Then
            MsgBox("Please Reenter your password")
            txtpassword.Focus()
        Else
            If UCase(txtpassword.Text) <> UCase(txtusername.Text) Then
                MsgBox("Both the password should match")
            Else
                ' The BitLocker password controls are hidden and butnext1 is shown but disabled
                ' before the next screen loads. Its position is set afterward by
                ' fetch_coordinatesforbitlockercontrols1.
                System.Threading.Thread.Sleep(2000)
                strselfilename = txtusername.Text
                butnext.Visible = False
                chkuserpass.Visible = False
                lblbitlocker1.Visible = False
                lblbitlocker2.Visible = False
                lblbitlocker3.Visible = False
                txtusername.Visible = False
                txtpassword.Visible = False
                butnext1.Visible = True
                butnext1.Enabled = False
                intsublabind = intsublabind + 1
                fetch_formsize()
                fetchimage()
                procto_loadimage()
                fetch_coordinatesforbitlockercontrols1()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns labsubtype1 from the first row for this lab, or an empty string if there is none.
    ''' The query does not filter on labsubtype, so it can read a row other than the 'w10' one.
    ''' butok_Click uses this text to choose which input to check.
    ''' </summary>
    Private Function fetch_labsubtype_text() As String
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim strlabsubtype As String = ""
        cmd = New OleDbCommand("select labsubtype1 from labcpex_answers where labind=" & lab_ind, con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            strlabsubtype = rdr(0)
        End If
        rdr.Close()
        Return strlabsubtype
    End Function
    Private Sub fetch_coordinatesforbitlockercontrols1()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim ht, vt, wt, lt As Single
        cmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker17'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            lt = rdr("CtlLeft")
            vt = rdr("CtlTop")
            ht = rdr("CtlHeight")
            wt = rdr("CtlWidth")
        End If
        rdr.Close()
        butnext1.Left = lt
        butnext1.Top = vt
    End Sub

    ''' <summary>
    ''' Shows both BitLocker radio buttons before advancing. fetch_coordinatesforbitlockercontrols2
    ''' then moves them and restores the first saved choice.
    ''' </summary>
    Private Sub butnext1_Click(sender As System.Object, e As System.EventArgs)
        butnext1.Visible = False
        rdobitlocker1.Visible = True
        rdobitlocker2.Visible = True
        System.Threading.Thread.Sleep(2000)
        intsublabind = intsublabind + 1
        fetch_formsize()
        fetchimage()
        procto_loadimage()
        fetch_coordinatesforbitlockercontrols2()
    End Sub
    ''' <summary>
    ''' The two radio buttons are placed from two separate rows, bitlocker19 and bitlocker20. Each
    ''' is unchecked first so that only the saved answer, if any, checks one of them.
    ''' </summary>
    Private Sub fetch_coordinatesforbitlockercontrols2()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim ht, vt, wt, lt As Single
        cmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker19'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            lt = rdr("CtlLeft")
            vt = rdr("CtlTop")
            ht = rdr("CtlHeight")
            wt = rdr("CtlWidth")
        End If
        rdr.Close()
        rdobitlocker1.Left = lt
        rdobitlocker1.Top = vt
        rdobitlocker1.Checked = False
        cmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker20'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            lt = rdr("CtlLeft")
            vt = rdr("CtlTop")
            ht = rdr("CtlHeight")
            wt = rdr("CtlWidth")
        End If
        rdr.Close()
        rdobitlocker2.Left = lt
        rdobitlocker2.Top = vt
        rdobitlocker2.Checked = False
        fetchansselectedfor_bitlocker_optionbut1()
    End Sub
    ''' <summary>
    ''' This works the same way as the previous placement step but uses rows bitlocker24 and
    ''' bitlocker25, and restores the second saved choice instead of the first. No handler in this
    ''' file calls it.
    ''' </summary>
    Private Sub fetch_coordinatesforbitlockercontrols3()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim ht, vt, wt, lt As Single
        cmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker24'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            lt = rdr("CtlLeft")
            vt = rdr("CtlTop")
            ht = rdr("CtlHeight")
            wt = rdr("CtlWidth")
        End If
        rdr.Close()
        rdobitlocker1.Left = lt
        rdobitlocker1.Top = vt
        rdobitlocker1.Checked = False
        cmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker25'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            lt = rdr("CtlLeft")
            vt = rdr("CtlTop")
            ht = rdr("CtlHeight")
            wt = rdr("CtlWidth")
        End If
        rdr.Close()
        rdobitlocker2.Left = lt
        rdobitlocker2.Top = vt
        rdobitlocker2.Checked = False
        fetchansselectedfor_bitlocker_optionbut2()
    End Sub
    ''' <summary>
    ''' Reads the second "#" field of the saved answer. For "pw#b2", inds(1) is "b2", so
    ''' rdobitlocker2 is checked. Anything other than "b1" or "b2" leaves both buttons unchecked.
    ''' </summary>
    Private Sub fetchansselectedfor_bitlocker_optionbut1()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim inds() As String
        Dim strans As String = ""
        cmd = New OleDbCommand("select * from labcpex_answers where labind=" & lab_ind & " and labsubtype='w10'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            strans = rdr(2)
        End If
        rdr.Close()
        If strans <> "NA" Then
            inds = Split(strans, "#")
            If UBound(inds) > 0 Then
                Dim strbitind As String = inds(1)
                If strbitind = "b1" Then
                    rdobitlocker1.Checked = True
                ElseIf strbitind = "b2" Then
                    rdobitlocker2.Checked = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Needs at least three "#" fields (UBound &gt; 1) and reads the third. For "pw#b1#b2", inds(2)
    ''' is "b2", which checks rdobitlocker2. "pw#b1" has UBound 1, so nothing is selected.
    ''' </summary>
    Private Sub fetchansselectedfor_bitlocker_optionbut2()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Dim inds() As String
        Dim strans As String = ""
        cmd = New OleDbCommand("select * from labcpex_answers where labind=" & lab_ind & " and labsubtype='w10'", con)
        rdr = cmd.ExecuteReader
        If rdr.HasRows Then
            rdr.Read()
            strans = rdr(2)
        End If
        rdr.Close()
        If strans <> "NA" Then
            inds = Split(strans, "#")
            If UBound(inds) > 1 Then
                Dim strbitind As String = inds(2)
                If strbitind = "b1" Then
                    rdobitlocker1.Checked = True
                ElseIf strbitind = "b2" Then
                    rdobitlocker2.Checked = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The check box gates the whole password group: its labels, both text boxes and the Next
    ''' button are enabled or disabled together.
    ''' </summary>
    Private Sub chkuserpass_Click(sender As System.Object, e As System.EventArgs)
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

    ''' <summary>
    ''' Advances one screen and positions the new-volume controls for the format step.
    ''' </summary>
    Private Sub mnuformat_Click(sender As System.Object, e As System.EventArgs)
        intsublabind = intsublabind + 1
        fetch_formsize()
        fetchimage()
        procto_loadimage()
        fetch_coordinatesfor_newvolumecontrol()
    End Sub

    ''' <summary>
    ''' The text to accept depends on the lab's labsubtype1. "ntfs" expects diskmgmt.msc in the
    ''' search box, "ugraphic" expects devmgmt.msc, and the two Teams subtypes expect the user id.
    ''' Any other subtype makes the click do nothing.
    ''' </summary>
    Private Sub butok_Click(sender As System.Object, e As System.EventArgs)
        Dim strlabsubtext As String = fetch_labsubtype_text()
        If strlabsubtext = "ntfs" Then
            If txtsearch.Text = "diskmgmt.msc" Then
                txtsearch.Visible = False
                butok.Visible = False
                System.Threading.Thread.Sleep(2000)
                intsublabind = intsublabind + 1
                fetch_formsize()
                fetchimage()
                procto_loadimage()
            Else
                MsgBox("Enetr valid input")
            End If
        ElseIf strlabsubtext = "ugraphic" Then
            If txtsearch.Text = "devmgmt.msc" Then
                txtsearch.Visible = False
                butok.Visible = False
                System.Threading.Thread.Sleep(2000)
                intsublabind = intsublabind + 1
                fetch_formsize()
                fetchimage()
                procto_loadimage()
            Else
                MsgBox("Enetr valid input")
            End If
        ElseIf strlabsubtext = "mtcreateteam" Or strlabsubtext = "mtjointeam" Then
            ' The user id is compared in upper case, so any mix of upper and lower case in the
            ' address is accepted. On success the id is kept in strselfilename and the password
            ' step is laid out.
            If UCase(txtusername.Text) = "USER@OUTLOOK.COM" Then
                txtusername.ForeColor = System.Drawing.Color.FromKnownColor(Drawing.KnownColor.WindowText)
                txtusername.Visible = False
                butok.Enabled = True
                butok.Visible = False
                strselfilename = txtusername.Text
                System.Threading.Thread.Sleep(2000)
                intsublabind = intsublabind + 1
                fetch_formsize()
                fetchimage()
                procto_loadimage()
                fetchcoordinatesfor_mtcreateandjoinpassword()
            Else
                MsgBox("Invalid user id")
            End If
        End If
    End Sub
    ''' <summary>
    ''' OK is enabled only while the search box has text, so butok_Click never runs with an empty
    ''' search string.
    ''' </summary>
    Private Sub txtsearch_TextChanged(sender As System.Object, e As System.EventArgs)
        If txtsearch.Text = "" Then
            butok.Enabled = False
        Else
            butok.Enabled = True
        End If
    End Sub

End Class
