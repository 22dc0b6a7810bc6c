Imports System.Data.OleDb
Partial Public Class frmwindows10labs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each branch handles one hotspot name of the BitLocker lab, and a name that matches no branch
    ''' is ignored. Branches that close without calling update_anstable end the lab with nothing
    ''' recorded.
    ''' </summary>
    Private Sub checkfor_clkeddevname_bitlocker(ByVal clkeddevname As String) 'When the user click against any of the device
        'If the net device name is passed and matches to the net device name in this form then within that code 
        'for that net device name, all the actions are taken in the form for the specific click and hence this
        'all the code are to be placed within the if block
        If clkeddevname = "bitlocker1" Then
            ' Sleep blocks the calling thread, so the form neither repaints nor takes clicks until
            ' it returns.
            System.Threading.Thread.Sleep(2000) '2000 millisecond = 2 second
            'Every action taken in the guided exam lab changes the interface, so the sub lab run index is incremented
            intsublabind += 1
            'This procedure will take the left, top, height, and weight of the form
            fetch_formsize()
            'Now you are ready to fetch the picture name from the database and load it into the picture box
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "bitlocker3" Then
            System.Threading.Thread.Sleep(2000)
            ' The index is raised before the fetch calls, so any of them that reads it sees the
            ' new step.
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "bitlocker5" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            ' The credential controls are made visible here and are then placed by
            ' fetch_coordinatesforbitlockercontrols.
            butnext.Visible = True
            chkuserpass.Visible = True
            lblbitlocker1.Visible = True
            lblbitlocker2.Visible = True
            lblbitlocker3.Visible = True
            txtusername.Visible = True
            txtpassword.Visible = True
            fetch_coordinatesforbitlockercontrols()

        ElseIf clkeddevname = "bitlocker2" Or clkeddevname = "bitlocker4" Or _
                clkeddevname = "bitlocker6" Or clkeddevname = "bitlocker14" Or _
                clkeddevname = "bitlocker15" Or clkeddevname = "bitlocker18" Then
            System.Threading.Thread.Sleep(2000)
            Me.Close()

        ElseIf clkeddevname = "bitlocker22" Or clkeddevname = "bitlocker23" Or _
               clkeddevname = "bitlocker27" Or clkeddevname = "bitlocker28" Or _
               clkeddevname = "bitlocker30" Or clkeddevname = "bitlocker31" Then
            System.Threading.Thread.Sleep(2000)
            Me.Close()

        ElseIf clkeddevname = "bitlocker16" Then
            ' This only enables the second next button, with no delay and no change of screen.
            butnext1.Enabled = True
        ElseIf clkeddevname = "bitlocker21" Then
            ' If neither option is picked, the message is shown and the step does not advance.
            If rdobitlocker1.Checked = False And rdobitlocker2.Checked = False Then
                MsgBox("Please select any one of the option")
            Else
                If rdobitlocker1.Checked = True Then
                    ' Each answered step appends one token. Starting from empty, b1 at bitlocker21
                    ' and then b2 at bitlocker26 give "#b1#b2". An unset field concatenates as
                    ' empty.
                    strselfilename = strselfilename + "#" + "b1"
                ElseIf rdobitlocker2.Checked = True Then
                    strselfilename = strselfilename + "#" + "b2"
                End If
                System.Threading.Thread.Sleep(2000)
                intsublabind += 1
                fetch_formsize()
                fetchimage()
                procto_loadimage()
                fetch_coordinatesforbitlockercontrols3()
            End If

        ElseIf clkeddevname = "bitlocker26" Then
            If rdobitlocker1.Checked = False And rdobitlocker2.Checked = False Then
                MsgBox("Please select any one of the option")
            Else
                If rdobitlocker1.Checked = True Then
                    strselfilename = strselfilename + "#" + "b1"
                ElseIf rdobitlocker2.Checked = True Then
                    strselfilename = strselfilename + "#" + "b2"
                End If
                rdobitlocker1.Visible = False
                rdobitlocker2.Visible = False
                System.Threading.Thread.Sleep(2000)
                intsublabind += 1
                fetch_formsize()
                fetchimage()
                procto_loadimage()
            End If

        ElseIf clkeddevname = "bitlocker29" Then
            ' The accumulated tokens are recorded once, at the last BitLocker step, and then the
            ' form closes.
            update_anstable(strselfilename)
            System.Threading.Thread.Sleep(2000)
            Me.Close()

        End If ' this the statement where the if else if code block for a particular net device name ends
    End Sub

    Private Sub checkfor_clkeddevname_restorebackup(ByVal clkeddevname As String)

        If clkeddevname = "restorebackup1" Or clkeddevname = "restorebackup3" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "restorebackup2" Or clkeddevname = "restorebackup4" Or _
                clkeddevname = "restorebackup7" Then
            System.Threading.Thread.Sleep(2000)
            Me.Close()

        ElseIf clkeddevname = "restorebackup5" Then
            ' Clicking the file only stores its name. The answer is recorded at restorebackup6.
            strselfilename = "aplusnewlabs"

        ElseIf clkeddevname = "restorebackup6" Then
            ' An unset String field also equals "" in VB, so this test also catches a file that
            ' was never picked.
            If strselfilename = "" Then
                MsgBox("Please select the file to restore")
            Else
                update_anstable(strselfilename)
                System.Threading.Thread.Sleep(2000)
                Me.Close()

            End If

        End If ' this the statement where the if else if code block for a particular net device name ends
    End Sub

    Private Sub checkfor_clkeddevname_backupdrive(ByVal clkeddevname As String)

        If clkeddevname = "backupdrive1" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "backupdrive2" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "backupdrive3" Or clkeddevname = "backupdrive5" Or _
            clkeddevname = "backupdrive7" Or clkeddevname = "backupdrive9" Or _
            clkeddevname = "backupdrive11" Then
            System.Threading.Thread.Sleep(2000)
            Me.Close()

        ElseIf clkeddevname = "backupdrive4" Or clkeddevname = "backupdrive6" Or _
                clkeddevname = "backupdrive8" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "backupdrive10" Then
            ' The fixed word "backup" is recorded, so reaching this step is what counts as the
            ' answer.
            update_anstable("backup")
            System.Threading.Thread.Sleep(2000)
            Me.Close()
        End If ' this the statement where the if else if code block for a particular net device name ends
    End Sub

    Private Sub checkfor_clkeddevname_backuprestore(ByVal clkeddevname As String)
        ' This stays "" if the label text matches no drive, and then "" is recorded.
        Dim strdrive As String = ""

        If clkeddevname = "backuprestore1" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "backuprestore2" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "backuprestore3" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "backuprestore4" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            cbodrive.Visible = True
            fetch_coordinatesfor_drivecombo()
            ' This presets the first drive before fetch_ans_selected_forbackuprestore runs. It
            ' throws ArgumentOutOfRangeException if cbodrive has no items.
            cbodrive.SelectedIndex = 0
            fetch_ans_selected_forbackuprestore()

        ElseIf clkeddevname = "backuprestore6" Then
            ' Empty text means no drive is chosen, and the step does not advance.
            If cbodrive.Text = "" Then
                MsgBox("Select the proper drive")
            Else
                System.Threading.Thread.Sleep(2000)
                intsublabind += 1
                fetch_formsize()
                fetchimage()
                procto_loadimage()
                ' The combo is replaced by a label that shows the chosen drive on the new screen.
                cbodrive.Visible = False
                lbldrive.Visible = True
                fetch_coordinatesfor_lbldrive()
                Dim intind As Integer = cbodrive.SelectedIndex
                ' Index 0, 1 and 2 map to (D:), (E:) and (F:). Any other index leaves the label
                ' text as it was. backuprestore8 maps these strings back, so both tables must
                ' change together.
                If intind = 0 Then
                    lbldrive.Text = "(D:)"
                ElseIf intind = 1 Then
                    lbldrive.Text = "(E:)"
                ElseIf intind = 2 Then
                    lbldrive.Text = "(F:)"
                End If
            End If

        ElseIf clkeddevname = "backuprestore7" Then
            System.Threading.Thread.Sleep(2000)
            Me.Close()

        ElseIf clkeddevname = "backuprestore8" Then
            System.Threading.Thread.Sleep(2000)
            ' This reverses the mapping at backuprestore6, so (E:) is recorded as "1".
            If lbldrive.Text = "(D:)" Then
                strdrive = "0"
            ElseIf lbldrive.Text = "(E:)" Then
                strdrive = "1"
            ElseIf lbldrive.Text = "(F:)" Then
                strdrive = "2"
            End If
            update_anstable(strdrive)
            Me.Close()

        ElseIf clkeddevname = "backuprestore9" Then
            System.Threading.Thread.Sleep(2000)
            Me.Close()
        End If ' this the statement where the if else if code block for a particular net device name ends
    End Sub

    Private Sub checkfor_clkeddevname_removeuseraccount(ByVal clkeddevname As String)
        Dim strans As String = ""

        If clkeddevname = "removeuseracc1" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "removeuseracc2" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "removeuseracc3" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "removeuseracc4" Then
            ' This marks the remove flow. changeuseracc3 sets "ch" for the change-type flow.
            stractype = "rem"
            butchangeacttype.Visible = True
            butremove.Visible = True
            fetchcoordinatesfor_butchangeandremove()

        ElseIf clkeddevname = "removeuseracc7" Then
            ' Unlike the other answer steps, this one records before loading the next screen and
            ' leaves the form open.
            System.Threading.Thread.Sleep(2000)
            strans = "removed"
            update_anstable(strans)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "removeuseracc8" Or clkeddevname = "removeuseracc9" Then
            System.Threading.Thread.Sleep(2000)
            Me.Close()

        End If ' this the statement where the if else if code block for a particular net device name ends
    End Sub

    Private Sub checkfor_clkeddevname_changeactype(ByVal clkeddevname As String)
        Dim strans As String = ""

        If clkeddevname = "changeuseracc1" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "changeuseracc2" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "changeuseracc3" Then
            System.Threading.Thread.Sleep(2000)
            intsublabind += 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            lbltest.Visible = True
            lblacctype.Visible = True
            fetchcoordinatesfor_labeltestacctype()
            stractype = "ch"

        ElseIf clkeddevname = "changeuseracc4" Then
            butchangeacttype.Visible = True
            butremove.Visible = True
            fetchcoordinatesfor_butchangeandremove1()

        ElseIf clkeddevname = "changeuseracc11" Then
            ' An empty account type stops the step before anything is recorded.
            If cboacctype.Text = "" Then
                MsgBox("Please select the account type")
            Else
                ' Text other than the two listed types records nothing, but the form still steps
                ' back.
                If cboacctype.Text = "Standard User" Then
                    strans = "Standard User"
                    update_anstable(strans)
                ElseIf cboacctype.Text = "Administrator" Then
                    strans = "Administrator"
                    update_anstable(strans)
                End If

                cboacctype.Visible = False
                System.Threading.Thread.Sleep(2000)
                ' This is a decrement, so the previous step's screen is reloaded instead of the
                ' next one's.
                intsublabind -= 1
                fetch_formsize()
                fetchimage()
                procto_loadimage()
                lbltest.Visible = True
                lblacctype.Visible = True
                ' If nothing was recorded, lblacctype keeps its earlier text.
                If strans = "Standard User" Then
                    lblacctype.Text = "Local account"
                ElseIf strans = "Administrator" Then
                    lblacctype.Text = "Administrator - Local account"
                End If
                fetchcoordinatesfor_labeltestacctype()
            End If


        ElseIf clkeddevname = "changeuseracc12" Then
            cboacctype.Visible = False
            System.Threading.Thread.Sleep(2000)
            ' This cancel path takes the same step back as changeuseracc11 but records no answer.
            intsublabind -= 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            lbltest.Visible = True
            lblacctype.Visible = True
            fetch_ans_selected_foracctype()

        ElseIf clkeddevname = "changeuseracc9" Then
            System.Threading.Thread.Sleep(2000)
            Me.Close()

        End If ' this the statement where the if else if code block for a particular net device name ends
    End Sub

    ''' <summary>
    ''' Places cbodrive from the row stored under devname backuprestore5. If no row matches, Left
    ''' and Top are set to 0, the form's top-left corner. Only the first matching row is read.
    ''' </summary>
    Private Sub fetch_coordinatesfor_drivecombo()
        Dim cmdctl As OleDbCommand
        cmdctl = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'" _
        & " and devname='backuprestore5'", con)
        Dim dtrctl As OleDbDataReader
        Dim ctllefttemp As Single, ctltoptemp As Single 'Declare Variables for the Panel
        Dim ctlheightemp As Single, ctlwidthtemp As Single ' top, height and width
        dtrctl = cmdctl.ExecuteReader
        If dtrctl.HasRows Then  'when a record is fetched from the table above
            dtrctl.Read()
            ' The cell is converted to Single, so a DBNull value throws InvalidCastException.
            ctllefttemp = dtrctl("CtlLeft") ' Assign the fetched data to the
            ctltoptemp = dtrctl("CtlTop") ' variables of the panel
            ctlheightemp = dtrctl("CtlHeight")
            ctlwidthtemp = dtrctl("CtlWidth")
        End If
        dtrctl.Close()
        ' Left and Top are Integers, so the Single is rounded to even on assignment: 12.5 becomes
        ' 12 and 13.5 becomes 14.
        cbodrive.Left = ctllefttemp
        cbodrive.Top = ctltoptemp
    End Sub
    ''' <summary>
    ''' This uses the same lookup as the drive combo, reading the backuprestore10 row.
    ''' </summary>
    Private Sub fetch_coordinatesfor_lbldrive()
        Dim cmdctl As OleDbCommand
        cmdctl = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'" _
        & " and devname='backuprestore10'", con)
        Dim dtrctl As OleDbDataReader
        Dim ctllefttemp As Single, ctltoptemp As Single 'Declare Variables for the Panel
        Dim ctlheightemp As Single, ctlwidthtemp As Single ' top, height and width
        dtrctl = cmdctl.ExecuteReader
        If dtrctl.HasRows Then  'when a record is fetched from the table above
            dtrctl.Read()
            ctllefttemp = dtrctl("CtlLeft") ' Assign the fetched data to the
            ctltoptemp = dtrctl("CtlTop") ' variables of the panel
            ctlheightemp = dtrctl("CtlHeight")
            ctlwidthtemp = dtrctl("CtlWidth")
        End If
        dtrctl.Close()
        lbldrive.Left = ctllefttemp
        lbldrive.Top = ctltoptemp
    End Sub
    ''' <summary>
    ''' The buttons are placed from rows changeuseracc7 and changeuseracc8. Only the first matching
    ''' row of each is read.
    ''' </summary>
    Private Sub fetchcoordinatesfor_butchangeandremove1()
        Dim cmdctl As OleDbCommand
        cmdctl = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'" _
        & " and devname='changeuseracc7'", con)
        Dim dtrctl As OleDbDataReader
        Dim ctllefttemp As Single, ctltoptemp As Single 'Declare Variables for the Panel
        Dim ctlheightemp As Single, ctlwidthtemp As Single ' top, height and width
        dtrctl = cmdctl.ExecuteReader
        If dtrctl.HasRows Then  'when a record is fetched from the table above
            dtrctl.Read()
            ctllefttemp = dtrctl("CtlLeft") ' Assign the fetched data to the
            ctltoptemp = dtrctl("CtlTop") ' variables of the panel
            ctlheightemp = dtrctl("CtlHeight")
            ctlwidthtemp = dtrctl("CtlWidth")
        End If
        ' The first reader is closed before the second ExecuteReader because a connection allows
        ' only one open data reader at a time.
        dtrctl.Close()
        butchangeacttype.Left = ctllefttemp
        butchangeacttype.Top = ctltoptemp
        'Fetching the coordinates from the database for the remove button and assigning the values
        Dim cmdctl1 As OleDbCommand
        cmdctl1 = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'" _
        & " and devname='changeuseracc8'", con)
        dtrctl = cmdctl1.ExecuteReader
        ' If this second query returns no row, the values from the first query are kept, so
        ' butremove lands on the same spot as butchangeacttype.
        If dtrctl.HasRows Then  'when a record is fetched from the table above
            dtrctl.Read()
            ctllefttemp = dtrctl("CtlLeft") ' Assign the fetched data to the
            ctltoptemp = dtrctl("CtlTop") ' variables of the panel
            ctlheightemp = dtrctl("CtlHeight")
            ctlwidthtemp = dtrctl("CtlWidth")
        End If
        dtrctl.Close()
        butremove.Left = ctllefttemp
        butremove.Top = ctltoptemp
    End Sub
    ''' <summary>
    ''' Rows changeuseracc5 and changeuseracc6 hold the positions of lbltest and lblacctype.
    ''' </summary>
    Private Sub fetchcoordinatesfor_labeltestacctype()
        Dim cmdctl As OleDbCommand
        cmdctl = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'" _
        & " and devname='changeuseracc5'", con)
        Dim dtrctl As OleDbDataReader
        Dim ctllefttemp As Single, ctltoptemp As Single 'Declare Variables for the Panel
        Dim ctlheightemp As Single, ctlwidthtemp As Single ' top, height and width
        dtrctl = cmdctl.ExecuteReader
        If dtrctl.HasRows Then  'when a record is fetched from the table above
            dtrctl.Read()
            ctllefttemp = dtrctl("CtlLeft") ' Assign the fetched data to the
            ctltoptemp = dtrctl("CtlTop") ' variables of the panel
            ctlheightemp = dtrctl("CtlHeight")
            ctlwidthtemp = dtrctl("CtlWidth")
        End If
        dtrctl.Close()
        lbltest.Left = ctllefttemp
        lbltest.Top = ctltoptemp
        'Fetching the coordinates from the database for the account type label and assigning the values
        Dim cmdctl1 As OleDbCommand
        cmdctl1 = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'" _
        & " and devname='changeuseracc6'", con)
        dtrctl = cmdctl1.ExecuteReader
        ' If this query returns no row, lblacctype takes the position already read for lbltest and
        ' overlaps it.
        If dtrctl.HasRows Then  'when a record is fetched from the table above
            dtrctl.Read()
            ctllefttemp = dtrctl("CtlLeft") ' Assign the fetched data to the
            ctltoptemp = dtrctl("CtlTop") ' variables of the panel
            ctlheightemp = dtrctl("CtlHeight")
            ctlwidthtemp = dtrctl("CtlWidth")
        End If
        dtrctl.Close()
        lblacctype.Left = ctllefttemp
        lblacctype.Top = ctltoptemp
    End Sub
    ''' <summary>
    ''' This works like fetchcoordinatesfor_butchangeandremove1 but reads rows removeuseracc5 and
    ''' removeuseracc6.
    ''' </summary>
    Private Sub fetchcoordinatesfor_butchangeandremove()
        Dim cmdctl As OleDbCommand
        cmdctl = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'" _
        & " and devname='removeuseracc5'", con)
        Dim dtrctl As OleDbDataReader
        Dim ctllefttemp As Single, ctltoptemp As Single 'Declare Variables for the Panel
        Dim ctlheightemp As Single, ctlwidthtemp As Single ' top, height and width
        dtrctl = cmdctl.ExecuteReader
        If dtrctl.HasRows Then  'when a record is fetched from the table above
            dtrctl.Read()
            ctllefttemp = dtrctl("CtlLeft") ' Assign the fetched data to the
            ctltoptemp = dtrctl("CtlTop") ' variables of the panel
            ctlheightemp = dtrctl("CtlHeight")
            ctlwidthtemp = dtrctl("CtlWidth")
        End If
        dtrctl.Close()
        butchangeacttype.Left = ctllefttemp
        butchangeacttype.Top = ctltoptemp
        'Fetching the coordinates from the database for the remove button and assigning the values
        Dim cmdctl1 As OleDbCommand
        cmdctl1 = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'" _
        & " and devname='removeuseracc6'", con)
        dtrctl = cmdctl1.ExecuteReader
        ' With no row for removeuseracc6, the removeuseracc5 values are reused and both buttons
        ' share one position.
        If dtrctl.HasRows Then  'when a record is fetched from the table above
            dtrctl.Read()
            ctllefttemp = dtrctl("CtlLeft") ' Assign the fetched data to the
            ctltoptemp = dtrctl("CtlTop") ' variables of the panel
            ctlheightemp = dtrctl("CtlHeight")
            ctlwidthtemp = dtrctl("CtlWidth")
        End If
        dtrctl.Close()
        butremove.Left = ctllefttemp
        butremove.Top = ctltoptemp
    End Sub

End Class
