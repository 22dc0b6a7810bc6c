' Runs a step-by-step simulated Windows 10 lab on this form. Each step is a row of
' tbl_sim1_expfilepath keyed by gintqid and intsublabind, which gives the form size and an export
' file whose img_coordinates section is reloaded into netdgm_devcoord. A mouse click on the
' picture is hit-tested against the Panel rows of that table to get a control name. The checkfor
' routines then turn that name into the next step, a popup menu, captured text in strselfilename,
' or closing the form. In the shown code each step advance runs in the same order: increment
' intsublabind, fetch_formsize, fetchimage, then procto_loadimage, because the image name is read
' from the rows fetchimage has just written.
Imports System.IO
Imports System.Data.OleDb
Imports System.Threading

Partial Public Class frmwindows10labs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the screen image name from the first row of netdgm_devcoord and loads it from
    ''' strlocapath into picwupdate; if the table has no rows the name stays empty. It also reloads
    ''' the fixed location-service picture from the application folder on every call.
    ''' </summary>
    Private Sub procto_loadimage()
        ' load the image
        Dim rdrd As OleDbDataReader
        Dim strimagename As String = ""
        Dim cmdcmdimg As OleDbCommand
        cmdcmdimg = New OleDbCommand("select * from netdgm_devcoord", con)
        rdrd = cmdcmdimg.ExecuteReader
        If rdrd.HasRows = True Then
            rdrd.Read()
            ' The index is zero-based, so this is the eighth column, and it depends on the table's
            ' column order because the query uses select *.
            strimagename = rdrd(7)
        End If
        rdrd.Close()
        ' Must run after fetchimage, because netdgm_devcoord holds the current step's rows only
        ' once that method has rebuilt them.
        picwupdate.Load(IO.Path.Combine(strlocapath, strimagename))
        piclocserv.Tag = My.Application.Info.DirectoryPath & "\img2_locserv.jpg"
        piclocserv.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "img2_locserv.jpg"))
    End Sub

    ''' <summary>
    ''' Sets the form size from the fifth column (index 4) of the current step's row, which holds
    ''' two integers separated by "#". When no row exists or the value is empty, it falls back to
    ''' 811 by 680.
    ''' </summary>
    Private Sub fetch_formsize()
        ' to fetch the form sizes from the db
        Dim cmdsize As OleDbCommand
        Dim rdrsize As OleDbDataReader
        Dim strsize As String = ""
        ' The key values are concatenated straight into the SQL, and only the first matching row
        ' is read.
        cmdsize = New OleDbCommand("select * from tbl_sim1_expfilepath where qid=" & gintqid & " and subqid=" & intsublabind, con)
        rdrsize = cmdsize.ExecuteReader
        If rdrsize.HasRows = True Then
            rdrsize.Read()
            strsize = rdrsize(4)

        End If
        rdrsize.Close()
        If strsize <> "" Then
            ' For example, "900#700" splits into "900" and "700", and these become Size(900, 700),
            ' width then height. The value must have at least two parts that convert to Integer.
            Dim arrsize() As String = Split(strsize, "#")
            Dim intl As Integer = arrsize(0)
            Dim intwd As Integer = arrsize(1)
            Me.Size = New System.Drawing.Size(intl, intwd)
        Else
            Me.Size = New System.Drawing.Size(811, 680)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds netdgm_devcoord from the current step's export file. It skips lines up to
    ''' "&lt;img_coordinates&gt;", reads the table's column names and types, deletes all rows, and
    ''' then inserts one row per record. In the file, each non-empty line is one field value and a
    ''' line starting with EOR ends the record. If the file does not exist, the table keeps the
    ''' previous screen's rows.
    ''' </summary>
    Private Sub fetchimage()
        ' load the image
        Dim strtableindex As String = ""
        Dim strtablevalues As String = ""
        Dim strexpfilepath As String = fetch_expfilename()
        Dim strfilepath As String = strlocapath & "\" & strexpfilepath
        If IO.File.Exists(strfilepath) Then
            Dim fs As New IO.FileStream(strfilepath, IO.FileMode.Open, IO.FileAccess.Read)
            Dim sr As New IO.StreamReader(fs)
            Try
            Dim strread As String
            Dim cmdedw As OleDbCommand
            Dim rdred As OleDbDataReader
            Dim fcount As Integer
            ' If the marker never appears, this loop reaches the end of the file, so the table is
            ' still emptied below but no rows are inserted.
            While sr.Peek <> -1
                strread = sr.ReadLine
                strread = Trim(strread)
                If strread = "<img_coordinates>" Then
                    Exit While
                End If
            End While
            cmdedw = New OleDbCommand("select * from netdgm_devcoord", con)
            cmdedw.ExecuteNonQuery()
            rdred = cmdedw.ExecuteReader()
            rdred.Read()
            fcount = rdred.FieldCount
            ' Holds .NET type names such as "System.String", one per column, so configstr can
            ' format each value to suit its column.
            Dim arrftypes(fcount - 1) As String
            For i As Integer = 0 To fcount - 1
                strtableindex = strtableindex & rdred.GetName(i) & ","
                arrftypes(i) = rdred.GetFieldType(i).ToString
            Next
            rdred.Close()
            ' Drops the trailing comma, so "a,b,c," becomes "a,b,c" for the column list of the
            ' insert.
            strtableindex = Strings.Left(strtableindex, Len(strtableindex) - 1)
            Dim j As Integer = 0
            Dim strdefvalue As String
            Dim cmddt As OleDbCommand
            ' The delete comes after the schema read and before the inserts, so the table ends up
            ' holding only the current screen's rows.
            cmddt = New OleDbCommand("delete * from netdgm_devcoord", con)
            cmddt.ExecuteNonQuery()
            While sr.Peek <> -1
                strread = sr.ReadLine
                strread = Trim(strread)
                If strread = "" Then
                    Exit While
                ElseIf InStr(strread, "EOR") = 1 Then
                    ' For example, the values 10, 'btn' and 5 accumulate as "10,'btn',5," and are
                    ' trimmed to "10,'btn',5" before the insert. Resetting j below maps the next
                    ' record from the first column again.
                    strtablevalues = Strings.Left(strtablevalues, Len(strtablevalues) - 1)
                    Dim cmdins As OleDbCommand
                    cmdins = New OleDbCommand("insert into netdgm_devcoord(" & strtableindex & ") values(" & strtablevalues & ")", con)
                    cmdins.ExecuteNonQuery()
                    strtablevalues = ""
                    j = 0
                Else
                    ' function call
                    strdefvalue = configstr(strread, arrftypes(j))
                    strtablevalues = strtablevalues & strdefvalue & ","
                    j = j + 1
                End If
            End While
            Finally
            ' Closing the reader also closes the underlying FileStream, and it happens even when a
            ' query throws.
            sr.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the export file name from the fourth column (index 3) of the current step's row, or
    ''' an empty string when that row is missing.
    ''' </summary>
    Private Function fetch_expfilename() As String
        ' to fetch expd file name from the table
        Dim cmdfpath As OleDbCommand
        Dim rdrfpath As OleDbDataReader
        Dim strfpath As String = ""
        cmdfpath = New OleDbCommand("select * from tbl_sim1_expfilepath where qid=" & gintqid & " and subqid=" & intsublabind, con)
        rdrfpath = cmdfpath.ExecuteReader()
        If rdrfpath.HasRows = True Then
            rdrfpath.Read()
            strfpath = rdrfpath(3)
        End If
        rdrfpath.Close()
        fetch_expfilename = strfpath
    End Function
    ''' <summary>
    ''' Finds which Panel rectangle in netdgm_devcoord contains the click, using picture coordinates
    ''' with inclusive edges. The first match in reader order wins. The matched control name is then
    ''' passed to every checkfor routine.
    ''' </summary>
    Private Sub picwindowslabs_MouseDown(sender As Object, e As MouseEventArgs) Handles picwupdate.MouseDown
        Dim clkeddevname As String = ""
        Dim cmddevname As OleDbCommand
        Dim rddevname As OleDbDataReader
        Dim x1 As Single = e.X
        Dim y1 As Single = e.Y
        Dim ctl_left As Single
        Dim ctl_top As Single
        Dim ctl_height As Single
        Dim ctl_width As Single
        cmddevname = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'", con)
        rddevname = cmddevname.ExecuteReader
        While rddevname.Read()
            ctl_left = rddevname("CtlLeft")
            ctl_top = rddevname("CtlTop")
            ctl_height = rddevname("CtlHeight")
            ctl_width = rddevname("CtlWidth")
            ' For example, with CtlLeft 100, CtlWidth 50, CtlTop 20 and CtlHeight 30, a click at
            ' (150, 50) matches because both right and bottom edges count as inside.
            If (x1 >= ctl_left And x1 <= (ctl_width + ctl_left)) And (y1 >= ctl_top And y1 <= (ctl_top + ctl_height)) Then
                ' Column index 6 holds the control name that the dispatch below compares against.
                clkeddevname = rddevname(6)
                Exit While
            End If
        End While
        rddevname.Close()
        ' A click outside every panel leaves the name empty, so nothing below runs.
        If clkeddevname <> "" Then
            ' to fetch the control that is being clicked
            If clkeddevname = "endisstartupprog1" Then
                ' for enable or disable - click on start up programme
                Thread.Sleep(2000)
                ' The two-second sleep above blocks the UI thread before the next screen is
                ' loaded.
                intsublabind = intsublabind + 1
                fetch_formsize()
                fetchimage()
                procto_loadimage()
            ElseIf clkeddevname = "endisstartupprog2" Then
                ' to know the status of the enable or disable
                Thread.Sleep(2000)
                intsublabind = intsublabind + 1
                fetch_formsize()
                fetchimage()
                procto_loadimage()
                ' The label is shown first and then positioned by fetch_coordinatesfor_label,
                ' which runs after the new step's rows are loaded.
                lblendisable.Visible = True
                fetch_coordinatesfor_label()
            ElseIf clkeddevname = "endisstartupprog3" Then
                ' Only a right click opens a menu, and which menu depends on the label text set in
                ' the previous step; any other text opens nothing.
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    If lblendisable.Text = "Enabled" Then
                        ' to popup the shortcutmenu for enabled
                        popupmenu1.Show(Me.PointToScreen(New Point(e.X, e.Y)))
                    ElseIf lblendisable.Text = "Disabled" Then
                        ' to popup the shortcutmenu for disabled
                        popupmenu2.Show(Me.PointToScreen(New Point(e.X, e.Y)))
                    End If
                End If
            End If

            ' the following function calls are for the checking the clicked device iscontained in 
            ' particular subsequent function module of this given device, which is used for
            ' creating a new subsequent expected form for a given device being clicked, to 
            ' make sure that the correct device that pertain to a given any subsequent form
            ' is being clicked in order to actually do that same function that the correct 
            ' device performs.
            checkfor_clkeddevname_remotedesktop(clkeddevname)
            ' Every routine receives the same name and each shown routine tests only its own
            ' prefixed names, so for a given click at most one of the shown routines acts.
            checkfor_clkeddevname_refreshrate(clkeddevname)
            checkfor_clkeddevname_powerandsleep(clkeddevname)
            checkfor_clkeddevname_createuseraccount(clkeddevname)
            checkfor_clkeddevname_uacsettings(clkeddevname)
            checkfor_clkeddevname_useraccpass(clkeddevname)
            checkfor_clkeddevname_removeuseraccount(clkeddevname)
            checkfor_clkeddevname_changeactype(clkeddevname)
            checkfor_clkeddevname_backuprestore(clkeddevname)
            checkfor_clkeddevname_onedrive(clkeddevname, e)
            checkfor_clkeddevname_backupdrive(clkeddevname)
            checkfor_clkeddevname_restorebackup(clkeddevname)
            checkfor_clkeddevname_bitlocker(clkeddevname)
            checkfor_clkeddevname_diskmgmt(clkeddevname, e)
            checkfor_clkeddevname_ugraphiccard(clkeddevname, e)
            checkfor_clkeddevname_mtcreateteam(clkeddevname)
            checkfor_clkeddevname_locationservice(clkeddevname)
            checkfor_clkeddevname_lockscreen(clkeddevname)
            checkfor_clkeddevname_uninstallapp(clkeddevname)
            checkfor_clkeddevname_autoupdate(clkeddevname)
            ' Runs after the dispatch for any click that hit a panel, including clicks whose
            ' routine has just closed the form.
            fetch_ans_selected()
        End If
    End Sub
    ''' <summary>
    ''' Walks the OneDrive exercise: it advances steps, captures the email address, password and
    ''' folder name into strselfilename, and saves that value at the stop-sync step.
    ''' </summary>
    Private Sub checkfor_clkeddevname_onedrive(clkeddevname As String, e As MouseEventArgs)
        ' For onedrive - for expected answer
        If clkeddevname = "onedrive1" Then
            ' Enabled left click on onedrive - from the start menu
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            fetch_coordinates_for_usernametxt()
            procto_loadimage()
        ElseIf clkeddevname = "onedrive3" Then
            ' Enabled, right click on onedrive and click on  'add or link account'
            ' then fill any textbox in the addaccount panel.
            If txtusername.Text = "" Then
                ' An empty textbox and the placeholder text are both rejected, and the step does
                ' not advance.
                MsgBox("Enter your email address")
                Exit Sub
            ElseIf txtusername.Text = "Enter your email address" Then
                MsgBox("Enter your email address")
                Exit Sub

            Else
                ' strselfilename restarts here with the email. Later steps append to it with "#",
                ' giving a value such as "user#secret#ccnalabs".
                strselfilename = txtusername.Text
                txtusername.Visible = False

            End If
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            fetch_coordinates_for_passwordtxt()
            procto_loadimage()
        ElseIf clkeddevname = "onedrive6" Then
            ' Enabled , click on signin button
            If txtpassword.Text = "" Then
                MsgBox("Enter Password")
                Exit Sub
            ElseIf txtpassword.Text = "Password" Then
                MsgBox("Enter Password")
                Exit Sub
            Else
                ' Appends the password to the email captured in the previous step.
                strselfilename = strselfilename & "#" & txtpassword.Text

                txtpassword.Visible = False

            End If
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "onedrive8" Then
            ' Enabled, click on onedrive settings in the popup menu
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "onedrive10" Then
            ' enabled, then click on accounts. (then right click and create new folder)
            If e.Button = Windows.Forms.MouseButtons.Right Then
                popupmenu6.Show(Me.PointToScreen(New Point(e.X, e.Y)))
            End If
            ' This runs on every click of this panel, whatever the button, so each repeated click
            ' appends another "#ccnalabs".
            strselfilename = strselfilename & "#" & "ccnalabs"
        ElseIf clkeddevname = "onedrive11" Then
            ' Enabled, double click on created new folder
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "onedrive13" Then
            ' Enabled, right click on 'one file in the database' then click on copy menuitem
            If blncopy = True Then
                ' The paste item is enabled only once blncopy has been set; nothing here disables
                ' it again.
                mnuonedrivepaste.Enabled = True
            End If
            If e.Button = Windows.Forms.MouseButtons.Right Then
                popupmenu3.Show(Me.PointToScreen(New Point(e.X, e.Y)))
            End If
        ElseIf clkeddevname = "onedrive4" Or clkeddevname = "onedrive7" Or clkeddevname = "onedrive9" Or _
            clkeddevname = "onedrive12" Or clkeddevname = "onedrive14" Or clkeddevname = "onedrive17" Then ' close
            ' These panels close the form without saving any answer.
            Thread.Sleep(2000)
            Me.Close()
        ElseIf clkeddevname = "onedrive15" Then
            ' Enabled, click on stop sync option
            update_anstable(strselfilename)
            Thread.Sleep(2000)
            Me.Close()
        ElseIf clkeddevname = "onedrive16" Then
            ' click on start sync option
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        End If
    End Sub

    ''' <summary>
    ''' Handles the disk management steps: closing panels, the right-click menu on the drive, and
    ''' saving the new volume label as the answer.
    ''' </summary>
    Private Sub checkfor_clkeddevname_diskmgmt(clkeddevname As String, e As MouseEventArgs)
        If clkeddevname = "diskmanage3" Or clkeddevname = "diskmanage4" Or clkeddevname = "diskmanage6" Or _
        clkeddevname = "diskmanage8" Or clkeddevname = "diskmanage9" Then ' close
            ' Closes without saving an answer.
            Thread.Sleep(2000)
            Me.Close()
        ElseIf clkeddevname = "diskmanage5" Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                popupmenu4.Show(Me.PointToScreen(New Point(e.X, e.Y)))
            End If

        ElseIf clkeddevname = "diskmanage7" Then
            'shortcut menu will be displayed while right click on D drive,
            'then there will be a change volume label, click on  change volume label

            If txtnewvlume.Text = "" Then
                ' A blank label keeps the form open so the user can retry.
                MsgBox("Please enter the Volume label")
            Else
                ' Replaces strselfilename outright, so the saved answer is only the volume label.
                strselfilename = txtnewvlume.Text
                update_anstable(strselfilename)
                Thread.Sleep(2000)
                txtnewvlume.Visible = False
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles the Teams sign-in, create-team and join-team steps, appending the password, team
    ''' name or "join" to strselfilename and saving it at the final steps.
    ''' </summary>
    Private Sub checkfor_clkeddevname_mtcreateteam(clkeddevname As String)
        If clkeddevname = "mtcreateteam3" Or clkeddevname = "mtcreateteam6" Or _
            clkeddevname = "mtcreateteam8" Or clkeddevname = "mtcreateteam10" Or clkeddevname = "mtcreateteam12" Or _
            clkeddevname = "mtcreateteam14" Or clkeddevname = "mtcreateteam17" Then ' close
            Thread.Sleep(2000)
            Me.Close()
        ElseIf clkeddevname = "mtcreateteam5" Then
            'sign in - enabled; fill the textbox and then click on sign in button 'form will re-structure
            If txtpassword.Text = "" Then
                MsgBox("Enter the password")
                Exit Sub
            ElseIf txtpassword.Text = "Password" Then
                MsgBox("Enter the password")
                Exit Sub
            Else
                ' Appends to whatever strselfilename already holds, since this routine does not
                ' reset it.
                strselfilename = strselfilename & "#" & txtpassword.Text
                txtpassword.Visible = False
            End If
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "mtcreateteam7" Or clkeddevname = "mtcreateteam9" Or clkeddevname = "mtcreateteam11" Then '' for img as such
            'enabled - click on sign in button and check for 2 factor authentication and press
            'close to be displayed and then click on close button to verify
            ' click on 'no thanks'  on the form which would appear after successful sign in
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "mtcreateteam13" Then
            'image structure on 2fector auten
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            ' Runs after the new rows are loaded so that the placed controls match the new screen.
            fetch_coordinatesfor_mtcreateteam()
        ElseIf clkeddevname = "mtcreateteam16" Then
            'fill team name (in) and then join 
            'join - image now with structure

            If txtsearch.Text = "" Then
                MsgBox("Enter team name")
                txtsearch.Focus()
                Exit Sub
            Else
                ' The team name is kept separately in strteamname as well as being appended to the
                ' answer.
                strteamname = txtsearch.Text
                strselfilename = strselfilename & "#" & txtsearch.Text
                txtsearch.Visible = False
            End If
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            fetch_coordinatesfor_mtcreateteam1()
        ElseIf clkeddevname = "mtcreateteam18" Then
            ' Saves the answer and hides both team labels before closing.
            update_anstable(strselfilename)
            Thread.Sleep(2000)
            lblteam1.Visible = False
            lblteam2.Visible = False
            Me.Close()
        ElseIf clkeddevname = "mtjointeam1" Then
            'teams screen with search bar - fill in search bar with team name

            'something  happens and disable joinor requestto join button appears - self file
            'img structure to be displayed and close
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "mtjointeam2" Or clkeddevname = "mtjointeam4" Or clkeddevname = "mtjointeam6" Then
            'close

            Thread.Sleep(2000)
            Me.Close()
        ElseIf clkeddevname = "mtjointeam3" Then
            'click on join or request to join button - then img structure should be displayed
            'for the func just pass no reason in self file
            strselfilename = strselfilename & "#" & "join"
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "mtjointeam5" Then
            ' Saves the accumulated answer, hides the team labels and closes, like mtcreateteam18.
            update_anstable(strselfilename)
            Thread.Sleep(2000)
            lblteam1.Visible = False
            lblteam2.Visible = False
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Handles the location and camera access steps, reusing one overlay panel with a different
    ''' caption and position for each.
    ''' </summary>
    Private Sub checkfor_clkeddevname_locationservice(clkeddevname As String)
        If clkeddevname = "locserv3" Or clkeddevname = "locserv5" Or clkeddevname = "locserv8" Or _
             clkeddevname = "camacc2" Or clkeddevname = "camacc5" Then
            ' These panels close the form without saving any answer.
            Thread.Sleep(2000)
            Me.Close()
        ElseIf clkeddevname = "locserv1" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "locserv2" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "locserv4" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            fetch_coordinatesfor_locationservice()
        ElseIf clkeddevname = "locserv6" Then
            ' Shows the overlay at a fixed position without advancing the step.
            panellocationservice.Visible = True
            panellocationservice.Top = 347
            panellocationservice.Left = 416
            lbllocserv1.Text = "Location access for this device"

            ' The picture is disabled when either of these flags is set, which blocks further
            ' clicks on it.
            If gblnResOpen = True Or gblnrevbutclk = True Then
                piclocserv.Enabled = False
            End If
        ElseIf clkeddevname = "camacc3" Then
            ' Reuses the same panel at a different position with the camera caption, without the
            ' enable check used for locserv6.
            panellocationservice.Visible = True
            panellocationservice.Top = 284
            panellocationservice.Left = 431
            lbllocserv1.Text = "Camera access for this device"
        ElseIf clkeddevname = "camacc1" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            fetch_coordinatesfor_cameraservice()
        ElseIf clkeddevname = "camacc6" Or clkeddevname = "locserv9" Then
            ' Hides the overlay for both the location and camera flows.
            panellocationservice.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Handles the graphics card update steps: closing panels, the right-click menu, marking the
    ''' update, and saving the answer.
    ''' </summary>
    Private Sub checkfor_clkeddevname_ugraphiccard(clkeddevname As String, e As MouseEventArgs)
        If clkeddevname = "ugraphic3" Or clkeddevname = "ugraphic4" Or clkeddevname = "ugraphic6" Or _
            clkeddevname = "ugraphic8" Or clkeddevname = "ugraphic9" Or clkeddevname = "ugraphic10" Then
            Thread.Sleep(2000)
            Me.Close()
        ElseIf clkeddevname = "ugraphic5" Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                popupmenu5.Show(Me.PointToScreen(New Point(e.X, e.Y)))
            End If
        ElseIf clkeddevname = "ugraphic7" Then
            ' Replaces the answer with the fixed text "updated" and advances without the
            ' two-second pause the other steps use.
            strselfilename = "updated"
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "ugraphic11" Then
            ' Saves whatever strselfilename holds, normally "updated" from the ugraphic7 step,
            ' then closes.
            update_anstable(strselfilename)
            Thread.Sleep(2000)
            Me.Close()
        End If
    End Sub

End Class
