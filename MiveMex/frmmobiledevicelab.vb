' Runs a step-by-step phone simulation in which the user clicks hotspots on a device picture to
' join a Wi-Fi network or set up an email account. The integer step intsublabind selects an export
' file through tbl_sim1_expfilepath. fetchimage reloads that file's coordinate records into
' netdgm_devcoord, and procto_loadimage shows the screen picture named there; every hotspot and
' control position is then read back from the same table by device name. A click is hit-tested
' against the Panel rows, and the device name that was hit decides the next step, so each screen
' change calls fetch_formsize, fetchimage and procto_loadimage in that order. Typed entries are
' checked against the correct answer in tbl_sim1quesans, and the user's answer is written back
' there unless gblnResOpen or gblnrevbutclk is set; in that case saved answers are still
' prefilled, but the inputs become read-only.
Imports System.Data.OleDb
Imports System.IO
Imports System.Threading

Public Class frmmobiledevicelab
    ''' <summary>
    ''' Current screen step, set to 1 on load and passed as subqid to fetch_expfilename. Every
    ''' increment or decrement is followed by fetchimage and procto_loadimage so that the
    ''' coordinates and picture match the new step.
    ''' </summary>
    Dim intsublabind As Integer
    ''' <summary>
    ''' User's answer as saved in column 4 of tbl_sim1quesans, or empty when there is none. For
    ''' email labs it holds email#password#username, and for the Wi-Fi lab the password alone. When
    ''' it is empty, the Wi-Fi box shows the grey placeholder.
    ''' </summary>
    Dim struserans As String
    ''' <summary>
    ''' Masking mode reapplied by the TextChanged handlers: "p" shows the text in clear and "np"
    ''' masks it with '*'. Home and Back reset it to "np".
    ''' </summary>
    Dim strshpass As String = ""
    ''' <summary>
    ''' Application folder; both the export files and the screen pictures are resolved relative to
    ''' it.
    ''' </summary>
    Dim strlocpath As String
    ''' <summary>
    ''' This field, strusername and strpassword hold the values accepted at successive email steps.
    ''' At conmailserv23 they are joined with '#' into the answer that is saved.
    ''' </summary>
    Dim stremailid As String
    Dim strusername As String
    Dim strpassword As String

    ''' <summary>
    ''' Clears the global gblnsim3clk flag only when the close reason is UserClosing; other reasons,
    ''' such as a Windows shutdown, leave it unchanged.
    ''' </summary>
    Private Sub frmmobiledevicelab_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            gblnsim3clk = False
        End If
    End Sub
    ''' <summary>
    ''' Compares the correct answer (column 3) with the saved user answer (column 4) of the first
    ''' row for gintqid and calls one of two updaters, both of which have empty bodies. The local
    ''' struserans hides the form field, so the field is not changed here. When no row exists, both
    ''' strings stay empty and compare equal, so update_labanswerstable is chosen.
    ''' </summary>
    Private Sub check_ansfor_controlpanellabs()
        Dim cmdfetchans As OleDbCommand
        Dim drfetchans As OleDbDataReader
        Dim strcorans As String = ""
        Dim struserans As String = ""

        cmdfetchans = New OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid, con)
        drfetchans = cmdfetchans.ExecuteReader
        If drfetchans.HasRows Then
            drfetchans.Read()
            strcorans = drfetchans(3)
            struserans = drfetchans(4)
        End If
        drfetchans.Close()

        If strcorans = struserans Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
    End Sub
    Private Sub update_labanswerstable()
        'no need to update all the ques answers if user has selected all the answers correctly
    End Sub
    Private Sub update_labanswerstable_notcompleted()
        'no need to update answer if user has not selected all the ques correctly
        'still ans selection is in progress. so no need to update ans tbl.
    End Sub
    Private Function fetch_profindex()
    End Function

    ''' <summary>
    ''' Every optional input is hidden first, so only the controls that a later step turns on are
    ''' shown. intsublabind must be 1 before fetchimage, because fetch_expfilename uses it to pick
    ''' the first screen's file. fetchimage must run before procto_loadimage, which reads the
    ''' picture name from the rows that fetchimage writes.
    ''' </summary>
    Private Sub frmmobiledevicelab_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        strlocpath = My.Application.Info.DirectoryPath
        struserans = ""
        strshpass = "np"
        txtwifipass.Visible = False
        butconnect.Visible = False
        butcancel.Visible = False
        txtemailadd.Visible = False
        txtpasswd.Visible = False
        lbltime.Visible = False
        lbldate.Visible = False
        lblemail.Visible = False
        lblusername.Visible = False
        lblusername.Text = ""
        lblpassword.Visible = False
        chkshowpass.Visible = False
        lbldefsettings.Visible = False
        Me.TopMost = True
        intsublabind = 1
        Call fetch_formsize()
        Call fetchimage()
        Call procto_loadimage()
        Call fetch_ansfromfile_forcplabs()
        Call procto_loaddatetime()
    End Sub
    ''' <summary>
    ''' The date is written once at load and is not refreshed. Only the time label is updated, by
    ''' Timer1 once a second.
    ''' </summary>
    Private Sub procto_loaddatetime()
        lbltime.Visible = True
        lbldate.Visible = True
        lbldate.Text = DateTime.Now.ToString("dddd, MMMM dd, yyyy")
        Timer1.Enabled = True
        Timer1.Interval = 1000
        lbltime.BorderStyle = BorderStyle.None
        lbldate.BorderStyle = BorderStyle.None
    End Sub
    ''' <summary>
    ''' Takes column 7 of the first row returned from netdgm_devcoord as a picture file name and
    ''' loads it from the application folder into picmobdev. Because fetchimage rewrites the table
    ''' for each step, this picks up the current step's picture, so it has to be called after
    ''' fetchimage.
    ''' </summary>
    Private Sub procto_loadimage()
        Dim cmdfetchimage As OleDbCommand
        Dim drfetchimage As OleDbDataReader
        Dim strdevname As String = ""
        cmdfetchimage = New OleDbCommand("select * from netdgm_devcoord", con)
        drfetchimage = cmdfetchimage.ExecuteReader
        If drfetchimage.HasRows Then
            drfetchimage.Read()
            strdevname = drfetchimage(7)
        End If
        drfetchimage.Close()
        picmobdev.Load(IO.Path.Combine(strlocpath, strdevname))
    End Sub
    ''' <summary>
    ''' Called on every step change, so each screen is shown at the same fixed window size.
    ''' </summary>
    Private Sub fetch_formsize()
        Me.Size = New Size(452, 723)
    End Sub
    Private Sub fetch_labelcoordinates()
        'this sub is not used

        Dim cmdfectlblcordinates As OleDbCommand
        Dim drfetchlblcoordinates As OleDbDataReader
        Dim bottomval, leftval, heightval, widthval As Single

        cmdfectlblcordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='conmailserv2'", con)
        drfetchlblcoordinates = cmdfectlblcordinates.ExecuteReader
        If drfetchlblcoordinates.HasRows Then
            drfetchlblcoordinates.Read()
            leftval = drfetchlblcoordinates("CtlLeft")
            bottomval = drfetchlblcoordinates("CtlTop")
            heightval = drfetchlblcoordinates("CtlHeight")
            widthval = drfetchlblcoordinates("CtlWidth")
        End If

        drfetchlblcoordinates.Close()

        lbltime.Left = leftval
        lbltime.Top = bottomval

        cmdfectlblcordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='conmailserv3'", con)
        drfetchlblcoordinates = cmdfectlblcordinates.ExecuteReader
        If drfetchlblcoordinates.HasRows Then
            drfetchlblcoordinates.Read()
            leftval = drfetchlblcoordinates("CtlLeft")
            bottomval = drfetchlblcoordinates("CtlTop")
            heightval = drfetchlblcoordinates("CtlHeight")
            widthval = drfetchlblcoordinates("CtlWidth")
        End If

        drfetchlblcoordinates.Close()

        lbldate.Left = leftval
        lbldate.Top = bottomval

    End Sub
    ''' <summary>
    ''' Replaces the contents of netdgm_devcoord with the coordinate records in the current step's
    ''' export file. Lines are skipped up to the "&lt;img_coordinates&gt;" marker. After the marker,
    ''' each non-empty line holds one field value in the table's column order, and a line beginning
    ''' with "EOR" ends a record. A blank line or the end of the file stops reading. When the file
    ''' does not exist, the table keeps the previous step's rows.
    ''' </summary>
    Private Sub fetchimage()
        Dim strsql As String = ""
        Dim strinsrtsql As String = ""
        Dim intcnt As Integer
        Dim strarrfieldtype() As String
        Dim intrcnt As Integer
        Dim strflddatatype As String
        Dim cmdfetchcoordinates As OleDbCommand
        Dim drfetchcoordinates As OleDbDataReader
        Dim strrecord As String
        Dim strfilname As String = fetch_expfilename()
        Dim strfilepath As String = strlocpath & "\" & strfilname
        Dim fsexcepfile As FileStream
        Dim objsr As StreamReader

        If File.Exists(strfilepath) Then
            fsexcepfile = New FileStream(strfilepath, FileMode.Open, FileAccess.Read)

            objsr = New StreamReader(fsexcepfile)
            While objsr.Peek <> -1
                strrecord = objsr.ReadLine()
                strrecord = Trim(strrecord)
                ' Everything before the marker line is ignored. If the marker never appears, this
                ' loop consumes the whole file; the table below is still emptied, and no rows are
                ' inserted.
                If strrecord = "<img_coordinates>" Then

                    Exit While
                End If
            End While
            ' The reader is opened only to learn the column names and .NET types of
            ' netdgm_devcoord; its row values are not used.
            cmdfetchcoordinates = New OleDbCommand("select * from netdgm_devcoord", con)
            cmdfetchcoordinates.ExecuteNonQuery()
            drfetchcoordinates = cmdfetchcoordinates.ExecuteReader
            drfetchcoordinates.Read()
            ReDim strarrfieldtype(drfetchcoordinates.FieldCount - 1)

            ' Builds the column list, for example "x,y,z," trimmed to "x,y,z" for three columns.
            ' It also records each column's type name, so configstr can format the value at the
            ' same position.
            For intcnt = 0 To drfetchcoordinates.FieldCount - 1
                strsql = strsql & drfetchcoordinates.GetName(intcnt) & ","
                strarrfieldtype(intcnt) = drfetchcoordinates.GetFieldType(intcnt).ToString
            Next
            strsql = Microsoft.VisualBasic.Left(strsql, Len(strsql) - 1)
            drfetchcoordinates.Close()

            intrcnt = 0
            ' All rows are removed before the insert loop, so the table ends up holding only this
            ' file's records.
            Dim cmddelete As OleDbCommand = New OleDbCommand("delete * from netdgm_devcoord", con)
            cmddelete.ExecuteNonQuery()
            While objsr.Peek <> -1
                strrecord = objsr.ReadLine()
                strrecord = Trim(strrecord)
                If strrecord = "" Then
                    Exit While

                End If
                If InStr(strrecord, "EOR") = 1 Then
                    strinsrtsql = Microsoft.VisualBasic.Left(strinsrtsql, Len(strinsrtsql) - 1)
                    Dim cmdinsert As OleDbCommand = New OleDbCommand("insert into netdgm_devcoord(" & strsql & ") values(" & strinsrtsql & ")", con)
                    cmdinsert.ExecuteNonQuery()
                    strinsrtsql = ""
                    intrcnt = 0
                Else
                    ' intrcnt picks the type of the column that this line belongs to, so the file
                    ' must give exactly one line per column before each EOR.
                    strflddatatype = configstr(strrecord, strarrfieldtype(intrcnt))
                    strinsrtsql = strinsrtsql & strflddatatype & ","
                    intrcnt = intrcnt + 1
                End If
            End While
            objsr.Close()
        End If
    End Sub
    ''' <summary>
    ''' Looks up the export file name (column 3) for this question, subquestion type 'mapp' and the
    ''' current step. When no row matches, it returns an empty string; strfilepath then ends in a
    ''' backslash, File.Exists is false, and fetchimage changes nothing.
    ''' </summary>
    Private Function fetch_expfilename() As String
        Dim cmdfetchfilename As OleDbCommand
        Dim drfetchfilename As OleDbDataReader
        Dim strfilname As String = ""
        cmdfetchfilename = New OleDbCommand("select * from tbl_sim1_expfilepath where subqtype='mapp' and qid=" & gintqid & " and subqid=" & intsublabind, con)
        drfetchfilename = cmdfetchfilename.ExecuteReader
        If drfetchfilename.HasRows Then
            drfetchfilename.Read()
            strfilname = drfetchfilename(3)
        End If
        drfetchfilename.Close()
        fetch_expfilename = strfilname
    End Function
    ''' <summary>
    ''' Hit-tests the click against every Panel row of the current step and takes the device name
    ''' (column 6) of the first rectangle that contains the point, edges included. For example, a
    ''' row with CtlLeft 10, CtlWidth 50, CtlTop 100 and CtlHeight 20 covers x 10 to 60 and y 100 to
    ''' 120, so a click at (35, 110) selects it.
    ''' </summary>
    Private Sub picmobdev_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picmobdev.MouseDown

        Dim cmdcoordinatesoflabel As OleDbCommand
        Dim drcoordinates As OleDbDataReader
        Dim leftval, bottomval, heightval, widthval, xval, yval As Single
        Dim strdevname As String = ""
        xval = e.X
        yval = e.Y

        cmdcoordinatesoflabel = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'", con)
        drcoordinates = cmdcoordinatesoflabel.ExecuteReader
        While drcoordinates.Read
            leftval = drcoordinates("CtlLeft")
            bottomval = drcoordinates("CtlTop")
            heightval = drcoordinates("CtlHeight")
            widthval = drcoordinates("CtlWidth")

            If (xval >= leftval And xval <= leftval + widthval) And (yval >= bottomval And yval <= bottomval + heightval) Then
                strdevname = drcoordinates(6)
                Exit While
            End If
        End While
        drcoordinates.Close()

        If strdevname <> "" Then
            ' Wi-Fi screens 1 and 2 only advance. Thread.Sleep blocks the form for two seconds
            ' before the next step's coordinates and picture are loaded.
            If strdevname = "wifinet1" Then
                Thread.Sleep(2000)
                intsublabind = intsublabind + 1
                Call fetch_formsize()
                Call fetchimage()
                Call procto_loadimage()
            ElseIf strdevname = "wifinet2" Then
                Thread.Sleep(2000)
                intsublabind = intsublabind + 1
                Call fetch_formsize()
                Call fetchimage()
                Call procto_loadimage()

            ElseIf strdevname = "wifinet3" Then
                Thread.Sleep(2000)
                intsublabind = intsublabind + 1
                Call fetch_formsize()
                Call fetchimage()
                Call procto_loadimage()
                txtwifipass.Visible = True
                butcancel.Visible = True
                butconnect.Visible = True
                Call fetch_textbox_coordinates()
                Call fetch_butconnect_coordinates()
                Call fetch_butcancel_coordinates()
                ' With no saved answer, the box shows a grey "Password" placeholder and Connect
                ' stays disabled. PasswordChar is cleared after Text is set, because setting Text
                ' fires TextChanged, which masks the box while strshpass is "np". In the reverse
                ' order, the placeholder would appear as asterisks.
                If struserans = "" Then
                    txtwifipass.Text = "Password"
                    txtwifipass.ForeColor = Color.FromKnownColor(KnownColor.ControlDark)
                    txtwifipass.PasswordChar = Chr(0)
                    butconnect.Enabled = False
                End If

            ElseIf strdevname = "wifinet7" Then
                If txtwifipass.Text <> "" And txtwifipass.Text <> "Password" Then
                    If txtwifipass.PasswordChar = "*" Then
                        txtwifipass.PasswordChar = Chr(0)
                        strshpass = "p"

                    ElseIf txtwifipass.PasswordChar = Chr(0) Then
                        txtwifipass.PasswordChar = "*"
                        strshpass = "np"
                    End If

                End If
            End If

            ' Every hit name is passed on, including the wifinet names; those match no branch
            ' there and have no further effect.
            Call checkfor_clkeddevname_connectingmailserver(strdevname)

        End If


    End Sub

    ''' <summary>
    ''' Advances the email-account walkthrough according to the hotspot that was clicked, with each
    ''' step keyed by a conmailserv device name. Names not listed fall through with no effect. The
    ''' email, password and username checks run only when neither gblnResOpen nor gblnrevbutclk is
    ''' set; otherwise the user can step through with whatever the boxes hold.
    ''' </summary>
    Private Sub checkfor_clkeddevname_connectingmailserver(ByVal clkeddevname As String)
        Dim strans As String = ""

        If clkeddevname = "conmailserv1" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()

        ElseIf clkeddevname = "conmailserv2" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
        ElseIf clkeddevname = "conmailserv3" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
        ElseIf clkeddevname = "conmailserv4" Then
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
            txtemailadd.Visible = True
            Call fetch_txtemail_coordinates()
            Call fetch_ans_selected_emailaccount()


        ElseIf clkeddevname = "conmailserv6" Then
            Thread.Sleep(2000)
            strans = functoret_corans()
            If strans <> "" And strans <> "NA" Then
                Dim strsplitans() As String = Split(strans, "#")
                If UBound(strsplitans) > 0 Then
                    strans = strsplitans(0)
                End If
                strans = Trim(strans)
            End If

            ' An empty box, or any text other than the expected email, shows a message and keeps
            ' the user on this screen.
            If Not gblnResOpen And Not gblnrevbutclk Then
                If txtemailadd.Text = "" Then
                    MsgBox("Please enter the Email address")
                    txtemailadd.Focus()
                    Exit Sub
                End If
                If txtemailadd.Text <> strans Then
                    MsgBox("Please check your email id")
                    txtemailadd.Focus()
                    Exit Sub
                End If
            End If
            ' Two screens are shown in turn: first the accepted email on the conmailserv7 hotspot,
            ' then, after a two-second pause, the password box on conmailserv9, prefilled from any
            ' saved answer.
            stremailid = txtemailadd.Text

            intsublabind = intsublabind + 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
            txtemailadd.Visible = False
            lblemail.Visible = True
            Call fetch_coordinatestodisplayemailid("conmailserv7")
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
            txtpasswd.Visible = True
            Call fetch_txtpasswd_coordinates()
            Call fetch_ans_selected_emailaccount()
        ElseIf clkeddevname = "conmailserv11" Then
            If Not gblnResOpen And Not gblnrevbutclk Then
                ' The "Enter Password" text counts as an empty entry. The password is then
                ' compared with a fixed literal in this code, not with the answer table.
                If txtpasswd.Text = "Enter Password" Then
                    MsgBox("Please enter the password")
                    txtpasswd.Focus()
                    Exit Sub
                End If
                If txtpasswd.Text <> "cert@123" Then
                    MsgBox("Please enter the correct password")
                    txtpasswd.Focus()
                    Exit Sub
                End If
            End If

            strpassword = txtpasswd.Text
            intsublabind = intsublabind + 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
            lblemail.Visible = True
            lblpassword.Visible = False
            lblusername.Visible = True
            txtpasswd.Visible = True
            Call fetch_coordinatestodisplayemailid("conmailserv12")
            Call fetch_coordinatestodisplaypassword("conmailserv13")
            Call fetch_coordinatestodisplayusername("conmailserv14")

        ElseIf clkeddevname = "conmailserv15" Then
            lblpassword.Visible = False
            lblusername.Visible = False
            lblemail.Visible = False
            intsublabind = intsublabind + 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
            Thread.Sleep(2000)
            intsublabind = intsublabind + 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
            lblemail.Visible = True
            lblpassword.Visible = False
            lblusername.Visible = True
            txtpasswd.Visible = True
            Call fetch_coordinatestodisplayemailid("conmailserv16")
            Call fetch_coordinatestodisplaypassword("conmailserv17")
            Call fetch_coordinatestodisplayusername("conmailserv18")
        ElseIf clkeddevname = "conmailserv19" Then
            lblemail.Visible = False
            lblpassword.Visible = False
            lblusername.Visible = False
            txtpasswd.Visible = False
            intsublabind = intsublabind + 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
        ElseIf clkeddevname = "conmailserv20" Then
            lblemail.Visible = False
            lblpassword.Visible = False
            lblusername.Visible = False
            txtpasswd.Visible = False
            intsublabind = intsublabind + 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
            lblemail.Visible = True
            Call fetch_coordinatestodisplayemailid("conmailserv21")
            txtusername.Visible = True
            Call fetch_coordinatesfor_username("conmailserv22")
            Call fetch_ans_selected_emailaccount()
        ElseIf clkeddevname = "conmailserv23" Then
            If Not gblnrevbutclk And Not gblnResOpen Then
                If txtusername.Text = "" Then
                    MsgBox("Please enter the username")
                    txtusername.Focus()
                    Exit Sub
                End If
                If txtusername.Text <> "test" Then
                    MsgBox("Enter correct username")
                    txtusername.Focus()
                    Exit Sub
                End If
            End If
            strusername = txtusername.Text
            lblemail.Visible = False
            lblpassword.Visible = False
            lblusername.Visible = False
            txtpasswd.Visible = False
            txtusername.Visible = False
            intsublabind = intsublabind + 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
            lblemail.Visible = True
            ' The order email#password#username is the one that fetch_ans_selected_emailaccount
            ' expects when it splits the saved answer.
            strans = stremailid & "#" & strpassword & "#" & strusername
            If Not gblnResOpen And Not gblnrevbutclk Then
                Call update_anstable(strans)
            End If
            Call fetch_coordinatestodisplayemailid("conmailserv24")
            Thread.Sleep(2000)
            If Not gblnResOpen And Not gblnrevbutclk Then
                MsgBox("connecting smart phone to email server Is done")
            End If
            Me.Close()
        ElseIf clkeddevname = "conmailserv10" Then
            ' Toggles the mask on txtpasswd in the same way as the wifinet7 handling and records
            ' the mode in strshpass for txtpasswd_TextChanged.
            If txtpasswd.Text <> "" Then

                If txtpasswd.PasswordChar = "*" Then
                    txtpasswd.PasswordChar = Chr(0)
                    strshpass = "p"

                ElseIf txtpasswd.PasswordChar = Chr(0) Then
                    txtpasswd.PasswordChar = "*"
                    strshpass = "np"
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Places the email, username and password labels on the conmailserv10, 11 and 12 hotspots and
    ''' fills them from struserans. struserans must hold at least email#password and contain an '@';
    ''' otherwise arrstr(1) or Mid with length -1 fails.
    ''' </summary>
    Private Sub procto_loadcontrols_coordinates()

        lblemail.Visible = True
        lblusername.Visible = True
        lblpassword.Visible = True

        Dim cmdfectlblcordinates As OleDbCommand
        Dim drfetchlblcoordinates As OleDbDataReader
        Dim bottomval, leftval, heightval, widthval As Single

        cmdfectlblcordinates = New OleDbCommand("Select * from netdgm_devcoord where CtlType='Panel' and devname='conmailserv10'", con)
        drfetchlblcoordinates = cmdfectlblcordinates.ExecuteReader
        If drfetchlblcoordinates.HasRows Then
            drfetchlblcoordinates.Read()
            leftval = drfetchlblcoordinates("CtlLeft")
            bottomval = drfetchlblcoordinates("CtlTop")
            heightval = drfetchlblcoordinates("CtlHeight")
            widthval = drfetchlblcoordinates("CtlWidth")
        End If

        drfetchlblcoordinates.Close()

        lblemail.Left = leftval
        lblemail.Top = bottomval


        cmdfectlblcordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='conmailserv11'", con)
        drfetchlblcoordinates = cmdfectlblcordinates.ExecuteReader
        If drfetchlblcoordinates.HasRows Then
            drfetchlblcoordinates.Read()
            leftval = drfetchlblcoordinates("CtlLeft")
            bottomval = drfetchlblcoordinates("CtlTop")
            heightval = drfetchlblcoordinates("CtlHeight")
            widthval = drfetchlblcoordinates("CtlWidth")
        End If
        drfetchlblcoordinates.Close()
        lblusername.Left = leftval
        lblusername.Top = bottomval

        cmdfectlblcordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='conmailserv12'", con)
        drfetchlblcoordinates = cmdfectlblcordinates.ExecuteReader
        If drfetchlblcoordinates.HasRows Then
            drfetchlblcoordinates.Read()
            leftval = drfetchlblcoordinates("CtlLeft")
            bottomval = drfetchlblcoordinates("CtlTop")
            heightval = drfetchlblcoordinates("CtlHeight")
            widthval = drfetchlblcoordinates("CtlWidth")
        End If

        drfetchlblcoordinates.Close()
        lblpassword.Left = leftval
        lblpassword.Top = bottomval
        Dim arrstr() As String = Split(struserans, "#")
        lblemail.Text = arrstr(0)
        lblpassword.Text = arrstr(1)
        lblpassword.PasswordChar = "*"
        Dim intval As Integer = InStr(struserans, "@")
        lblusername.Text = Mid(struserans, 1, intval - 1)

    End Sub
    ''' <summary>
    ''' Moves the email box to the top-left corner of the conmailserv5 hotspot. As in the other
    ''' coordinate helpers, a missing row leaves left and top at 0, so the control goes to position
    ''' (0, 0) of its container.
    ''' </summary>
    Private Sub fetch_txtemail_coordinates()
        Dim bottomval, leftval, heightval, widthval As Single

        Dim cmdcoordinates As OleDbCommand
        Dim drcoordinates As OleDbDataReader

        cmdcoordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='conmailserv5'", con)
        drcoordinates = cmdcoordinates.ExecuteReader
        If drcoordinates.HasRows Then
            drcoordinates.Read()
            leftval = drcoordinates("CtlLeft")
            bottomval = drcoordinates("CtlTop")
            heightval = drcoordinates("CtlHeight")
            widthval = drcoordinates("CtlWidth")

        End If
        drcoordinates.Close()

        txtemailadd.Left = leftval
        txtemailadd.Top = bottomval
    End Sub
    ''' <summary>
    ''' Places lblemail on the given hotspot and shows the accepted email. OleDb binds the ?
    ''' placeholder by position, so the parameter name is only a label.
    ''' </summary>
    Private Sub fetch_coordinatestodisplayemailid(ByVal strdev As String)

        Dim bottomval, leftval, heightval, widthval As Single

        Dim cmdcoordinates As OleDbCommand
        Dim drcoordinates As OleDbDataReader

        cmdcoordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname=?", con)
        cmdcoordinates.Parameters.AddWithValue("@devname", strdev)
        drcoordinates = cmdcoordinates.ExecuteReader
        If drcoordinates.HasRows Then
            drcoordinates.Read()
            leftval = drcoordinates("CtlLeft")
            bottomval = drcoordinates("CtlTop")
            heightval = drcoordinates("CtlHeight")
            widthval = drcoordinates("CtlWidth")
        End If
        drcoordinates.Close()
        lblemail.Left = leftval
        lblemail.Top = bottomval
        lblemail.Text = stremailid

    End Sub
    ''' <summary>
    ''' Moves txtusername onto the given hotspot and leaves its text unchanged.
    ''' </summary>
    Private Sub fetch_coordinatesfor_username(ByVal strdev As String)

        Dim bottomval, leftval, heightval, widthval As Single

        Dim cmdcoordinates As OleDbCommand
        Dim drcoordinates As OleDbDataReader

        cmdcoordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname=?", con)
        cmdcoordinates.Parameters.AddWithValue("@devname", strdev)
        drcoordinates = cmdcoordinates.ExecuteReader
        If drcoordinates.HasRows Then
            drcoordinates.Read()
            leftval = drcoordinates("CtlLeft")
            bottomval = drcoordinates("CtlTop")
            heightval = drcoordinates("CtlHeight")
            widthval = drcoordinates("CtlWidth")
        End If
        drcoordinates.Close()
        txtusername.Left = leftval
        txtusername.Top = bottomval

    End Sub
    ''' <summary>
    ''' Uses txtpasswd to display the accepted password on the given hotspot, read-only and with a
    ''' normal window background. fetch_txtpasswd_coordinates makes it editable again when the box
    ''' is next used for entry.
    ''' </summary>
    Private Sub fetch_coordinatestodisplaypassword(ByVal strdev As String)

        Dim bottomval, leftval, heightval, widthval As Single

        Dim cmdcoordinates As OleDbCommand
        Dim drcoordinates As OleDbDataReader

        cmdcoordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname=?", con)
        cmdcoordinates.Parameters.AddWithValue("@devname", strdev)
        drcoordinates = cmdcoordinates.ExecuteReader
        If drcoordinates.HasRows Then
            drcoordinates.Read()
            leftval = drcoordinates("CtlLeft")
            bottomval = drcoordinates("CtlTop")
            heightval = drcoordinates("CtlHeight")
            widthval = drcoordinates("CtlWidth")
        End If
        drcoordinates.Close()
        txtpasswd.Left = leftval
        txtpasswd.Top = bottomval
        txtpasswd.Text = strpassword
        txtpasswd.BackColor = Color.FromKnownColor(KnownColor.Window)
        txtpasswd.ReadOnly = True
    End Sub
    ''' <summary>
    ''' Places lblusername and fills it with the second '@'-separated part of stremailid. When
    ''' stremailid is empty, the label keeps its previous text.
    ''' </summary>
    Private Sub fetch_coordinatestodisplayusername(ByVal strdev As String)

        Dim bottomval, leftval, heightval, widthval As Single

        Dim cmdcoordinates As OleDbCommand
        Dim drcoordinates As OleDbDataReader

        cmdcoordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname=?", con)
        cmdcoordinates.Parameters.AddWithValue("@devname", strdev)
        drcoordinates = cmdcoordinates.ExecuteReader
        If drcoordinates.HasRows Then
            drcoordinates.Read()
            leftval = drcoordinates("CtlLeft")
            bottomval = drcoordinates("CtlTop")
            heightval = drcoordinates("CtlHeight")
            widthval = drcoordinates("CtlWidth")
        End If
        drcoordinates.Close()
        lblusername.Left = leftval
        lblusername.Top = bottomval
        If stremailid <> "" Then
            Dim arrstr() As String = Split(stremailid, "@")
            lblusername.Text = arrstr(1)
        End If


    End Sub
    Private Sub fetch_ansfromfile_forcplabs()

    End Sub

    ''' <summary>
    ''' Places txtpasswd on the conmailserv9 hotspot and makes it editable again, because
    ''' fetch_coordinatestodisplaypassword leaves it read-only after a display step.
    ''' </summary>
    Private Sub fetch_txtpasswd_coordinates()
        Dim bottomval, leftval, heightval, widthval As Single

        Dim cmdcoordinates As OleDbCommand
        Dim drcoordinates As OleDbDataReader

        cmdcoordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='conmailserv9'", con)
        drcoordinates = cmdcoordinates.ExecuteReader
        If drcoordinates.HasRows Then
            drcoordinates.Read()
            leftval = drcoordinates("CtlLeft")
            bottomval = drcoordinates("CtlTop")
            heightval = drcoordinates("CtlHeight")
            widthval = drcoordinates("CtlWidth")

        End If
        drcoordinates.Close()

        txtpasswd.Left = leftval
        txtpasswd.Top = bottomval
        txtpasswd.ReadOnly = False


    End Sub
    ''' <summary>
    ''' Puts the default-settings label on the conmailserv6 hotspot. It is called from the Back
    ''' button when step 4 of an email lab is reached.
    ''' </summary>
    Private Sub fetch_lbldefsettings_coordinates()
        Dim bottomval, leftval, heightval, widthval As Single

        Dim cmdcoordinates As OleDbCommand
        Dim drcoordinates As OleDbDataReader

        cmdcoordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='conmailserv6'", con)
        drcoordinates = cmdcoordinates.ExecuteReader
        If drcoordinates.HasRows Then
            drcoordinates.Read()
            leftval = drcoordinates("CtlLeft")
            bottomval = drcoordinates("CtlTop")
            heightval = drcoordinates("CtlHeight")
            widthval = drcoordinates("CtlWidth")

        End If
        drcoordinates.Close()

        lbldefsettings.Left = leftval
        lbldefsettings.Top = bottomval
    End Sub
    ''' <summary>
    ''' Places txtwifipass on the wifinet4 hotspot and then prefills it, so struserans is known
    ''' before MouseDown decides whether to show the placeholder.
    ''' </summary>
    Private Sub fetch_textbox_coordinates()

        Dim bottomval, leftval, heightval, widthval As Single

        Dim cmdcoordinates As OleDbCommand
        Dim drcoordinates As OleDbDataReader
        cmdcoordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='wifinet4'", con)
        drcoordinates = cmdcoordinates.ExecuteReader
        If drcoordinates.HasRows Then
            drcoordinates.Read()
            leftval = drcoordinates("CtlLeft")
            bottomval = drcoordinates("CtlTop")
            heightval = drcoordinates("CtlHeight")
            widthval = drcoordinates("CtlWidth")
        End If
        drcoordinates.Close()

        txtwifipass.Left = leftval
        txtwifipass.Top = bottomval
        Call fetchansselected_fortxtwifi()
    End Sub
    ''' <summary>
    ''' Reads the saved user answer (column 4) of this question's 'mapp' row. A real answer is shown
    ''' in normal text, stored in struserans and enables Connect. An empty or "NA" value clears both
    ''' the box and struserans. When gblnrevbutclk or gblnResOpen is set, the box becomes read-only.
    ''' </summary>
    Private Sub fetchansselected_fortxtwifi()
        Dim stransselwifi As String = ""
        Dim drtxtwifi As OleDbDataReader
        Dim cmdtxtwifi As OleDbCommand

        cmdtxtwifi = New OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='mapp'", con)
        drtxtwifi = cmdtxtwifi.ExecuteReader
        If drtxtwifi.HasRows Then
            drtxtwifi.Read()
            stransselwifi = drtxtwifi(4)
        End If
        drtxtwifi.Close()

        If stransselwifi <> "" And stransselwifi <> "NA" Then
            txtwifipass.Text = stransselwifi
            struserans = stransselwifi
            txtwifipass.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
            If txtwifipass.Text <> "" And txtwifipass.Text <> "Password" Then
                butconnect.Enabled = True
            End If
        Else
            txtwifipass.Text = ""
            struserans = ""

        End If
        If gblnrevbutclk Or gblnResOpen Then
            txtwifipass.ReadOnly = True
        End If
    End Sub
    ''' <summary>
    ''' Moves the Connect button onto the wifinet5 hotspot.
    ''' </summary>
    Private Sub fetch_butconnect_coordinates()
        Dim bottomval, leftval, heightval, widthval As Single

        Dim cmdcoordinates As OleDbCommand
        Dim drcoordinates As OleDbDataReader

        cmdcoordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='wifinet5'", con)
        drcoordinates = cmdcoordinates.ExecuteReader
        If drcoordinates.HasRows Then
            drcoordinates.Read()
            leftval = drcoordinates("CtlLeft")
            bottomval = drcoordinates("CtlTop")
            heightval = drcoordinates("CtlHeight")
            widthval = drcoordinates("CtlWidth")

        End If
        drcoordinates.Close()

        butconnect.Left = leftval
        butconnect.Top = bottomval
    End Sub
    ''' <summary>
    ''' Moves the Cancel button onto the wifinet6 hotspot.
    ''' </summary>
    Private Sub fetch_butcancel_coordinates()
        Dim bottomval, leftval, heightval, widthval As Single

        Dim cmdcoordinates As OleDbCommand
        Dim drcoordinates As OleDbDataReader

        cmdcoordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='wifinet6'", con)
        drcoordinates = cmdcoordinates.ExecuteReader
        If drcoordinates.HasRows Then
            drcoordinates.Read()
            leftval = drcoordinates("CtlLeft")
            bottomval = drcoordinates("CtlTop")
            heightval = drcoordinates("CtlHeight")
            widthval = drcoordinates("CtlWidth")

        End If
        drcoordinates.Close()

        butcancel.Left = leftval
        butcancel.Top = bottomval
    End Sub
    ''' <summary>
    ''' Moves the show-password checkbox onto the wifinet7 hotspot.
    ''' </summary>
    Private Sub fetch_checkboxshowpass_coordinates()
        Dim bottomval, leftval, heightval, widthval As Single

        Dim cmdcoordinates As OleDbCommand
        Dim drcoordinates As OleDbDataReader

        cmdcoordinates = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='wifinet7'", con)
        drcoordinates = cmdcoordinates.ExecuteReader
        If drcoordinates.HasRows Then
            drcoordinates.Read()
            leftval = drcoordinates("CtlLeft")
            bottomval = drcoordinates("CtlTop")
            heightval = drcoordinates("CtlHeight")
            widthval = drcoordinates("CtlWidth")

        End If
        drcoordinates.Close()

        chkshowpass.Left = leftval
        chkshowpass.Top = bottomval
    End Sub
    ''' <summary>
    ''' Shows the hand cursor whenever the pointer is inside any Panel hotspot of the current step,
    ''' using the same inclusive test as MouseDown. Rows that miss reset the cursor to Default until
    ''' a hit sets Hand and ends the loop, so the final cursor depends only on whether some row
    ''' contains the point. The table is queried on every mouse move.
    ''' </summary>
    Private Sub picmobdev_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picmobdev.MouseMove
        Dim cmdcoordinatesoflabel As OleDbCommand
        Dim drcoordinates As OleDbDataReader
        Dim leftval, bottomval, heightval, widthval, xval, yval As Single

        xval = e.X
        yval = e.Y

        cmdcoordinatesoflabel = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'", con)
        drcoordinates = cmdcoordinatesoflabel.ExecuteReader
        While drcoordinates.Read
            leftval = drcoordinates("CtlLeft")
            bottomval = drcoordinates("CtlTop")
            heightval = drcoordinates("CtlHeight")
            widthval = drcoordinates("CtlWidth")

            If (xval >= leftval And xval <= leftval + widthval) And (yval >= bottomval And yval <= bottomval + heightval) Then
                picmobdev.Cursor = Cursors.Hand
                Exit While
            Else
                picmobdev.Cursor = Cursors.Default

            End If
        End While
        drcoordinates.Close()
    End Sub

    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub

    Private Sub txtwifipass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtwifipass.KeyDown
        ' The first key pressed while the placeholder is shown clears it and restores the normal
        ' text colour. KeyDown runs before the character is inserted, so the typed key lands in
        ' the emptied box.
        If txtwifipass.Text = "Password" Then
            txtwifipass.Text = ""
            txtwifipass.ForeColor = Color.FromKnownColor(KnownColor.WindowText)

        End If
    End Sub
    Private Sub txtwifipass_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtwifipass.KeyPress
        ' Turns the mask back on as soon as a character is typed, since the placeholder was left
        ' unmasked; TextChanged then reapplies the strshpass mode.
        txtwifipass.PasswordChar = "*"

    End Sub

    Private Sub txtwifipass_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwifipass.TextChanged
        ' Connect is enabled once the box holds at least eight characters that are not the
        ' placeholder: "abcdefg" leaves it disabled, while "abcdefgh" enables it. It is not
        ' disabled again if the text later gets shorter.
        If txtwifipass.Text <> "" And txtwifipass.Text <> "Password" Then
            If Len(txtwifipass.Text) >= 8 Then
                butconnect.Enabled = True
            End If
        End If
        If strshpass = "p" Then
            txtwifipass.PasswordChar = Chr(0)

        ElseIf strshpass = "np" Then
            txtwifipass.PasswordChar = "*"

        End If
    End Sub

    ''' <summary>
    ''' The whole trimmed correct-answer column is compared here, not split on "#". An empty box
    ''' is compared the same way.
    ''' </summary>
    Private Sub butconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butconnect.Click
        ' The comparison runs whatever gblnResOpen and gblnrevbutclk hold, so a prefilled saved
        ' answer must also match before the form closes. Only the save and the completion message
        ' depend on those flags.
        Dim strcorrectpass As String = functoret_corans()
        strcorrectpass = Trim(strcorrectpass)
        If txtwifipass.Text <> strcorrectpass Then
            MsgBox("Please enter the correct Wi-Fi password")
            txtwifipass.Focus()
            Exit Sub
        End If
        struserans = txtwifipass.Text

        If Not gblnResOpen And Not gblnrevbutclk Then
            Call update_anstable(txtwifipass.Text)
            MsgBox("Lab has been completed")
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes the answer into userans of this question's 'mapp' row. The ? placeholder is bound by
    ''' position, and if no row matches, nothing is written.
    ''' </summary>
    Private Sub update_anstable(ByVal strans As String)
        Dim cmdupdustr As OleDbCommand
        cmdupdustr = New OleDbCommand("update tbl_sim1quesans set userans=? where qid=" & gintqid & " and subqtype='mapp'", con)
        cmdupdustr.Parameters.AddWithValue("@userans", strans)
        cmdupdustr.ExecuteNonQuery()
    End Sub
    Private Sub txtpasswd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpasswd.GotFocus

    End Sub

    Private Sub txtpasswd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpasswd.KeyDown

    End Sub

    Private Sub txtpasswd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpasswd.KeyPress

    End Sub
    Private Sub txtemailadd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtemailadd.KeyDown

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Shows the current time in 24-hour hours and minutes, for example 14:05.
        lbltime.Text = (Now.ToString("HH:mm"))
    End Sub

    ''' <summary>
    ''' Hides every optional input, resets the mask mode and returns to step 1, reloading that
    ''' screen's coordinates and picture. Values already typed into the boxes are kept, only hidden.
    ''' </summary>
    Private Sub buthome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buthome.Click
        strshpass = "np"
        txtemailadd.Visible = False
        txtpasswd.Visible = False
        lblemail.Visible = False
        lblusername.Visible = False
        lblpassword.Visible = False
        butconnect.Visible = False
        butcancel.Visible = False
        lbldefsettings.Visible = False
        txtwifipass.Visible = False
        chkshowpass.Visible = False

        If intsublabind > 0 Then
            intsublabind = 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
        End If
    End Sub

    ''' <summary>
    ''' Steps back one screen and never goes below step 1. Every optional input is hidden first, so
    ''' only what the earlier screen needs is shown again.
    ''' </summary>
    Private Sub butback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butback.Click
        strshpass = "np"
        txtemailadd.Visible = False
        txtpasswd.Visible = False
        lblemail.Visible = False
        lblusername.Visible = False
        lblpassword.Visible = False
        butconnect.Visible = False
        butcancel.Visible = False
        lbldefsettings.Visible = False
        txtwifipass.Visible = False
        chkshowpass.Visible = False

        Dim strsubtype As String = fetch_labsubtype_text()
        If intsublabind > 0 AndAlso intsublabind <> 1 Then
            intsublabind = intsublabind - 1
            Call fetch_formsize()
            Call fetchimage()
            Call procto_loadimage()
            ' On step 4 of a lab whose subqtype1 is "email", the email and password boxes and the
            ' POP3 label are shown again. They are refilled from struserans, which must then hold
            ' at least email#password.
            If intsublabind = 4 And (strsubtype = "email") Then
                txtemailadd.Visible = True
                txtpasswd.Visible = True
                lbldefsettings.Visible = True
                lbldefsettings.Text = "DEFAULT SETTINGS(POP3)"
                Call fetch_txtemail_coordinates()
                Call fetch_txtpasswd_coordinates()
                Call fetch_lbldefsettings_coordinates()
                If struserans <> "" Then
                    Dim strtextvalue() As String = Split(struserans, "#")
                    txtemailadd.Text = strtextvalue(0)
                    txtpasswd.Text = strtextvalue(1)
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns subqtype1 of the first row for this question, or an empty string when there is none;
    ''' butback uses it to pick out email labs.
    ''' </summary>
    Private Function fetch_labsubtype_text() As String
        Dim cmdfetchlabsubtype As OleDbCommand
        Dim drfetchlabsubtype As OleDbDataReader
        Dim stradrressans As String = ""

        cmdfetchlabsubtype = New OleDbCommand("select subqtype1 from tbl_sim1quesans where qid=" & gintqid, con)
        drfetchlabsubtype = cmdfetchlabsubtype.ExecuteReader
        If drfetchlabsubtype.HasRows Then
            drfetchlabsubtype.Read()
            stradrressans = drfetchlabsubtype(0)
        End If
        drfetchlabsubtype.Close()
        fetch_labsubtype_text = stradrressans
    End Function
    ''' <summary>
    ''' Shows the Wi-Fi password in clear while the box is ticked and masks it otherwise. strshpass
    ''' is not changed here, so the next TextChanged reapplies its own mode.
    ''' </summary>
    Private Sub chkshowpass_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkshowpass.CheckStateChanged
        If chkshowpass.Checked = True Then
            txtwifipass.PasswordChar = Chr(0)
        ElseIf chkshowpass.Checked = False Then
            txtwifipass.PasswordChar = "*"
        End If
    End Sub

    Private Sub mnupop3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnupop3.Click
        lbldefsettings.Text = ""
        lbldefsettings.Text = "DEFAULT SETTINGS(POP3)"
    End Sub

    ''' <summary>
    ''' Reapplies the mask mode from strshpass on each change, so text set in code, such as a
    ''' prefilled password, follows the current mode.
    ''' </summary>
    Private Sub txtpasswd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpasswd.TextChanged
        If strshpass = "p" Then
            txtpasswd.PasswordChar = Chr(0)

        ElseIf strshpass = "np" Then
            txtpasswd.PasswordChar = "*"

        End If
    End Sub

    Private Sub fetch_ans_selected_emailaccount()
        Dim strshans As String = ""
        Dim cmdfetchans As OleDbCommand
        Dim drfetchans As OleDbDataReader

        cmdfetchans = New OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='mapp'", con)
        drfetchans = cmdfetchans.ExecuteReader
        If drfetchans.HasRows Then
            drfetchans.Read()
            strshans = drfetchans(4)
        End If
        drfetchans.Close()

        Dim strarr() As String = Split(strshans, "#")
        If UBound(strarr) > 0 Then
            If UBound(strarr) = 2 Then
                txtemailadd.Text = strarr(0)
                txtpasswd.Text = strarr(1)
                txtusername.Text = strarr(2)
                txtemailadd.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
                txtpasswd.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
                txtpasswd.PasswordChar = "*"
                struserans = strshans
            Else
                struserans = ""
            End If
        Else
            struserans = ""
        End If
        If gblnResOpen Or gblnrevbutclk Then
            txtemailadd.ReadOnly = True
            txtpasswd.ReadOnly = True
            txtusername.ReadOnly = True

            txtemailadd.BackColor = Color.FromKnownColor(KnownColor.White)
            txtpasswd.BackColor = Color.FromKnownColor(KnownColor.White)
            txtusername.BackColor = Color.FromKnownColor(KnownColor.White)
        End If

    End Sub

    ''' <summary>
    ''' Returns the correct answer (column 3) of the first row for gintqid, or an empty string when
    ''' none exists. Callers trim it or split it on '#' as their step requires.
    ''' </summary>
    Private Function functoret_corans() As String
        Dim cmdfetchans As OleDbCommand
        Dim drfetchans As OleDbDataReader
        Dim stransadd As String = ""

        cmdfetchans = New OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid, con)
        drfetchans = cmdfetchans.ExecuteReader
        If drfetchans.HasRows Then
            drfetchans.Read()
            stransadd = drfetchans(3)
        End If
        drfetchans.Close()
        functoret_corans = stransadd
    End Function
End Class
