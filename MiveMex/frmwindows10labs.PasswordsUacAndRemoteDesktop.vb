' Drives the click-through steps of four simulated labs: changing an account password, creating a
' user account, moving the UAC slider, and opening a Remote Desktop connection. Each
' checkfor_clkeddevname_* handler receives the name of the clicked hotspot. It usually pauses,
' bumps intsublabind and calls fetch_formsize, fetchimage and procto_loadimage to show the next
' screenshot. Text boxes, the UAC button and the UAC picture are placed at the left and top stored
' in netdgm_devcoord rows. Saved answers are read from column 4 of tbl_sim1quesans for gintqid and
' written back through update_anstable as '#'-joined strings. When gblnResOpen or gblnrevbutclk is
' set, the password and Remote Desktop steps skip their validation, and some of them skip saving.
Imports System.Data.OleDb
Imports System.Media
Imports System.Threading
Imports System.ComponentModel

Partial Public Class frmwindows10labs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches clicks for the password-change lab; a name that matches no branch does nothing.
    ''' The useraccpass1 to 4 branches only advance. The useraccpass13 branch advances and shows the
    ''' masked current-password box. The useraccpass6 branch checks that password, then swaps in the
    ''' new, re-enter and hint boxes. The useraccpass11 branch validates and saves the new password,
    ''' and useraccpass7, 12 and 14 close the form.
    ''' </summary>
    Private Sub checkfor_clkeddevname_useraccpass(clkeddevname As String)
        Dim corans As String = ""
        If clkeddevname = "useraccpass1" Then
            ' Each advancing branch blocks the calling thread for two seconds before the screen
            ' changes, so nothing on the form repaints or responds during the pause.
            Thread.Sleep(2000)
            ' The step index always goes up by one before the three loading calls run, and those
            ' calls always come in the same order in every advancing branch.
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "useraccpass2" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "useraccpass3" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "useraccpass4" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "useraccpass13" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            ' The current-password box is shown masked with '*' and then placed at the
            ' useraccpass5 panel position, which also prefills it in review mode.
            txtusername.Visible = True
            txtusername.PasswordChar = "*"c
            fetch_coordinatesfor_currentpass()
        ElseIf clkeddevname = "useraccpass6" Then
            ' The check runs only when neither review flag is set. In review mode the box already
            ' holds "test" and is read-only, so the step advances without any message.
            If Not gblnResOpen And Not gblnrevbutclk Then
                If txtusername.Text = "" Then
                    MsgBox("Please enter the current password")
                    txtusername.Focus()
                    Exit Sub
                ElseIf txtusername.Text <> "test" Then
                    MsgBox("Please enter the correct current password")
                    txtusername.Focus()
                    Exit Sub
                End If
            End If

            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            ' Setting PasswordChar to Nothing gives it the null character, which turns masking off
            ' again, because txtusername is reused unmasked elsewhere on this form.
            txtusername.PasswordChar = Nothing

            txtusername.Visible = False
            txtpassword.Visible = True
            txtrpassword.Visible = True
            txtpasswordhint.Visible = True
            ' The three boxes are placed first, and then the saved answer is loaded, which fills
            ' them and makes them read-only in review mode.
            fetch_coordinatesfor_newpass()
            fetch_coordinatesfor_reenterpass()
            fetch_coordinatesfor_passwordhint()
            fetch_ans_selected_fornewpass()
        ElseIf clkeddevname = "useraccpass7" Then
            Thread.Sleep(2000)
            Me.Close()
        ElseIf clkeddevname = "useraccpass11" Then
            ' The checks run in a fixed order and stop at the first failure: the new password is
            ' empty, the re-enter box is empty, the new password is not the literal "aplus@123",
            ' or the two do not match. For example, "aplus@123" with a re-entered "aplus@12"
            ' reaches the fourth message.
            If Not gblnResOpen And Not gblnrevbutclk Then
                If txtpassword.Text = "" Then
                    MsgBox("Please enter the New password")
                    txtpassword.Focus()
                    Exit Sub
                ElseIf txtrpassword.Text = "" Then
                    MsgBox("Please enter the password in re-enter password")
                    txtrpassword.Focus()
                    Exit Sub
                ElseIf txtpassword.Text <> "aplus@123" Then
                    MsgBox("Please check the password entered")
                    txtpassword.Focus()
                    Exit Sub
                ElseIf txtrpassword.Text <> txtpassword.Text Then
                    MsgBox("Please check the password in re-enter password")
                    txtrpassword.Focus()
                    Exit Sub
                End If
            End If

            Thread.Sleep(2000)

            ' The saved answer has the form new#reenter#hint, for example "aplus@123#aplus@123#"
            ' when the hint is empty; fetch_ans_selected_fornewpass splits this same layout back
            ' apart.
            corans = txtpassword.Text & "#" & txtrpassword.Text & "#" & txtpasswordhint.Text
            ' The answer is written only outside review mode, so reviewing never overwrites a
            ' stored answer.
            If Not gblnrevbutclk And Not gblnResOpen Then
                update_anstable(corans)
            End If

            txtpassword.Visible = False
            txtrpassword.Visible = False
            txtpasswordhint.Visible = False
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "useraccpass12" Or clkeddevname = "useraccpass14" Then
            Thread.Sleep(2000)
            Me.Close()
        End If


    End Sub
    ''' <summary>
    ''' Refills the three new-password boxes from the first tbl_sim1quesans row for gintqid with
    ''' subqtype 'w10', using column 4. When there is no row, strans stays "", Split returns one
    ''' element, UBound is 0, and the boxes are left unchanged.
    ''' </summary>
    Private Sub fetch_ans_selected_fornewpass()
        Dim arr() As String
        Dim strans As String = ""
        Dim cmdtoraqid As New OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='w10'", con)
        Dim dtrnetdgm As OleDbDataReader = cmdtoraqid.ExecuteReader
        If dtrnetdgm.HasRows = True Then
            dtrnetdgm.Read()
            strans = dtrnetdgm.Item(4)

        End If
        dtrnetdgm.Close()
        arr = Split(strans, "#")

        ' A UBound above 0 means the stored text has at least one '#'. The fields are taken in the
        ' same order the useraccpass11 branch wrote them.
        If UBound(arr) > 0 Then
            txtpassword.Text = arr(0)
            txtrpassword.Text = arr(1)
            txtpasswordhint.Text = arr(2)
        End If



        ' In review mode the restored values are shown but cannot be edited.
        If gblnrevbutclk = True Or gblnResOpen = True Then
            txtpassword.ReadOnly = True
            txtrpassword.ReadOnly = True
            txtpasswordhint.ReadOnly = True
        End If
    End Sub
    ''' <summary>
    ''' Places txtpassword at the CtlLeft and CtlTop of the 'Panel' row named useraccpass8. If no
    ''' row exists, both stay 0 and the box lands in the top-left corner. The size is always fixed
    ''' at 236 by 26 pixels.
    ''' </summary>
    Private Sub fetch_coordinatesfor_newpass()
        Dim leftpos, toppos As Single
        Dim cmdtoraqid As New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='useraccpass8'", con)
        Dim dtrnetdgm As OleDbDataReader = cmdtoraqid.ExecuteReader
        If dtrnetdgm.HasRows = True Then
            dtrnetdgm.Read()
            leftpos = dtrnetdgm.Item("CtlLeft")
            toppos = dtrnetdgm.Item("CtlTop")
            Dim ctlheight As Single = dtrnetdgm.Item("CtlHeight")
            Dim ctlwidth As Single = dtrnetdgm.Item("CtlWidth")

        End If
        dtrnetdgm.Close()
        txtpassword.Left = leftpos
        txtpassword.Top = toppos
        txtpassword.Width = 236
        txtpassword.Height = 26
    End Sub
    ''' <summary>
    ''' Same placement as for the new password, using the useraccpass9 row for the re-enter box.
    ''' </summary>
    Private Sub fetch_coordinatesfor_reenterpass()
        Dim leftpos, toppos As Single
        Dim cmdtoraqid As New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='useraccpass9'", con)
        Dim dtrnetdgm As OleDbDataReader = cmdtoraqid.ExecuteReader
        If dtrnetdgm.HasRows = True Then
            dtrnetdgm.Read()
            leftpos = dtrnetdgm.Item("CtlLeft")
            toppos = dtrnetdgm.Item("CtlTop")
            Dim ctlheight As Single = dtrnetdgm.Item("CtlHeight")
            Dim ctlwidth As Single = dtrnetdgm.Item("CtlWidth")

        End If
        dtrnetdgm.Close()
        txtrpassword.Left = leftpos
        txtrpassword.Top = toppos
        txtrpassword.Width = 236
        txtrpassword.Height = 26
    End Sub
    ''' <summary>
    ''' Same placement again, using the useraccpass10 row for the hint box.
    ''' </summary>
    Private Sub fetch_coordinatesfor_passwordhint()
        Dim leftpos, toppos As Single
        Dim cmdtoraqid As New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='useraccpass10'", con)
        Dim dtrnetdgm As OleDbDataReader = cmdtoraqid.ExecuteReader
        If dtrnetdgm.HasRows = True Then
            dtrnetdgm.Read()
            leftpos = dtrnetdgm.Item("CtlLeft")
            toppos = dtrnetdgm.Item("CtlTop")
            Dim ctlheight As Single = dtrnetdgm.Item("CtlHeight")
            Dim ctlwidth As Single = dtrnetdgm.Item("CtlWidth")

        End If
        dtrnetdgm.Close()
        txtpasswordhint.Left = leftpos
        txtpasswordhint.Top = toppos
        txtpasswordhint.Width = 236
        txtpasswordhint.Height = 26
    End Sub
    ''' <summary>
    ''' Places the current-password box at the useraccpass5 row with the fixed 236 by 26 size.
    ''' </summary>
    Private Sub fetch_coordinatesfor_currentpass()
        Dim leftpos, toppos As Single
        Dim cmdtoraqid As New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='useraccpass5'", con)
        Dim dtrnetdgm As OleDbDataReader = cmdtoraqid.ExecuteReader
        If dtrnetdgm.HasRows = True Then
            dtrnetdgm.Read()
            leftpos = dtrnetdgm.Item("CtlLeft")
            toppos = dtrnetdgm.Item("CtlTop")
            Dim ctlheight As Single = dtrnetdgm.Item("CtlHeight")
            Dim ctlwidth As Single = dtrnetdgm.Item("CtlWidth")

        End If
        dtrnetdgm.Close()
        txtusername.Left = leftpos
        txtusername.Top = toppos
        txtusername.Width = 236
        txtusername.Height = 26

        ' In review mode the box is locked and shows "test", the value the useraccpass6 branch
        ' accepts, so the review passes through that step.
        If gblnResOpen = True Or gblnrevbutclk = True Then
            txtusername.ReadOnly = True
            txtusername.Text = "test"
        End If
    End Sub
    ''' <summary>
    ''' Dispatches clicks for the create-account lab. Steps createuseracc1 to 5 only advance, and
    ''' step 6 advances, places the boxes and restores the saved answer. Step 10 validates,
    ''' advances, saves and hides the boxes, and step 11 closes the form. Unlike the password lab,
    ''' these branches run regardless of gblnResOpen and gblnrevbutclk.
    ''' </summary>
    Private Sub checkfor_clkeddevname_createuseraccount(clkeddevname As String)
        Dim corans As String = ""
        Dim blnval As Boolean
        If clkeddevname = "createuseracc1" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "createuseracc2" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "createuseracc3" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "createuseracc4" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "createuseracc5" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "createuseracc6" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            ' The boxes are placed before the saved answer is restored into them.
            fetch_txt_coordinates()
            fetch_ans_selected_forcreatenewuser()
        ElseIf clkeddevname = "createuseracc10" Then
            ' When validation fails, validate_logindetails has already shown its message and set
            ' focus, so this branch does nothing more and the screen stays as it is.
            blnval = validate_logindetails()
            If blnval = True Then
                Thread.Sleep(2000)
                intsublabind = intsublabind + 1
                fetch_formsize()
                fetchimage()
                procto_loadimage()
                ' Saved as username#password#reenter, for example "Test#pass#pass", the three-part
                ' form that fetch_ans_selected_forcreatenewuser restores.
                corans = txtusername.Text & "#" & txtpassword.Text & "#" & txtrpassword.Text
                update_anstable(corans)
                txtpassword.Visible = False
                txtrpassword.Visible = False
                txtusername.Visible = False
            End If

        ElseIf clkeddevname = "createuseracc11" Then
            Thread.Sleep(2000)
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Dispatches clicks for the UAC lab. Steps 1 to 3 only advance, and step 4 advances, then
    ''' shows and positions the slider button and picture and restores the saved button position.
    ''' Steps 5, 6 and 7 move the button to one of three stored positions and swap the matching
    ''' picture. Step 8 saves the button position and closes the form, and step 9 closes it without
    ''' saving.
    ''' </summary>
    Private Sub checkfor_clkeddevname_uacsettings(clkeddevname As String)
        Dim corans As String = ""
        Dim picpos, butpos As String
        If clkeddevname = "useracccontrolset1" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "useracccontrolset2" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "useracccontrolset3" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "useracccontrolset4" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            butuac.Visible = True
            picuac.Visible = True
            fetch_uac1butcoordinates()
            fetch_uacpiccoordinates()
            fetch_ans_selected_foruac()
        ElseIf clkeddevname = "useracccontrolset5" Then
            ' Each slider-position branch keeps the same step index, so only the button and
            ' picture change and the screenshot does not reload.
            Thread.Sleep(1000)
            fetch_uac1butcoordinates()
            picuac.Load(IO.Path.Combine(App_path(), "uac7_1.jpg"))

        ElseIf clkeddevname = "useracccontrolset6" Then
            Thread.Sleep(1000)
            fetch_uac2butcoordinates()
            picuac.Load(IO.Path.Combine(App_path(), "uac7_2.jpg"))
        ElseIf clkeddevname = "useracccontrolset7" Then
            Thread.Sleep(1000)
            fetch_uac3butcoordinates()
            picuac.Load(IO.Path.Combine(App_path(), "uac7_3.jpg"))
        ElseIf clkeddevname = "useracccontrolset8" Then
            Thread.Sleep(1000)
            ' This branch moves the step index back by one before reloading, unlike every other
            ' branch in this handler.
            intsublabind = intsublabind - 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            picuac.Visible = False
            butuac.Visible = False
            ' Both values come from the button: picpos holds its Top and butpos its Left. A button
            ' at Top 120 and Left 340 is saved as "120#340", which fetch_ans_selected_foruac reads
            ' back in the same order.
            picpos = butuac.Top
            butpos = butuac.Left
            corans = picpos & "#" & butpos
            update_anstable(corans)
            Thread.Sleep(1000)
            Me.Close()
        ElseIf clkeddevname = "useracccontrolset9" Then
            Thread.Sleep(1000)
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Moves the UAC button to its saved Top and Left. The stored value "NA" leaves the button
    ''' where fetch_uac1butcoordinates put it. Any other value without a '#' moves the button to
    ''' 0,0, because postop and posleft keep their default of zero.
    ''' </summary>
    Private Sub fetch_ans_selected_foruac()
        Dim strans As String = ""
        Dim cmdtoraqid As New OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='w10'", con)
        Dim dtrnetdgm As OleDbDataReader = cmdtoraqid.ExecuteReader
        If dtrnetdgm.HasRows = True Then
            dtrnetdgm.Read()
            strans = dtrnetdgm.Item(4)

        End If
        dtrnetdgm.Close()
        Dim arr() As String
        Dim postop, posleft As Integer
        If strans <> "NA" Then
            arr = Split(strans, "#")

            If UBound(arr) > 0 Then
                postop = arr(0)
                posleft = arr(1)
            End If
            butuac.Top = postop
            butuac.Left = posleft
        End If

    End Sub
    ''' <summary>
    ''' Moves the button to the useracccontrolset6 row's position, the second slider stop. Only Left
    ''' and Top are set, so the button keeps its size, and a missing row sends it to 0,0.
    ''' </summary>
    Private Sub fetch_uac2butcoordinates()
        Dim leftpos, toppos As Single
        Dim cmdtoraqid As New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='useracccontrolset6'", con)
        Dim dtrnetdgm As OleDbDataReader = cmdtoraqid.ExecuteReader
        If dtrnetdgm.HasRows = True Then
            dtrnetdgm.Read()
            leftpos = dtrnetdgm.Item("CtlLeft")
            toppos = dtrnetdgm.Item("CtlTop")
            Dim ctlheight As Single = dtrnetdgm.Item("CtlHeight")
            Dim ctlwidth As Single = dtrnetdgm.Item("CtlWidth")

        End If
        dtrnetdgm.Close()
        butuac.Left = leftpos
        butuac.Top = toppos
    End Sub
    ''' <summary>
    ''' Third slider stop, taken from the useracccontrolset7 row, with the same Left and Top
    ''' handling.
    ''' </summary>
    Private Sub fetch_uac3butcoordinates()
        Dim leftpos, toppos As Single
        Dim cmdtoraqid As New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='useracccontrolset7'", con)
        Dim dtrnetdgm As OleDbDataReader = cmdtoraqid.ExecuteReader
        If dtrnetdgm.HasRows = True Then
            dtrnetdgm.Read()
            leftpos = dtrnetdgm.Item("CtlLeft")
            toppos = dtrnetdgm.Item("CtlTop")
            Dim ctlheight As Single = dtrnetdgm.Item("CtlHeight")
            Dim ctlwidth As Single = dtrnetdgm.Item("CtlWidth")

        End If
        dtrnetdgm.Close()
        butuac.Left = leftpos
        butuac.Top = toppos
    End Sub
    ''' <summary>
    ''' First slider stop, taken from the useracccontrolset5 row. Step 4 places the button here
    ''' before any saved position is applied.
    ''' </summary>
    Private Sub fetch_uac1butcoordinates()
        Dim leftpos, toppos As Single
        Dim cmdtoraqid As New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='useracccontrolset5'", con)
        Dim dtrnetdgm As OleDbDataReader = cmdtoraqid.ExecuteReader
        If dtrnetdgm.HasRows = True Then
            dtrnetdgm.Read()
            leftpos = dtrnetdgm.Item("CtlLeft")
            toppos = dtrnetdgm.Item("CtlTop")
            Dim ctlheight As Single = dtrnetdgm.Item("CtlHeight")
            Dim ctlwidth As Single = dtrnetdgm.Item("CtlWidth")

        End If
        dtrnetdgm.Close()
        butuac.Left = leftpos
        butuac.Top = toppos

    End Sub
    ''' <summary>
    ''' Places the UAC picture at the useracccontrolset10 row and always starts it on uac7_1.jpg
    ''' from App_path. BringToFront raises it above its sibling controls so the screenshot does not
    ''' cover it.
    ''' </summary>
    Private Sub fetch_uacpiccoordinates()
        Dim leftpos, toppos As Single
        Dim cmdtoraqid As New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='useracccontrolset10'", con)
        Dim dtrnetdgm As OleDbDataReader = cmdtoraqid.ExecuteReader
        If dtrnetdgm.HasRows = True Then
            dtrnetdgm.Read()
            leftpos = dtrnetdgm.Item("CtlLeft")
            toppos = dtrnetdgm.Item("CtlTop")
            Dim ctlheight As Single = dtrnetdgm.Item("CtlHeight")
            Dim ctlwidth As Single = dtrnetdgm.Item("CtlWidth")

        End If
        dtrnetdgm.Close()
        picuac.Left = leftpos
        picuac.Top = toppos
        picuac.Load(IO.Path.Combine(App_path(), "uac7_1.jpg"))
        picuac.BringToFront()
    End Sub
    ''' <summary>
    ''' Restores username, password and re-enter only when the stored text splits into exactly three
    ''' parts, for example "Test#pass#pass". Unlike the other restore methods, it never makes the
    ''' boxes read-only.
    ''' </summary>
    Private Sub fetch_ans_selected_forcreatenewuser()
        Dim arr() As String
        Dim strans As String = ""
        Dim cmdtoraqid As New OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='w10'", con)
        Dim dtrnetdgm As OleDbDataReader = cmdtoraqid.ExecuteReader
        If dtrnetdgm.HasRows = True Then
            dtrnetdgm.Read()
            strans = dtrnetdgm.Item(4)

        End If
        dtrnetdgm.Close()
        arr = Split(strans, "#")

        If UBound(arr) > 0 Then
            If UBound(arr) = 2 Then
                txtusername.Text = arr(0)
                txtpassword.Text = arr(1)
                txtrpassword.Text = arr(2)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Returns True unless one of the checks fails. They run in order: an empty username, password
    ''' or re-enter box; a username other than "Test"; a password other than "pass"; or a re-enter
    ''' value that differs. The first failure shows a message, focuses its box and returns False.
    ''' For example, "Test", "pass" and "pas" reach only the last check.
    ''' </summary>
    Private Function validate_logindetails() As Boolean
        validate_logindetails = True
        If txtusername.Text = "" Then
            MsgBox("Please enter the username")
            validate_logindetails = False
            txtusername.Focus()
            Exit Function
        ElseIf txtpassword.Text = "" Then
            MsgBox("Please enter the password")
            validate_logindetails = False
            txtpassword.Focus()
            Exit Function
        ElseIf txtrpassword.Text = "" Then
            MsgBox("Please enter the re enter password")
            validate_logindetails = False
            txtrpassword.Focus()
            Exit Function
        ElseIf txtusername.Text <> "Test" Then
            MsgBox("Please check your username")
            validate_logindetails = False
            txtusername.Focus()
            Exit Function
        ElseIf txtpassword.Text <> "pass" Then
            MsgBox("Please enter the correct password")
            validate_logindetails = False
            txtpassword.Focus()
            Exit Function
        ElseIf txtrpassword.Text <> txtpassword.Text Then
            MsgBox("Password and re-enter password do not match")
            validate_logindetails = False
            txtrpassword.Focus()
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Dispatches clicks for the Remote Desktop lab. Step 1 shows the search box, and step 2
    ''' accepts only "mstsc", then advances and shows the computer-name box. Step 5 checks the
    ''' computer name against the expected answer, and step 3 closes the form.
    ''' </summary>
    Private Sub checkfor_clkeddevname_remotedesktop(clkeddevname As String)
        ' The expected answer is fetched and trimmed on every click, although only step 5 uses it.
        ' The typed text is not trimmed, so " PC1" would not match a stored "PC1".
        Dim agreedcorans As String = functoret_corans()
        agreedcorans = Trim(agreedcorans)
        If clkeddevname = "remotedesktopcon1" Then
            txtsearch.Visible = True
            txtsearch.Focus()
            txtsearch.SelectionStart = 0

            fetch_coordinatesfor_txtsearch("remotedesktopcon1")
        ElseIf clkeddevname = "remotedesktopcon2" Then

            ' This is an exact comparison with no trimming, so a trailing space after "mstsc"
            ' shows the invalid-text message and keeps the current screen.
            If txtsearch.Text = "mstsc" Then
                Thread.Sleep(2000)
                intsublabind = intsublabind + 1
                fetch_formsize()
                fetchimage()
                procto_loadimage()
                ' The box is cleared before the saved answer is loaded, so it stays empty when the
                ' stored value is "NA".
                txtsearch.Text = ""
                txtsearch.Focus()
                txtsearch.SelectionStart = 0
                fetch_coordinatesfor_txtsearch("remotedesktopcon4")
                fetch_ansfor_remotedesktop()

            Else
                MsgBox("Please enter valid text")
            End If
        ElseIf clkeddevname = "remotedesktopcon3" Then
            Thread.Sleep(1000)
            Me.Close()

        ElseIf clkeddevname = "remotedesktopcon5" Then
            ' Outside review mode only, an empty box shows a message. A name equal to the expected
            ' answer shows a success message and is saved, and any other name shows the not-found
            ' text. The form stays open in every case.
            If Not gblnrevbutclk And Not gblnResOpen Then
                If txtsearch.Text = "" Then
                    MsgBox("Computer name is blank ")
                    txtsearch.Focus()
                Else
                    If txtsearch.Text = agreedcorans Then
                        MsgBox("I connected to a computer located on my network")
                        update_anstable(txtsearch.Text)
                    Else
                        MsgBox("Remote Desktop can't find the computer " & txtsearch.Text & " This might mean that " & txtsearch.Text & vbNewLine & "doesn't belong to the specified network. Verify the computer name and domain that you trying to connect to")
                    End If

                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Loads the saved computer name into txtsearch unless it is "NA". With no row, strans is "",
    ''' which is not "NA", so the box is set to empty. In review mode the box becomes read-only.
    ''' </summary>
    Private Sub fetch_ansfor_remotedesktop()
        Dim strans As String = ""
        Dim cmdtoraqid As New OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='w10'", con)
        Dim dtrnetdgm As OleDbDataReader = cmdtoraqid.ExecuteReader
        If dtrnetdgm.HasRows = True Then
            dtrnetdgm.Read()
            strans = dtrnetdgm.Item(4)

        End If
        dtrnetdgm.Close()


        If strans <> "NA" Then
            txtsearch.Text = strans
        End If

        If gblnResOpen = True Or gblnrevbutclk = True Then
            txtsearch.ReadOnly = True

        End If
    End Sub
    ''' <summary>
    ''' Returns column 3 of the first tbl_sim1quesans row for gintqid, or "" when there is none.
    ''' Unlike the other queries it does not filter on subqtype, and it reads the expected answer
    ''' rather than the saved one in column 4.
    ''' </summary>
    Private Function functoret_corans() As String
        Dim corstr As String = ""
        Dim dtrnetdgm As OleDbDataReader
        Dim cmdtoraqid As New OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid, con)
        dtrnetdgm = cmdtoraqid.ExecuteReader
        If dtrnetdgm.HasRows = True Then
            dtrnetdgm.Read()
            corstr = dtrnetdgm.Item(3)

        End If
        dtrnetdgm.Close()
        Return corstr

    End Function
End Class
