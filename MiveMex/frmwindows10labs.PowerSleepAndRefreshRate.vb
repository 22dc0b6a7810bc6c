' Runs the power-and-sleep and refresh-rate steps of a simulated settings lab, and places the text
' boxes and BitLocker controls used by other steps. A clicked device name is dispatched by name.
' Early steps pause, advance intsublabind and reload the form size and image. The last setup step
' reveals the combo boxes, moves them to positions read from netdgm_devcoord, and restores any
' saved answer. Answer steps join the selected indexes into a string, pass it to update_anstable
' and close the form. Every query runs on the shared connection con, and each reader is closed
' before the next command runs.
Imports System.Data.OleDb
Imports System.Threading

Partial Public Class frmwindows10labs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on the clicked device name. Names not listed fall through and do nothing.
    ''' powerandsleep4 closes the form without saving. powerandsleep9 saves the answer and then
    ''' closes.
    ''' </summary>
    Private Sub checkfor_clkeddevname_powerandsleep(ByVal clkeddevname As String)

        If clkeddevname = "powerandseelp1" Then
            ' Thread.Sleep blocks the calling thread for two seconds. Only after that are
            ' intsublabind advanced and the next screen's size and image loaded.
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "powerandsleep2" Then
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "powerandsleep3" Then
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            cboscreen1.Visible = True
            cboscreen2.Visible = True
            cbosleep1.Visible = True
            cbosleep2.Visible = True
            ' These are default selections. fetch_ans_selected_forpowerandsleep runs afterwards
            ' and replaces them only when a stored four-part answer exists, so a first attempt
            ' shows 5, 6, 7, 7.
            cbosleep1.SelectedIndex = 7
            cbosleep2.SelectedIndex = 7
            cboscreen1.SelectedIndex = 5
            cboscreen2.SelectedIndex = 6
            ' The positions are applied after the combo boxes are made visible and given defaults.
            ' This places them over the matching panels of the image just loaded.
            fetch_coordinatesfor_cbopowerandsleep()
            fetch_ans_selected_forpowerandsleep()
        ElseIf clkeddevname = "powerandsleep4" Then
            Me.Close()
        ElseIf clkeddevname = "powerandsleep9" Then
            ' SelectedIndex is an Integer converted implicitly to text, and it is -1 when nothing
            ' is selected. Example: screen indexes 5 and 6 and sleep indexes 7 and 7 give
            ' "5#6#7#7".
            Dim strans1 As String = cboscreen1.SelectedIndex
            Dim strans2 As String = cboscreen2.SelectedIndex
            Dim strans3 As String = cbosleep1.SelectedIndex
            Dim strans4 As String = cbosleep2.SelectedIndex
            ' The order screen1, screen2, sleep1, sleep2 must match the order
            ' fetch_ans_selected_forpowerandsleep uses when it splits the string back.
            Dim strans As String = strans1 & "#" & strans2 & "#" & strans3 & "#" & strans4
            update_anstable(strans)
            Me.Close()
        End If

    End Sub
    '-----------------------------------------------------------------------------------

    Private Sub fetch_ans_selected_forpowerandsleep()
        Dim strans As String = ""
        ' Looks up the stored answer for the current question id (gintqid) among the 'w10'
        ' sub-question rows.
        Dim objcmd As OleDbCommand = New OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='w10'", con)
        Dim objdr As OleDbDataReader = objcmd.ExecuteReader()

        ' With no matching row, strans stays empty. Split then returns a single element, so no
        ' combo box is changed.
        If objdr.HasRows = True Then
            objdr.Read()
            ' Only the first matching row is read, and the answer is taken from userans (ordinal
            ' 4).
            strans = objdr(4)
        End If
        objdr.Close()

        Dim strans_sub() As String
        strans_sub = Split(strans, "#")

        ' Only an answer with exactly four '#'-separated parts (UBound 3) is applied. "5#6#7"
        ' (UBound 2) or a plain "4" leaves the defaults in place.
        If UBound(strans_sub) > 0 Then
            If UBound(strans_sub) = 3 Then
                strans = strans_sub(0)
                update_cboscreen1_combo(strans)
                strans = strans_sub(1)
                update_cboscreen2_combo(strans)
                strans = strans_sub(2)
                update_cbosleep1_combo(strans)
                strans = strans_sub(3)
                update_cbosleep2_combo(strans)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Maps the text "0" through "9" to the same SelectedIndex. Any other text, such as "-1" from
    ''' an unselected save or "10", leaves the current selection unchanged.
    ''' </summary>
    Private Sub update_cboscreen1_combo(ByVal strans As String)

        If strans = CStr(0) Then
            cboscreen1.SelectedIndex = 0
        ElseIf strans = CStr(1) Then
            cboscreen1.SelectedIndex = 1
        ElseIf strans = CStr(2) Then
            cboscreen1.SelectedIndex = 2
        ElseIf strans = CStr(3) Then
            cboscreen1.SelectedIndex = 3
        ElseIf strans = CStr(4) Then
            cboscreen1.SelectedIndex = 4
        ElseIf strans = CStr(5) Then
            cboscreen1.SelectedIndex = 5
        ElseIf strans = CStr(6) Then
            cboscreen1.SelectedIndex = 6
        ElseIf strans = CStr(7) Then
            cboscreen1.SelectedIndex = 7
        ElseIf strans = CStr(8) Then
            cboscreen1.SelectedIndex = 8
        ElseIf strans = CStr(9) Then
            cboscreen1.SelectedIndex = 9
        End If

    End Sub

    ''' <summary>
    ''' Same mapping as for cboscreen1, accepting "0" through "9". Any other value keeps the current
    ''' selection.
    ''' </summary>
    Private Sub update_cboscreen2_combo(ByVal strans As String)

        If strans = CStr(0) Then
            cboscreen2.SelectedIndex = 0
        ElseIf strans = CStr(1) Then
            cboscreen2.SelectedIndex = 1
        ElseIf strans = CStr(2) Then
            cboscreen2.SelectedIndex = 2
        ElseIf strans = CStr(3) Then
            cboscreen2.SelectedIndex = 3
        ElseIf strans = CStr(4) Then
            cboscreen2.SelectedIndex = 4
        ElseIf strans = CStr(5) Then
            cboscreen2.SelectedIndex = 5
        ElseIf strans = CStr(6) Then
            cboscreen2.SelectedIndex = 6
        ElseIf strans = CStr(7) Then
            cboscreen2.SelectedIndex = 7
        ElseIf strans = CStr(8) Then
            cboscreen2.SelectedIndex = 8
        ElseIf strans = CStr(9) Then
            cboscreen2.SelectedIndex = 9
        End If

    End Sub

    ''' <summary>
    ''' The sleep combo boxes accept only "0" through "7". A saved "8" or "9" is ignored and the
    ''' earlier selection remains.
    ''' </summary>
    Private Sub update_cbosleep1_combo(ByVal strans As String)

        If strans = CStr(0) Then
            cbosleep1.SelectedIndex = 0
        ElseIf strans = CStr(1) Then
            cbosleep1.SelectedIndex = 1
        ElseIf strans = CStr(2) Then
            cbosleep1.SelectedIndex = 2
        ElseIf strans = CStr(3) Then
            cbosleep1.SelectedIndex = 3
        ElseIf strans = CStr(4) Then
            cbosleep1.SelectedIndex = 4
        ElseIf strans = CStr(5) Then
            cbosleep1.SelectedIndex = 5
        ElseIf strans = CStr(6) Then
            cbosleep1.SelectedIndex = 6
        ElseIf strans = CStr(7) Then
            cbosleep1.SelectedIndex = 7
        End If



    End Sub

    ''' <summary>
    ''' Same as update_cbosleep1_combo: only "0" through "7" change the selection.
    ''' </summary>
    Private Sub update_cbosleep2_combo(ByVal strans As String)

        If strans = CStr(0) Then
            cbosleep2.SelectedIndex = 0
        ElseIf strans = CStr(1) Then
            cbosleep2.SelectedIndex = 1
        ElseIf strans = CStr(2) Then
            cbosleep2.SelectedIndex = 2
        ElseIf strans = CStr(3) Then
            cbosleep2.SelectedIndex = 3
        ElseIf strans = CStr(4) Then
            cbosleep2.SelectedIndex = 4
        ElseIf strans = CStr(5) Then
            cbosleep2.SelectedIndex = 5
        ElseIf strans = CStr(6) Then
            cbosleep2.SelectedIndex = 6
        ElseIf strans = CStr(7) Then
            cbosleep2.SelectedIndex = 7
        End If



    End Sub

    ''' <summary>
    ''' Reads four coordinate rows, powerandsleep5 to powerandsleep8, and applies each row's left
    ''' and top to cboscreen1, cboscreen2, cbosleep1 and cbosleep2 in that order.
    ''' </summary>
    Private Sub fetch_coordinatesfor_cbopowerandsleep()
        'cboscreen1 is here:
        Dim objcmd As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='powerandsleep5'", con)
        Dim objdr As OleDbDataReader = objcmd.ExecuteReader()

        Dim lefta As Single
        Dim topa As Single

        Dim heighta As Single
        Dim widtha As Single
        ' If the row is missing, lefta and topa keep their values. For this first lookup that
        ' means the Single defaults of 0. For the later lookups the control lands on the previous
        ' control's position.
        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        ' Assigning a Single to the Integer Left property rounds to the nearest even integer on a
        ' tie. For example, 12.5 becomes 12 and 13.5 becomes 14.
        cboscreen1.Left = lefta
        cboscreen1.Top = topa
        'cboscreen2:
        Dim objcmd1 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='powerandsleep6'", con)
        objdr = objcmd1.ExecuteReader()


        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        cboscreen2.Left = lefta
        cboscreen2.Top = topa
        'cbosleep1:
        Dim objcmd2 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='powerandsleep7'", con)
        objdr = objcmd2.ExecuteReader()


        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        cbosleep1.Left = lefta
        cbosleep1.Top = topa
        'cbosleep2:
        Dim objcmd3 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='powerandsleep8'", con)
        objdr = objcmd3.ExecuteReader()


        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        cbosleep2.Left = lefta
        cbosleep2.Top = topa
    End Sub

    ''' <summary>
    ''' Shows the username, password and re-enter password boxes. It then places them from rows
    ''' createuseracc7, createuseracc8 and createuseracc9 respectively, each through its own reader
    ''' on con.
    ''' </summary>
    Private Sub fetch_txt_coordinates()
        txtpassword.Visible = True
        txtrpassword.Visible = True
        txtusername.Visible = True
        Dim objcmd As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='createuseracc7'", con)
        Dim objdr As OleDbDataReader = objcmd.ExecuteReader()

        Dim lefta As Single
        Dim topa As Single

        Dim heighta As Single
        Dim widtha As Single
        ' A missing createuseracc7 row leaves txtusername at 0, 0. A missing later row reuses the
        ' previous box's position.
        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        txtusername.Left = lefta
        txtusername.Top = topa

        Dim objcmd1 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='createuseracc8'", con)
        objdr = objcmd1.ExecuteReader()

        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        txtpassword.Left = lefta
        txtpassword.Top = topa

        Dim objcmd2 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='createuseracc9'", con)
        objdr = objcmd2.ExecuteReader()

        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        txtrpassword.Left = lefta
        txtrpassword.Top = topa

    End Sub


    ''' <summary>
    ''' Dispatches the refresh-rate steps. refreshrate1 through refreshrate4 only advance the
    ''' screen. refreshrate5 also reveals the combo box and Apply button. refreshrate7 saves and
    ''' closes. refreshrate9 closes without saving.
    ''' </summary>
    Private Sub checkfor_clkeddevname_refreshrate(ByVal clkeddevname As String)

        If clkeddevname = "refreshrate1" Then
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "refreshrate2" Then
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "refreshrate3" Then
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "refreshrate4" Then
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "refreshrate5" Then
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            cborefreshrate.Visible = True
            butapply.Visible = True
            ' The button is positioned before the combo box. fetch_coordinatesfor_cborefreshrate
            ' sets the default selection and then calls fetch_ans_selected, so that call comes
            ' last in this step.
            fetch_coordinatesfor_buttonapply()
            fetch_coordinatesfor_cborefreshrate()
            '--------------------------------
        ElseIf clkeddevname = "refreshrate7" Then
            ' Only the single selected index is saved. Selecting index 4 stores "4", and no
            ' selection stores "-1".
            Dim strans As String = cborefreshrate.SelectedIndex
            update_anstable(strans)
            Me.Close()
        ElseIf clkeddevname = "refreshrate9" Then
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Places the Apply button from row refreshrate8 and leaves it disabled. Only Left and Top are
    ''' applied from the row.
    ''' </summary>
    Private Sub fetch_coordinatesfor_buttonapply()
        Dim objcmd As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='refreshrate8'", con)
        Dim objdr As OleDbDataReader = objcmd.ExecuteReader()

        Dim lefta As Single
        Dim topa As Single

        Dim heighta As Single
        Dim widtha As Single
        ' Without a refreshrate8 row the button is placed at 0, 0.
        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        butapply.Enabled = False
        butapply.Left = lefta
        butapply.Top = topa

    End Sub
    ''' <summary>
    ''' Positions the BitLocker password controls from rows bitlocker7 to bitlocker13. These map in
    ''' order to chkuserpass, the three labels, txtusername, txtpassword and butnext. The method
    ''' sets label texts, disables everything except chkuserpass, and finally restores the saved
    ''' choice.
    ''' </summary>
    Private Sub fetch_coordinatesforbitlockercontrols()
        Dim objcmd As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker7'", con)
        Dim objdr As OleDbDataReader = objcmd.ExecuteReader()

        Dim lefta As Single
        Dim topa As Single

        Dim heighta As Single
        Dim widtha As Single
        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        ' chkuserpass is the only control here left in its current enabled state. The controls
        ' placed after it are all disabled.
        chkuserpass.Left = lefta
        chkuserpass.Top = topa

        '--------------------------
        'lblbitlocker1:
        Dim objcmd5 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker8'", con)
        objdr = objcmd5.ExecuteReader()

        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        ' Each label is placed, given its text and then disabled. A missing row leaves the label
        ' at the previous control's coordinates.
        lblbitlocker1.Left = lefta
        lblbitlocker1.Top = topa
        lblbitlocker1.Text = "Passwords should contain uppercase and lowercase letters, numbers,spaces, and symbols."
        lblbitlocker1.Enabled = False
        'lblbitlocker2:
        Dim objcmd6 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker9'", con)
        objdr = objcmd6.ExecuteReader()

        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        lblbitlocker2.Left = lefta
        lblbitlocker2.Top = topa
        lblbitlocker2.Text = "Enter your password"
        lblbitlocker2.Enabled = False
        'lblbitlocker3:
        Dim objcmd7 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker10'", con)
        objdr = objcmd7.ExecuteReader()

        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        lblbitlocker3.Left = lefta
        lblbitlocker3.Top = topa
        lblbitlocker3.Text = "Reenter your password"
        lblbitlocker3.Enabled = False
        'txtusername:
        Dim objcmd8 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker11'", con)
        objdr = objcmd8.ExecuteReader()

        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        ' txtusername is reused here as the first password box, under the "Enter your password"
        ' label.
        txtusername.Left = lefta
        txtusername.Top = topa
        txtusername.Enabled = False
        ' PasswordChar makes the box display each typed character as '*'.
        txtusername.PasswordChar = "*"

        Dim objcmd9 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker12'", con)
        objdr = objcmd9.ExecuteReader()

        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        ' txtpassword serves as the re-entry box, matching the "Reenter your password" label
        ' placed above it.
        txtpassword.Left = lefta
        txtpassword.Top = topa
        txtpassword.Enabled = False
        'butnext:
        Dim objcmd10 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker13'", con)
        objdr = objcmd10.ExecuteReader()

        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        butnext.Left = lefta
        butnext.Top = topa
        ' butnext is disabled along with the text boxes and labels.
        butnext.Enabled = False
        ' Runs only after every control has been placed and disabled, so any state it restores is
        ' applied to the final layout.
        fetchansselectedfor_bitlockeruserpass()

    End Sub

    ''' <summary>
    ''' Places the refresh-rate combo box from row refreshrate6 and selects index 4 as the default.
    ''' It then calls fetch_ans_selected, which runs after that default is set.
    ''' </summary>
    Private Sub fetch_coordinatesfor_cborefreshrate()
        Dim objcmd3 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='refreshrate6'", con)
        Dim objdr As OleDbDataReader = objcmd3.ExecuteReader()

        Dim lefta As Single
        Dim topa As Single

        Dim heighta As Single
        Dim widtha As Single
        ' A missing refreshrate6 row puts the combo box at 0, 0, but the default index is still
        ' set.
        If objdr.HasRows = True Then
            objdr.Read()
            lefta = objdr("CtlLeft")
            topa = objdr("CtlTop")
            heighta = objdr("CtlHeight")
            widtha = objdr("CtlWidth")
        End If
        objdr.Close()
        cborefreshrate.Left = lefta
        cborefreshrate.Top = topa
        ' Index 4 is the starting choice. Saving without changing it through refreshrate7 stores
        ' "4".
        cborefreshrate.SelectedIndex = 4
        fetch_ans_selected()

    End Sub

End Class
