' Drives the step-by-step power-and-sleep and refresh-rate exercises on the lab form, and places
' extra controls over the lab screenshot. Each click handler compares the clicked device name.
' Most steps pause two seconds, advance intsublabind, then call fetch_formsize, fetchimage and
' procto_loadimage in that order to show the next screen. Control positions come from
' netdgm_devcoord rows looked up by devname through the shared connection con, and only CtlLeft
' and CtlTop are applied. Final steps save the combo selections through update_anstable before
' closing, and the power-and-sleep combos are preselected from a saved answer read back from
' labcpex_answers.
Imports System.Data.OleDb
Partial Public Class frmwindows10labs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles a click in the power-and-sleep lab. Steps 1 to 3 advance to the next screen, step 3
    ''' also shows and fills the four combos, step 9 saves the selections and closes, and step 4
    ''' closes without saving. A name that matches no branch does nothing.
    ''' </summary>
    Private Sub checkfor_clkeddevname_powerandsleep(ByVal clkeddevname As String)

        If clkeddevname = "powerandseelp1" Then '''''''''question disply to be shown
            ' The two-second pause runs on the calling thread, so the form does not respond until
            ' it ends.
            Threading.Thread.Sleep(2000)
            ' The counter moves on before the three loader calls, so they run against the next
            ' step's value.
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "powerandsleep2" Then ''''view sleep settings to be clicked
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "powerandsleep3" Then ''''''turn off sleep:
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            ' The four combos appear only from step 3 onwards; earlier screens never show them.
            cboscreen1.Visible = True
            cboscreen2.Visible = True
            cbosleep1.Visible = True
            cbosleep2.Visible = True
            ' These defaults stay in place when no saved answer is found. If the user then submits
            ' unchanged, step 9 saves "5#6#7#7".
            cbosleep1.SelectedIndex = 7
            cbosleep2.SelectedIndex = 7
            cboscreen1.SelectedIndex = 5
            cboscreen2.SelectedIndex = 6
            ' Positioning and preselecting come after the defaults are set, so a valid saved
            ' answer replaces them.
            fetch_coordinatesfor_cbopowerandsleep()
            fetch_ans_selected_forpowerandsleep()
        ElseIf clkeddevname = "powerandsleep4" Then '''''close the form
            Me.Close()
        ElseIf clkeddevname = "powerandsleep9" Then '''''close the screen
            ' Each SelectedIndex is turned into its decimal text, and a combo with nothing
            ' selected gives "-1".
            Dim varselectedindexscreen1 As Integer = cboscreen1.SelectedIndex
            Dim strselectedindexscreen1 As String = varselectedindexscreen1
            Dim varselectedindexscreen2 As Integer = cboscreen2.SelectedIndex
            Dim strselectedindexscreen2 As String = varselectedindexscreen2
            Dim varselectedindexsleep1 As Integer = cbosleep1.SelectedIndex
            Dim strselectedindexsleep1 As String = varselectedindexsleep1
            Dim varselectedindexsleep2 As Integer = cbosleep2.SelectedIndex
            Dim strselectedindexsleep2 As String = varselectedindexsleep2

            Dim strans As String
            ' Field order is screen1, screen2, sleep1, sleep2, separated by "#".
            ' fetch_ans_selected_forpowerandsleep splits in the same order, so both places must
            ' change together.
            strans = strselectedindexscreen1 & "#" & strselectedindexscreen2 & "#" & strselectedindexsleep1 & "#" & strselectedindexsleep2
            ' The answer is saved before the form closes, so the save finishes while the combos
            ' still exist.
            update_anstable(strans)
            Me.Close()

        End If




    End Sub
    ''' <summary>
    ''' Reads the stored answer for the current lab_ind and pushes each "#"-separated part into its
    ''' combo. With no row, or with a value that does not split into exactly four parts, the combos
    ''' keep whatever they already showed.
    ''' </summary>
    Private Sub fetch_ans_selected_forpowerandsleep()
        Dim sqlcmd As OleDbCommand
        Dim strandbtn_ans As String = ""
        Dim sqlradr As OleDbDataReader
        ' OleDb binds "?" placeholders by position, not by name, so the "@labind" name is only a
        ' label.
        sqlcmd = New OleDbCommand("select * from labcpex_answers where labind=? and labsubtype='w10'", con) ''''here we fetch the answer which is stored in ans table in databse and which is matched with the previously created combination
        sqlcmd.Parameters.AddWithValue("@labind", lab_ind)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            ' Only the first matching row is read, and its third column (ordinal 2 of select *)
            ' must hold the answer text.
            strandbtn_ans = sqlradr(2)
        End If
        sqlradr.Close()

        Dim splitstring() As String
        ' A limit of -1 keeps every part, and the binary compare is exact. An empty answer gives
        ' fewer than two parts.
        splitstring = Split(strandbtn_ans, "#", -1, CompareMethod.Binary)

        ' Only exactly four parts are applied. For example, "5#6#7#7" gives UBound 3 and fills all
        ' four combos, while "5#6" gives UBound 1 and is ignored.
        If UBound(splitstring) > 0 Then
            If UBound(splitstring) = 3 Then '''since dimension is splitstring()
                strandbtn_ans = splitstring(0)
                update_cboscreen1_combo(strandbtn_ans)



                strandbtn_ans = splitstring(1)
                update_cboscreen2_combo(strandbtn_ans)

                strandbtn_ans = splitstring(2)
                update_cbosleep1_combo(strandbtn_ans)

                strandbtn_ans = splitstring(3)
                update_cbosleep2_combo(strandbtn_ans)

            End If
        End If

    End Sub
    ''' <summary>
    ''' Maps the text "0" to "9" onto the same index. Any other text, such as "10", " 5" or "-1",
    ''' leaves the selection unchanged. Accepting "9" needs the combo to hold at least ten items.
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
    ''' Same mapping as for the first screen combo, "0" to "9" onto the same index, applied to
    ''' cboscreen2.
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
    ''' Sleep combos accept only "0" to "7". So "8" or "9", which a screen combo would take, leaves
    ''' this selection unchanged.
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
    ''' Same "0" to "7" mapping as cbosleep1, applied to cbosleep2.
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
    ''' Moves each of the four combos to the panel position stored for powerandsleep5 to
    ''' powerandsleep8, in that order. Only left and top are applied, so each combo keeps its
    ''' designed size.
    ''' </summary>
    Private Sub fetch_coordinatesfor_cbopowerandsleep()
        ''''''This sub procedure fetches the coordinates of combo boxes and shows them on the form
        Dim sqlcmd As OleDbCommand
        Dim sqlradr As OleDbDataReader
        Dim lefta, lefta1, topa, heighta, widtha As Single
        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='powerandsleep5'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        ' If a lookup finds no row, the left and top from the previous lookup carry over. For the
        ' first lookup they stay 0, so cboscreen1 lands at the form's top-left corner.
        sqlradr.Close()
        cboscreen1.Left = lefta1
        cboscreen1.Top = topa



        ' Second screen combo, from the powerandsleep6 row.
        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='powerandsleep6'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()

        cboscreen2.Left = lefta1
        cboscreen2.Top = topa

        ' First sleep combo, from the powerandsleep7 row.
        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='powerandsleep7'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()

        cbosleep1.Left = lefta1
        cbosleep1.Top = topa
        ' Second sleep combo, from the powerandsleep8 row.
        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='powerandsleep8'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()

        cbosleep2.Left = lefta1
        cbosleep2.Top = topa


    End Sub
    ''' <summary>
    ''' Shows the user name, password and repeat-password boxes first, then moves them to the
    ''' createuseracc7, createuseracc8 and createuseracc9 positions. A missing row reuses the
    ''' previous box's position, or 0,0 for the first.
    ''' </summary>
    Private Sub fetch_txt_coordinates()
        ''''''This sub-procedure fetches the coordinates of textboxes for user and password and makes them appear on the screen
        Dim sqlcmd As OleDbCommand
        Dim sqlradr As OleDbDataReader
        Dim lefta, lefta1, topa, heighta, widtha As Single
        txtpassword.Visible = True
        txtrpassword.Visible = True
        txtusername.Visible = True

        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='createuseracc7'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()
        txtusername.Left = lefta1
        txtusername.Top = topa


        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='createuseracc8'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()

        txtpassword.Left = lefta1
        txtpassword.Top = topa

        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='createuseracc9'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()

        txtrpassword.Left = lefta1
        txtrpassword.Top = topa


    End Sub
    ''' <summary>
    ''' Handles a click in the refresh-rate lab. Steps 1 to 5 advance the screen, step 5 also
    ''' reveals the rate combo and the apply button, step 7 saves the selected index and closes, and
    ''' step 9 closes without saving.
    ''' </summary>
    Private Sub checkfor_clkeddevname_refreshrate(ByVal clkeddevname As String)

        If clkeddevname = "refreshrate1" Then '''''display settings button
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "refreshrate2" Then ''''scroll down to advanced display settings
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "refreshrate3" Then ''''click on the display adapter properties link
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "refreshrate4" Then ''''click on the monitor tab
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "refreshrate5" Then ''''click on drop down menu and select another refresh rate 75 hz
            Threading.Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            ' Both controls become visible before being moved, so they can appear briefly at their
            ' designed location.
            cborefreshrate.Visible = True
            butapply.Visible = True
            ' The button is placed before the combo because fetch_coordinatesfor_cborefreshrate
            ' ends by calling fetch_ans_selected, which must run after the combo's default index
            ' is set.
            fetch_coordinatesfor_buttonapply()
            fetch_coordinatesfor_cborefreshrate()

        ElseIf clkeddevname = "refreshrate7" Then '''''now to close the screen we should use the selected index as the answer and update answer table 
            ' The saved answer is just the index as text. For example, leaving the default gives
            ' "4", and no selection gives "-1".
            Dim varselectedindex As Integer = cborefreshrate.SelectedIndex
            Dim strselectedindex As String = varselectedindex


            update_anstable(strselectedindex)
            Me.Close()


        ElseIf clkeddevname = "refreshrate9" Then '''''close the screen window without worrying about correct answer or not
            ' Closes without calling update_anstable, so nothing from this attempt is stored.
            Me.Close()

        End If




    End Sub
    ''' <summary>
    ''' Places the apply button at the refreshrate8 panel position and leaves it disabled. If no row
    ''' is found, it goes to 0,0.
    ''' </summary>
    Private Sub fetch_coordinatesfor_buttonapply()
        ''''''This sub procedure fetches the coordinates of apply buttons and shows them on the form
        Dim sqlcmd As OleDbCommand
        Dim sqlradr As OleDbDataReader
        Dim lefta, lefta1, topa, heighta, widtha As Single

        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='refreshrate8'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()
        ' Disabled here, so it cannot be clicked until other code enables it.
        butapply.Enabled = False
        butapply.Left = lefta1
        butapply.Top = topa


    End Sub
   

    ''' <summary>
    ''' Lays out the BitLocker password page from rows bitlocker7 to bitlocker13. The page has a
    ''' checkbox, three fixed-text labels, two text boxes and the next button. Every control except
    ''' the checkbox is disabled as it is placed. A missing row reuses the previous control's
    ''' position, and for the first lookup that is 0,0.
    ''' </summary>
    Private Sub fetch_coordinatesforbitlockercontrols()
        ''''''This sub procedure fetches the coordinates of controls associated with securing device with bitlocker and shows them on the form
        Dim sqlcmd As OleDbCommand
        Dim sqlradr As OleDbDataReader
        Dim lefta, lefta1, topa, heighta, widtha As Single

        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker7'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()


        ' chkuserpass is only moved here; its Enabled state is left as it was.
        chkuserpass.Left = lefta1
        chkuserpass.Top = topa

        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker8'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()

        lblbitlocker1.Left = lefta1
        lblbitlocker1.Top = topa
        ' The two literals are joined with no space between "numbers," and "spaces", so the label
        ' reads "numbers,spaces".
        lblbitlocker1.Text = "Passwords should contain uppercase and lowercase letters, numbers," + "spaces, and symbols."
        lblbitlocker1.Enabled = False

        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker9'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()

        lblbitlocker2.Left = lefta1
        lblbitlocker2.Top = topa
        lblbitlocker2.Text = "Enter your password"
        lblbitlocker2.Enabled = False


        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker10'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()

        lblbitlocker3.Left = lefta1
        lblbitlocker3.Top = topa
        lblbitlocker3.Text = "Reenter your password"
        lblbitlocker3.Enabled = False


        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker11'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()

        ' txtusername is reused here as the first password box, so its input is masked with "*".
        txtusername.Left = lefta1
        txtusername.Top = topa
        txtusername.Enabled = False
        txtusername.PasswordChar = "*"c

        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker12'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()

        ' The second password box is only moved and disabled here; no password mask is set on it
        ' in this method.
        txtpassword.Left = lefta1
        txtpassword.Top = topa
        txtpassword.Enabled = False

        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='bitlocker13'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()

        ' The next button starts disabled, like the apply button in the refresh-rate lab.
        butnext.Left = lefta1
        butnext.Top = topa
        butnext.Enabled = False
        ' Runs only after every BitLocker control has been placed and disabled, so the page is
        ' fully laid out before any saved answer is read.
        fetchansselectedfor_bitlockeruserpass()
    End Sub

    ''' <summary>
    ''' Places the refresh-rate combo at the refreshrate6 position, gives it default index 4, then
    ''' calls fetch_ans_selected.
    ''' </summary>
    Private Sub fetch_coordinatesfor_cborefreshrate()
        ''''''This sub procedure fetches the coordinates of combo box and shows them on the form
        Dim sqlcmd As OleDbCommand
        Dim sqlradr As OleDbDataReader
        Dim lefta, lefta1, topa, heighta, widtha As Single

        sqlcmd = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='refreshrate6'", con)
        sqlradr = sqlcmd.ExecuteReader()
        If sqlradr.HasRows Then
            sqlradr.Read()
            lefta1 = sqlradr("CtlLeft")
            topa = sqlradr("CtlTop")
            heighta = sqlradr("CtlHeight")
            widtha = sqlradr("CtlWidth")

        End If

        sqlradr.Close()

        cborefreshrate.Left = lefta1
        cborefreshrate.Top = topa
        ' Index 4 is set before fetch_ans_selected runs, so any selection that call makes replaces
        ' it. The combo needs at least five items for this line.
        cborefreshrate.SelectedIndex = 4
        fetch_ans_selected()
    End Sub
End Class
