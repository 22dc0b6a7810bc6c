''' <summary>
''' Simulates a multi-screen user account control panel as a clickable picture and records the
''' learner's choices in labcpex_answers. Each screen is a step numbered by intsublabind:
''' fetch_formsize sizes the form from labex_subtype, fetchimage reloads netdgm_devcoord with that
''' step's click regions from a file, and procto_loadimage shows the step's picture, so these three
''' run in that order after every change to the step. Mouse clicks are hit-tested against the Panel
''' rows of netdgm_devcoord, and the region name is passed to five handlers that step forward, step
''' back, close the form, or write an answer through update_anstable. On load, a value read from the
''' lab's answer file is written to labuseranswers. When the form closes with reason UserClosing,
''' two answer columns are compared to mark the lab completed or not.
''' </summary>
Public Class frmuseraccountsettings

    ''' <summary>
    ''' Current step number of the simulated dialog and the labsubind key for both the form size and
    ''' the coordinate file. It starts at 1, moves by +1 on forward clicks, +2 from the search box
    ''' or list, and -1 on back clicks, and deluac9, deluac11 and deluac12 set it directly.
    ''' </summary>
    Dim intsublabind As Integer
    ''' <summary>
    ''' True once the learner reached the control panel by clicking the stsearch2 region rather than
    ''' by typing or picking from the list. While it is False, handlers show butuac1 again on
    ''' returning to the panel; only while it is True do the b4 back regions act.
    ''' </summary>
    Dim blncpcliked As Boolean

    ''' <summary>
    ''' The answer check runs here only when the close reason is UserClosing; a close for any other
    ''' reason skips it and leaves frm_load_labs untouched.
    ''' </summary>
    Private Sub frmuseraccountsettings_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                check_ansfor_controlpanellabs()
                frm_load_labs = False
        End Select
    End Sub

    ''' <summary>
    ''' Reads the first labcpex_answers row for lab_ind and compares its columns at indexes 1 and 2
    ''' as strings. Equal values mark the lab completed; anything else marks it attempted but not
    ''' completed. When no row exists, both strings stay empty and compare equal, so the completed
    ''' branch is taken.
    ''' </summary>
    Private Sub check_ansfor_controlpanellabs()
        Dim labcptemptanscmd As OleDb.OleDbCommand
        Dim labcptemptansreader As OleDb.OleDbDataReader
        Dim strtempuseranswers As String = ""
        Dim strtempstranswersfile As String = ""
        'function to find if the answers submitted by users are same as in the answers file
        labcptemptanscmd = New OleDb.OleDbCommand("select * from labcpex_answers where labind=" & lab_ind, con)
        labcptemptansreader = labcptemptanscmd.ExecuteReader
        If labcptemptansreader.HasRows Then
            labcptemptansreader.Read()
            strtempuseranswers = labcptemptansreader(1)
            strtempstranswersfile = labcptemptansreader(2)
        End If
        ' Closed before either update runs so the shared connection is free for the next command.
        labcptemptansreader.Close()

        If strtempuseranswers = strtempstranswersfile Then
            'update the tables corresponding to the last_attempted and the lab_completed  buttons since the answers submitted by users are same as
            'in the answers file
            update_labanswerstable()

        Else
            update_labanswerstable_notcompleted()
        End If

    End Sub

    ''' <summary>
    ''' Sets last_attempted and lab_completed to yes for the current lab. The target row depends on
    ''' gstrlabprofile: an empty name and the literal DefaultProfile both update labex_expln by
    ''' labind alone. Any other profile name updates the lab_conf row for labind and that profile's
    ''' profind.
    ''' </summary>
    Private Sub update_labanswerstable()
        'lab not started using profiles and labexp table is modified
        If gstrlabprofile = "" Then
            Dim labinnitlabexcmd As New OleDb.OleDbCommand("update labex_expln set last_attempted=" & "yes" & " ," & "lab_completed = " & "yes" & " where labind=" & lab_ind, con)
            labinnitlabexcmd.ExecuteNonQuery()

            'lab started under default profile and lab_conf table is being modified
        ElseIf gstrlabprofile = "DefaultProfile" Then
            Dim labinnitlabexcmd As New OleDb.OleDbCommand("update labex_expln set last_attempted=" & "yes" & " ," & "lab_completed = " & "yes" & " where labind=" & lab_ind, con)
            labinnitlabexcmd.ExecuteNonQuery()

            'lab started under uniprofile and lab_conf table is being modified
        ElseIf gstrlabprofile <> "" Then

            Dim intlab_conf_profileind As Integer
            ' Resolved by name through lab_profconfig. An unknown name yields 0, so the update
            ' then matches only a lab_conf row whose profind is 0.
            intlab_conf_profileind = fetch_profindex()

            Dim labinnitlabexcmd As New OleDb.OleDbCommand("update lab_conf set last_attempted=" & "yes" & " ," & "lab_completed = " & "yes" & " where labind=" & lab_ind & " and profind=" & intlab_conf_profileind, con)
            labinnitlabexcmd.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Selects the row the same way as update_labanswerstable, but records lab_completed as no
    ''' while still marking last_attempted yes.
    ''' </summary>
    Private Sub update_labanswerstable_notcompleted()
        'lab not started using profiles and labexp table is modified
        If gstrlabprofile = "" Then
            Dim labinnitlabexcmd As New OleDb.OleDbCommand("update labex_expln set last_attempted=" & "yes" & " ," & "lab_completed = " & "no" & " where labind=" & lab_ind, con)
            labinnitlabexcmd.ExecuteNonQuery()

            'lab started under default profile and lab_conf table is being modified
        ElseIf gstrlabprofile = "DefaultProfile" Then
            Dim labinnitlabexcmd As New OleDb.OleDbCommand("update labex_expln set last_attempted=" & "yes" & " ," & "lab_completed = " & "no" & " where labind=" & lab_ind, con)
            labinnitlabexcmd.ExecuteNonQuery()

            'lab started under uniprofile and lab_conf table is being modified
        ElseIf gstrlabprofile <> "" Then

            Dim intlab_conf_profileind As Integer
            intlab_conf_profileind = fetch_profindex()

            Dim labinnitlabexcmd As New OleDb.OleDbCommand("update lab_conf set last_attempted=" & "yes" & " ," & "lab_completed = " & "no" & " where labind=" & lab_ind & " and profind=" & intlab_conf_profileind, con)
            labinnitlabexcmd.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Looks up profind for the profile named in gstrlabprofile, with the name bound as a
    ''' parameter. No return type is declared, so the value comes back as Object and the Integer
    ''' variables that receive it convert it. When no row matches, intprofind keeps its default of
    ''' 0.
    ''' </summary>
    Private Function fetch_profindex()
        'function to obtain the profile profind
        Dim labcptempcmd As New OleDb.OleDbCommand("select * from lab_profconfig where profname=?", con)
        ' OleDb binds parameters by position, so the "?" name passed here has no effect; only the
        ' order of AddWithValue calls matters.
        labcptempcmd.Parameters.AddWithValue("?", gstrlabprofile)
        Dim labcptempreader As OleDb.OleDbDataReader = labcptempcmd.ExecuteReader
        Dim intprofind As Integer

        If labcptempreader.HasRows Then
            labcptempreader.Read()
            ' If several rows share the profile name, only the first one read is used.
            intprofind = labcptempreader.Item("profind")
        End If

        labcptempreader.Close()

        Return intprofind

    End Function

    ''' <summary>
    ''' Starts at step 1 with every overlay control hidden, then builds the first screen. The order
    ''' matters: fetch_formsize and fetchimage read the step from intsublabind, and procto_loadimage
    ''' and fetch_txtsearch_coordinates read the rows that fetchimage has just written to
    ''' netdgm_devcoord. The answer setup runs last.
    ''' </summary>
    Private Sub frmuseraccountsettings_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Must be set before fetch_formsize and fetchimage, which both key their lookups on it.
        intsublabind = 1
        lsttext.Visible = False
        lblacctype.Visible = False
        blncpcliked = False
        butuac1.Visible = False
        lsttext.Visible = False
        txtuseraccountname.Visible = False
        txtcurrentpass.Visible = False
        txtnewpassword.Visible = False
        txtconfirmnewpass.Visible = False
        rdostduser.Visible = False
        rdoadmin.Visible = False
        butuac.Visible = False
        picuac.Visible = False
        fetch_formsize()
        txtsearch.Visible = True
        fetchimage()
        procto_loadimage()
        fetch_txtsearch_coordinates()
        txtsearch.SelectionStart = 0
        fetch_ansfromfile_forcplabs()
    End Sub

    ''' <summary>
    ''' Prepares this lab's answer row when the form opens. It first resets labuseranswers to 'NA'.
    ''' It then finds the answer file name, from labex_expln or, for a named profile other than
    ''' DefaultProfile, from lab_conf. It reads that file from the lab_conf folder under App_path()
    ''' and writes the file's last line into labuseranswers when that line is not empty.
    ''' </summary>
    Private Sub fetch_ansfromfile_forcplabs()
        Dim labcptempcmd As OleDb.OleDbCommand
        Dim labcptempreader As OleDb.OleDbDataReader

        Dim strtempstranswersfilename As String = ""
        Dim intprofind As Integer
        Dim strlabcpansfilename As String = ""
        Dim strtempanswer As String = ""
        'replace labuseranswers field with "NA" in the labcpex_answers table
        labcptempcmd = New OleDb.OleDbCommand("update labcpex_answers set labuseranswers='NA' where labind=" & lab_ind, con)
        labcptempcmd.ExecuteNonQuery()

        'fetch the answers_file_name from labex_expln or lab_conf table
        If gstrlabprofile = "" Then
            'lab is not started using profile and labexp table is modified
            labcptempcmd = New OleDb.OleDbCommand("select lab_conf_filename from labex_expln where labind=" & lab_ind, con)
            labcptempreader = labcptempcmd.ExecuteReader

            If labcptempreader.HasRows Then
                labcptempreader.Read()
                ' Item(0) is lab_conf_filename; a NULL there cannot be converted to String and
                ' throws.
                strtempstranswersfilename = labcptempreader.Item(0)
            End If
            labcptempreader.Close()

        ElseIf gstrlabprofile = "DefaultProfile" Then
            'lab has been started under the default profile and lab_conf table is modified
            labcptempcmd = New OleDb.OleDbCommand("select lab_conf_filename from labex_expln where labind=" & lab_ind, con)
            labcptempreader = labcptempcmd.ExecuteReader

            If labcptempreader.HasRows Then
                labcptempreader.Read()
                strtempstranswersfilename = labcptempreader.Item(0)
            End If

            labcptempreader.Close()

        ElseIf gstrlabprofile <> "" Then
            'lab has been started under a uniprofile and lab_conf table is modified
            'fetch profind of the uniprofile
            intprofind = fetch_profindex()
            ' profind selects the profile-specific configuration row for this lab.
            labcptempcmd = New OleDb.OleDbCommand("select lab_conf_filename from lab_conf where labind=" & lab_ind & " and profind=" & intprofind, con)
            labcptempreader = labcptempcmd.ExecuteReader
            If labcptempreader.HasRows Then
                labcptempreader.Read()
                strtempstranswersfilename = labcptempreader.Item(0)
            End If
            labcptempreader.Close()
        End If

        ' The value UA leaves the path empty. IO.File.Exists returns False for an empty path, so
        ' no file is read and labuseranswers stays 'NA'.
        If strtempstranswersfilename <> "UA" Then
            strlabcpansfilename = App_path() & "\lab_conf\" & strtempstranswersfilename
        End If

        If IO.File.Exists(strlabcpansfilename) Then
            'Accessing the file
            'Declare Filestream and ReadStream to read a file 
            Dim flstrm As IO.FileStream
            Dim rdstrm As IO.StreamReader

            'Specfiy the file name to be opened  
            flstrm = New IO.FileStream(strlabcpansfilename, IO.FileMode.Open, IO.FileAccess.Read)

            'Open the file to Read the configuration 
            'of the devices from the file 
            rdstrm = New IO.StreamReader(flstrm)

            ' Each pass overwrites strtempanswer, so after the loop it holds the trimmed last line
            ' of the file. For example, a file of "stduser" followed by an empty line ends with an
            ' empty string, and nothing is written.
            Do While rdstrm.Peek <> -1
                strtempanswer = rdstrm.ReadLine()
                strtempanswer = Trim(strtempanswer)
                If strtempanswer <> "" Then
                    'a line has been read from the answer file
                    'since there is only one answer present in the file the line is the answer
                    strtempanswer = Trim(strtempanswer)
                End If
            Loop

            rdstrm.Close()
        End If

        ' Passed as a parameter so quotes in the file text reach the column as they are.
        If strtempanswer <> "" Then
            labcptempcmd = New OleDb.OleDbCommand("update labcpex_answers set labuseranswers=? where labind=" & lab_ind, con)
            labcptempcmd.Parameters.AddWithValue("?", strtempanswer)
            labcptempcmd.ExecuteNonQuery()
        End If

    End Sub

    ''' <summary>
    ''' Reads the size for the current step from column 4 of the matching labex_subtype row, written
    ''' as width#height. For example, "640#480" splits into 640 and 480, and the form becomes 640 by
    ''' 480. With no row, the form falls back to 786 by 600.
    ''' </summary>
    Private Sub fetch_formsize()
        Dim fetchans As OleDb.OleDbCommand
        Dim fetchans1 As OleDb.OleDbDataReader
        Dim strform As String = ""
        fetchans = New OleDb.OleDbCommand("select * from labex_subtype where labsubtype='uac' and labind=" & lab_ind & " and labsubind=" & intsublabind, con)
        fetchans1 = fetchans.ExecuteReader
        If fetchans1.HasRows Then
            fetchans1.Read()
            strform = fetchans1.Item(4)
        End If
        fetchans1.Close()
        If strform <> "" Then
            Dim i, j As Integer
            ' The text needs a # with an integer on each side; without a #, arrtempstr has one
            ' element and the index 1 access throws.
            Dim arrtempstr() As String = Split(strform, "#")
            i = CInt(arrtempstr(0))
            j = CInt(arrtempstr(1))
            Me.Size = New System.Drawing.Size(i, j)
        Else
            Me.Size = New Size(786, 600)
        End If
    End Sub

    ''' <summary>
    ''' Shows the step's picture, taking the file name from column 7 of the first netdgm_devcoord
    ''' row, so fetchimage must already have reloaded that table for the current step. If the table
    ''' is empty, strimg stays empty and Load receives App_path() alone.
    ''' </summary>
    Private Sub procto_loadimage()
        Dim fetchans As OleDb.OleDbCommand
        Dim fetchans1 As OleDb.OleDbDataReader
        Dim strimg As String = ""
        fetchans = New OleDb.OleDbCommand("select * from netdgm_devcoord", con)
        fetchans1 = fetchans.ExecuteReader
        If fetchans1.HasRows Then
            fetchans1.Read()
            strimg = fetchans1.Item(7)
        End If
        fetchans1.Close()
        picuseraccount.Load(IO.Path.Combine(App_path(), strimg))
    End Sub

    ''' <summary>
    ''' Rebuilds netdgm_devcoord from the coordinate file named for the current step. The file is
    ''' scanned up to the line &lt;img_coordinates&gt;. After that, each non-blank line is one field
    ''' value in the table's column order, and a line starting with EOR ends a record. For example,
    ''' three value lines followed by EOR produce one insert with those three values, each formatted
    ''' by configstr for its column's type.
    ''' </summary>
    Private Sub fetchimage()
        Dim i As Integer
        Dim j As Integer, arrval() As String
        Dim reader As OleDb.OleDbDataReader
        Dim output As OleDb.OleDbCommand

        Dim header As String = ""

        Dim mat_val As String = ""

        Dim s As String
        Dim startpos As Integer
        ' Empty when the step has no labex_subtype row. The path is then App_path() plus a
        ' backslash, File.Exists is False for a folder, and the table keeps the previous step's
        ' rows.
        Dim imgcoordfilename As String = fetch_expfilename()

        Dim strimgcoordfilepath As String = App_path() & "\" & imgcoordfilename
        If IO.File.Exists(strimgcoordfilepath) = True Then

            'Accessing the file
            'Declare Filestream and ReadStream to read a file 
            Dim flstrm As IO.FileStream
            Dim rdstrm As IO.StreamReader

            'Specfiy the file name to be opened  
            flstrm = New IO.FileStream(strimgcoordfilepath, IO.FileMode.Open, IO.FileAccess.Read)

            'Open the file 
            rdstrm = New IO.StreamReader(flstrm)

            ' Skips header lines. If the marker is never found, the reader is left at end of file;
            ' the table is still cleared below and no rows are inserted.
            Do While rdstrm.Peek <> -1
                s = rdstrm.ReadLine()
                s = Trim(s)
                If s = "<img_coordinates>" Then
                    Exit Do
                End If
            Loop

            ' Queried only for its schema: column names build the insert column list, and column
            ' types tell configstr how to format each value.
            output = New OleDb.OleDbCommand("select * from netdgm_devcoord", con)
            output.ExecuteNonQuery()
            reader = output.ExecuteReader()

            reader.Read()

            ' One entry per column, indexed by column position, holding the .NET type name of that
            ' column, for example System.String or System.Int32.
            ReDim arrval(reader.FieldCount - 1)

            For i = 0 To reader.FieldCount - 1
                header = header & reader.GetName(i) & ","
                arrval(i) = reader.GetFieldType(i).ToString
            Next i
            reader.Close()


            ' Drops the trailing comma, so for example "a,b,c," becomes "a,b,c".
            header = Microsoft.VisualBasic.Left(header, Len(header) - 1)

            j = 0

            ' From here on, the table holds only the regions read from this step's file.
            output = New OleDb.OleDbCommand("delete * from netdgm_devcoord", con)
            output.ExecuteNonQuery()
            ' A blank line ends the record list, so anything after the first blank line in that
            ' section is ignored.
            Do While rdstrm.Peek <> -1
                s = rdstrm.ReadLine()
                s = Trim(s)
                If s = "" Then
                    Exit Do
                End If
                ' InStr returns 1 only when the line starts with EOR; a value containing EOR later
                ' in the line is still treated as data.
                startpos = InStr(s, "EOR")
                If startpos = 1 Then
                    ' Removes the trailing comma before the values are placed inside values(...).
                    mat_val = Microsoft.VisualBasic.Left(mat_val, Len(mat_val) - 1)

                    output = New OleDb.OleDbCommand("insert into netdgm_devcoord(" & header & ") values(" & mat_val & ")", con)
                    output.ExecuteNonQuery()

                    mat_val = ""
                    ' Resetting j makes the next record's first value use the first column's type.
                    j = 0
                Else
                    ' arrval(j) picks the type of the j-th column; a record with more value lines
                    ' than the table has columns runs past the end of arrval and throws.
                    Dim result As String = configstr(s, arrval(j))

                    mat_val = mat_val & result & ","

                    j = j + 1
                End If
            Loop

            rdstrm.Close()
        End If
    End Sub
    ''' <summary>
    ''' Returns the coordinate file name from column 3 of the labex_subtype row for this lab and
    ''' step, or an empty string when there is no such row.
    ''' </summary>
    Private Function fetch_expfilename() As String
        Dim fetchans As OleDb.OleDbCommand
        Dim fetchans1 As OleDb.OleDbDataReader
        Dim stringdev_name As String = ""
        fetchans = New OleDb.OleDbCommand("select * from labex_subtype where labsubtype='uac'" & " and labind=" & lab_ind & " and labsubind=" & intsublabind, con)
        fetchans1 = fetchans.ExecuteReader
        If fetchans1.HasRows Then
            fetchans1.Read()
            stringdev_name = fetchans1.Item(3)
        End If
        fetchans1.Close()
        Return stringdev_name
    End Function

    ''' <summary>
    ''' Maps a click on the picture to a named region and acts on it. Panel rows from
    ''' netdgm_devcoord are tested in reader order with inclusive edges, and the first row
    ''' containing the point wins. A click outside every region only hides butuac1.
    ''' </summary>
    Private Sub picuseraccount_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picuseraccount.MouseDown
        Dim strname As String = ""
        Dim cmd As OleDb.OleDbCommand
        Dim x As Single, y As Single
        Dim reader As OleDb.OleDbDataReader
        Dim ctltoppos As Single
        Dim ctlleftpos As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single

        Dim stringdev_name As String = ""
        x = e.X
        y = e.Y
        cmd = New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'", con)
        reader = cmd.ExecuteReader

        Do While reader.Read
            ctlleftpos = reader.Item("CtlLeft")
            ctltoppos = reader.Item("CtlTop")
            ctlheight = reader.Item("CtlHeight")
            ctlwidth = reader.Item("CtlWidth")

            ' For a region at left 10, top 20, width 100 and height 30, the point (110, 50) counts
            ' as inside, because the right and bottom edges are included.
            If (x >= ctlleftpos And x <= ctlleftpos + ctlwidth And y >= ctltoppos And y <= ctltoppos + ctlheight) = True Then

                ' Column 6 holds the region name that every handler below compares against.
                stringdev_name = reader.Item(6)
                Exit Do
            End If
        Loop

        reader.Close()

        If stringdev_name = "" Then
            butuac1.Visible = False
            Exit Sub
        End If

        ' Hidden on every matched click; handlers that return to the main panel show it again when
        ' blncpcliked is False.
        butuac1.Visible = False
        ' The search result entry advances one step into the control panel and turns the form into
        ' a fixed-border window with no control box, the same change the search box and list make.
        If stringdev_name = "stsearch2" Then
            ' Pauses the UI thread for one second before changing screens; most transitions in
            ' this form do the same.
            System.Threading.Thread.Sleep(1000)
            ' Records the click route so the b4 back regions work and butuac1 stays hidden on
            ' return.
            blncpcliked = True
            intsublabind = intsublabind + 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()
            txtsearch.Visible = False
            lsttext.Visible = False
            Me.ControlBox = False
            Me.Text = "User Control Panel"
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        End If

        ' Each handler acts only on its own exact region names, so at most one of them responds to
        ' a given click; stsearch2 matches none.
        checkfor_clkeddev_createnewuser(stringdev_name)
        checkfor_clkeddev_changepassword(stringdev_name)
        checkfor_clkeddev_changeuseraccounttype(stringdev_name)
        checkfor_clkeddev_deluseraccount(stringdev_name)
        checkfor_clkeddev_changeUACsettings(stringdev_name)

    End Sub

    ''' <summary>
    ''' Handles the UAC settings screens. uac1 and uac3 move forward, and uac2 and uac4 close the
    ''' form. uac5 to uac7 move butuac to one of three positions and swap the picuac image. uac8
    ''' returns and stores the button position as the answer, uac9 and uac10 return without storing,
    ''' and uacb4 steps back only when blncpcliked is True.
    ''' </summary>
    Private Sub checkfor_clkeddev_changeUACsettings(ByVal clkeddevname As String)
        If clkeddevname = "uac1" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind + 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "uac2" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()
        End If

        If clkeddevname = "uac3" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind + 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()
            ' The overlay button and picture appear only on this screen; uac8, uac9 and uac10 hide
            ' them again.
            butuac.Visible = True
            picuac.Visible = True

            fetch_uac5butcoordinates()
            fetch_uacpiccoordinates()
            ' Runs after fetch_uac5butcoordinates so that a stored answer replaces the default
            ' button position.
            fetch_ans_selected()

        ElseIf clkeddevname = "uac4" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()

        End If

        If clkeddevname = "uac5" Then
            System.Threading.Thread.Sleep(1000)
            fetch_uac5butcoordinates()
            ' Each button position pairs with one image: uac5 with uac7_1.jpg, uac6 with
            ' uac7_2.jpg, and uac7 with uac7_3.jpg.
            picuac.Load(IO.Path.Combine(App_path(), "uac7_1.jpg"))
        End If

        If clkeddevname = "uac6" Then
            System.Threading.Thread.Sleep(1000)
            fetch_uac6butcoordinates()
            picuac.Load(IO.Path.Combine(App_path(), "uac7_2.jpg"))
        End If

        If clkeddevname = "uac7" Then
            System.Threading.Thread.Sleep(1000)
            fetch_uac7butcoordinates()
            picuac.Load(IO.Path.Combine(App_path(), "uac7_3.jpg"))
        End If

        If clkeddevname = "uac8" Then
            System.Threading.Thread.Sleep(1000)
            ' Steps back to the panel before saving; the save reads butuac's position, which
            ' hiding the button does not change.
            intsublabind = intsublabind - 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()

            picuac.Visible = False
            butuac.Visible = False

            Dim ctltop As Integer
            Dim ctlleft As Integer
            ctltop = butuac.Top
            ctlleft = butuac.Left

            Dim strval As String

            ' Stored as top#left. For example, Top 140 and Left 60 give "140#60", the format
            ' fetch_ans_selected splits apart.
            strval = ctltop & "#" & ctlleft

            update_anstable(strval)

            ' On the search-box route, butuac1 returns at top 35, left 9 on the panel picture.
            If blncpcliked = False Then
                butuac1.Visible = True
                butuac1.Top = 35
                butuac1.Left = 9
            End If

        End If

        ' Leaves the screen without writing an answer, so any previously stored position remains.
        If clkeddevname = "uac9" Or clkeddevname = "uac10" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind - 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()

            picuac.Visible = False
            butuac.Visible = False

            If blncpcliked = False Then
                butuac1.Visible = True
                butuac1.Top = 35
                butuac1.Left = 9
            End If


        End If


        ' Back regions named with b4 act only on the click route, when blncpcliked is True.
        If clkeddevname = "uacb4" And blncpcliked = True Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind - 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()

        End If
    End Sub

    ''' <summary>
    ''' Sets lblacctype from the stored uac answer in column 2: admin shows Administrator, while
    ''' stduser and the reset value NA both show Standard User. Any other value, including the empty
    ''' string left when no row exists, keeps the label's current text.
    ''' </summary>
    Private Sub fetch_ansselectedfor_acctype()
        Dim fetchans As OleDb.OleDbCommand
        Dim fetchans1 As OleDb.OleDbDataReader
        Dim stringuseranswers As String = ""
        fetchans = New OleDb.OleDbCommand("select * from labcpex_answers where labind=" & lab_ind & " and labsubtype='uac'", con)
        fetchans1 = fetchans.ExecuteReader
        If fetchans1.HasRows Then
            fetchans1.Read()
            stringuseranswers = fetchans1.Item(2)
        End If
        fetchans1.Close()

        If stringuseranswers = "NA" Then
            lblacctype.Text = "Standard User"
        ElseIf stringuseranswers = "admin" Then
            lblacctype.Text = "Administrator"
        ElseIf stringuseranswers = "stduser" Then
            lblacctype.Text = "Standard User"
        End If

    End Sub

    ''' <summary>
    ''' Restores butuac to a stored top#left position from column 2 of the uac answer row. NA leaves
    ''' the button where it is. A value without # leaves both coordinates at 0 and moves the button
    ''' to the corner; this also happens when no row exists, since the empty string is not NA.
    ''' </summary>
    Private Sub fetch_ans_selected()
        Dim fetchans As OleDb.OleDbCommand
        Dim fetchans1 As OleDb.OleDbDataReader
        Dim stringdev_name As String = ""
        fetchans = New OleDb.OleDbCommand("select * from labcpex_answers where labind=" & lab_ind & " and labsubtype='uac'", con)
        fetchans1 = fetchans.ExecuteReader
        If fetchans1.HasRows Then
            fetchans1.Read()
            stringdev_name = fetchans1.Item(2)
        End If
        fetchans1.Close()

        If stringdev_name <> "NA" Then
            Dim arrstr() As String
            Dim ctltop As Integer
            Dim ctlleft As Integer
            arrstr = Split(stringdev_name, "#")
            ' UBound above 0 means at least two parts, so for example "140#60" gives top 140 and
            ' left 60; non-numeric parts make CInt throw.
            If UBound(arrstr) > 0 Then
                ctltop = CInt(arrstr(0))
                ctlleft = CInt(arrstr(1))
            End If
            butuac.Top = ctltop
            butuac.Left = ctlleft

        End If
    End Sub

    ''' <summary>
    ''' Moves butuac to the top-left corner of region uac5; without that row, both coordinates stay
    ''' 0. The height and width read here do not affect the result.
    ''' </summary>
    Private Sub fetch_uac5butcoordinates()
        Dim cmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='uac5'", con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim ctltoppos As Single
        Dim ctlleftpos As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single

        If reader.HasRows = True Then
            reader.Read()
            ctlleftpos = reader.Item("CtlLeft")
            ctltoppos = reader.Item("CtlTop")
            ctlheight = reader.Item("CtlHeight")
            ctlwidth = reader.Item("CtlWidth")
        End If

        reader.Close()
        butuac.Left = ctlleftpos
        butuac.Top = ctltoppos
    End Sub

    ''' <summary>
    ''' Moves butuac to the top-left corner of region uac6, or to 0, 0 without that row.
    ''' </summary>
    Private Sub fetch_uac6butcoordinates()
        Dim cmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='uac6'", con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim ctltoppos As Single
        Dim ctlleftpos As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single

        If reader.HasRows = True Then
            reader.Read()
            ctlleftpos = reader.Item("CtlLeft")
            ctltoppos = reader.Item("CtlTop")
            ctlheight = reader.Item("CtlHeight")
            ctlwidth = reader.Item("CtlWidth")
        End If

        reader.Close()
        butuac.Left = ctlleftpos
        butuac.Top = ctltoppos
    End Sub

    ''' <summary>
    ''' Moves butuac to the top-left corner of region uac7, or to 0, 0 without that row.
    ''' </summary>
    Private Sub fetch_uac7butcoordinates()
        Dim cmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='uac7'", con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim ctltoppos As Single
        Dim ctlleftpos As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single

        If reader.HasRows = True Then
            reader.Read()
            ctlleftpos = reader.Item("CtlLeft")
            ctltoppos = reader.Item("CtlTop")
            ctlheight = reader.Item("CtlHeight")
            ctlwidth = reader.Item("CtlWidth")
        End If

        reader.Close()
        butuac.Left = ctlleftpos
        butuac.Top = ctltoppos
    End Sub

    ''' <summary>
    ''' Places picuac at region uac11, loads the first of the three images, and brings picuac in
    ''' front of the main picture.
    ''' </summary>
    Private Sub fetch_uacpiccoordinates()
        Dim cmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='uac11'", con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim ctltoppos As Single
        Dim ctlleftpos As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single

        If reader.HasRows = True Then
            reader.Read()
            ctlleftpos = reader.Item("CtlLeft")
            ctltoppos = reader.Item("CtlTop")
            ctlheight = reader.Item("CtlHeight")
            ctlwidth = reader.Item("CtlWidth")
        End If

        reader.Close()
        picuac.Left = ctlleftpos
        picuac.Top = ctltoppos
        picuac.Load(IO.Path.Combine(App_path(), "uac7_1.jpg"))
        picuac.BringToFront()

    End Sub

    ''' <summary>
    ''' Handles the delete-account screens. deluac1, deluac3, deluac5 and deluac7 step forward.
    ''' deluac2, deluac4, deluac6, deluac10, deluac13 and deluac14 close the form. deluac9 and
    ''' deluac12 jump to step 3, and deluac11 jumps to step 7 and stores removed. The b regions step
    ''' back one, deluacb4 only when blncpcliked is True, and deluac8 does nothing.
    ''' </summary>
    Private Sub checkfor_clkeddev_deluseraccount(ByVal clkeddevname As String)
        Dim strval As String = ""
        If clkeddevname = "deluac1" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind + 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "deluac2" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()
        End If

        If clkeddevname = "deluac3" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind + 1

            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "deluac4" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()
        End If

        If clkeddevname = "deluac5" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind + 1

            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "deluac6" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()
        End If

        If clkeddevname = "deluac7" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind + 1

            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "deluac8" Then

            'current int operand for labsubind can be 8,10 since the dialog box can be called from both sources
        ElseIf clkeddevname = "deluac9" Then
            System.Threading.Thread.Sleep(1000)
            ' Set absolutely, so the result does not depend on which step led here.
            intsublabind = 3

            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "deluac10" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()

        End If

        If clkeddevname = "deluac11" Then
            System.Threading.Thread.Sleep(1000)
            ' Jumps to step 7 and then stores removed as this lab's answer.
            intsublabind = 7

            fetch_formsize()
            fetchimage()
            procto_loadimage()
            strval = "removed"
            update_anstable(strval)

        ElseIf clkeddevname = "deluac12" Then
            System.Threading.Thread.Sleep(1000)
            Me.Size = New Size(592, 553)
            intsublabind = 3


            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "deluac13" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()

        End If


        If clkeddevname = "deluac14" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()
        End If

        If clkeddevname = "deluacb4" And blncpcliked = True Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind - 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "deluacb6" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind - 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "deluacb10" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind - 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "deluacb13" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind - 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()
        End If

    End Sub

    ''' <summary>
    ''' Handles the change-account-type screens. Forward regions show lblacctype at one of the
    ''' chuactypel1 to chuactypel3 regions, filled from the stored answer, and chuactype5 also shows
    ''' the two radio buttons. chuactype9 returns and stores admin or stduser from the radio
    ''' buttons, and chuactype10 returns without storing. chuactype2, 4, 6 and 11 close the form.
    ''' </summary>
    Private Sub checkfor_clkeddev_changeuseraccounttype(ByVal clkeddevname As String)

        Dim strval As String = ""
        If clkeddevname = "chuactype1" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind + 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()
            lblacctype.Visible = True
            fetch_acctype_lablecoordinates("chuactypel1")
            fetch_ansselectedfor_acctype()
        ElseIf clkeddevname = "chuactype2" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()
        End If

        If clkeddevname = "chuactype3" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind + 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()
            lblacctype.Visible = True
            lblacctype.BackColor = Color.FromKnownColor(KnownColor.InactiveBorder)
            fetch_acctype_lablecoordinates("chuactypel3")
            fetch_ansselectedfor_acctype()
        ElseIf clkeddevname = "chuactype4" Then
            System.Threading.Thread.Sleep(1000)
            lblacctype.Visible = False
            Me.Close()

        End If

        If clkeddevname = "chuactype5" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind + 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()

            rdostduser.Visible = True
            rdoadmin.Visible = True
            ' Standard user is preselected each time this screen opens, whatever answer is already
            ' stored.
            rdostduser.Checked = True
            fetch_coordinatesfor_stdradiobutton()
            fetch_coordinatesfor_adminradiobutton()
            lblacctype.Visible = True
            lblacctype.BackColor = Color.FromKnownColor(KnownColor.Window)
            ' On this screen the label sits at region chuactypel2 with a Window background.
            fetch_acctype_lablecoordinates("chuactypel2")
            fetch_ansselectedfor_acctype()

        ElseIf clkeddevname = "chuactype6" Then
            System.Threading.Thread.Sleep(1000)
            lblacctype.Visible = False
            Me.Close()

        ElseIf clkeddevname = "chuactypeb6" Then
            System.Threading.Thread.Sleep(1000)
            lblacctype.Visible = False
            intsublabind = intsublabind - 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()
            lblacctype.Visible = True
            lblacctype.BackColor = Color.FromKnownColor(KnownColor.Window)
            fetch_acctype_lablecoordinates("chuactypel1")
            fetch_ansselectedfor_acctype()

            ' On the search-box route, butuac1 returns at top 31, left 5 with a flat, borderless
            ' style.
            If blncpcliked = False Then
                butuac1.Visible = True
                butuac1.Top = 31
                butuac1.Left = 5
                butuac1.FlatStyle = FlatStyle.Flat
                butuac1.FlatAppearance.BorderSize = 0
            End If
        End If

        If clkeddevname = "chuactype9" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind - 1


            fetch_formsize()
            ' Hiding the radio buttons keeps their Checked state, which is read just below.
            rdostduser.Visible = False
            rdoadmin.Visible = False
            fetchimage()
            procto_loadimage()

            ' Written before fetch_ansselectedfor_acctype runs, so the label shows the new value;
            ' for example, choosing the admin radio stores admin and the label reads
            ' Administrator.
            If rdoadmin.Checked Then
                strval = "admin"
                update_anstable(strval)
            ElseIf rdostduser.Checked Then
                strval = "stduser"
                update_anstable(strval)
            End If

            If blncpcliked = False Then
                butuac1.Visible = True
                butuac1.Top = 31
                butuac1.Left = 5
            End If
            lblacctype.Visible = True
            lblacctype.BackColor = Color.FromKnownColor(KnownColor.InactiveBorder)
            fetch_acctype_lablecoordinates("chuactypel3")
            fetch_ansselectedfor_acctype()

        ElseIf clkeddevname = "chuactype10" Then
            ' Same return as chuactype9, but nothing is stored.
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind - 1


            fetch_formsize()
            rdostduser.Visible = False
            rdoadmin.Visible = False
            fetchimage()
            procto_loadimage()
            If blncpcliked = False Then
                butuac1.Visible = True
                butuac1.Top = 31
                butuac1.Left = 5
            End If
            lblacctype.Visible = True
            lblacctype.BackColor = Color.FromKnownColor(KnownColor.InactiveBorder)
            fetch_acctype_lablecoordinates("chuactypel3")
            fetch_ansselectedfor_acctype()
        ElseIf clkeddevname = "chuactype11" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()

        End If

        ' This back step acts only when blncpcliked is True, and it hides the label first.
        If clkeddevname = "chuactypeb4" And blncpcliked = True Then
            System.Threading.Thread.Sleep(1000)
            lblacctype.Visible = False
            intsublabind = intsublabind - 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "chuactypeb11" Then
            System.Threading.Thread.Sleep(1000)
            rdostduser.Visible = False
            rdoadmin.Visible = False
            intsublabind = intsublabind - 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()
            lblacctype.Visible = True
            lblacctype.BackColor = Color.FromKnownColor(KnownColor.InactiveBorder)

            fetch_acctype_lablecoordinates("chuactypel3")
            fetch_ansselectedfor_acctype()

        End If
    End Sub

    ''' <summary>
    ''' Moves lblacctype to the top-left corner of the named region. The name is joined into the
    ''' query text, so it must not contain a single quote; every caller passes a fixed literal.
    ''' </summary>
    Private Sub fetch_acctype_lablecoordinates(ByVal strdevname As String)
        Dim cmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname=" & "'" & strdevname & "'", con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim ctltoppos As Single
        Dim ctlleftpos As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single

        If reader.HasRows = True Then
            reader.Read()
            ctlleftpos = reader.Item("CtlLeft")
            ctltoppos = reader.Item("CtlTop")
            ctlheight = reader.Item("CtlHeight")
            ctlwidth = reader.Item("CtlWidth")
        End If

        reader.Close()
        lblacctype.Left = ctlleftpos
        lblacctype.Top = ctltoppos
    End Sub

    ''' <summary>
    ''' Places rdostduser at region chuactype7, or at 0, 0 without that row.
    ''' </summary>
    Private Sub fetch_coordinatesfor_stdradiobutton()
        Dim cmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='chuactype7'", con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim ctltoppos As Single
        Dim ctlleftpos As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single

        If reader.HasRows = True Then
            reader.Read()
            ctlleftpos = reader.Item("CtlLeft")
            ctltoppos = reader.Item("CtlTop")
            ctlheight = reader.Item("CtlHeight")
            ctlwidth = reader.Item("CtlWidth")
        End If

        reader.Close()
        rdostduser.Left = ctlleftpos
        rdostduser.Top = ctltoppos
    End Sub

    ''' <summary>
    ''' Places rdoadmin at region chuactype8, or at 0, 0 without that row.
    ''' </summary>
    Private Sub fetch_coordinatesfor_adminradiobutton()
        Dim cmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='chuactype8'", con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim ctltoppos As Single
        Dim ctlleftpos As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single

        If reader.HasRows = True Then
            reader.Read()
            ctlleftpos = reader.Item("CtlLeft")
            ctltoppos = reader.Item("CtlTop")
            ctlheight = reader.Item("CtlHeight")
            ctlwidth = reader.Item("CtlWidth")
        End If

        reader.Close()
        rdoadmin.Left = ctlleftpos
        rdoadmin.Top = ctltoppos
    End Sub

    ''' <summary>
    ''' Handles the change-password screens. chpass1 and chpass3 step forward, and chpass3 also
    ''' shows the three password boxes. chpass8 validates the boxes and returns to the panel, while
    ''' chpass9 returns without checking. chpass2, chpass4 and chpass10 close the form. chpassb4,
    ''' only when blncpcliked is True, and chpassb10 step back.
    ''' </summary>
    Private Sub checkfor_clkeddev_changepassword(ByVal clkeddevname As String)
        Dim strpass As String
        Dim strconfirmpass As String
        Dim strcurpass As String
        Dim strval As String = ""
        If clkeddevname = "chpass1" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind + 1

            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "chpass2" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()
        End If

        If clkeddevname = "chpass3" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind + 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()
            txtconfirmnewpass.Visible = True
            txtnewpassword.Visible = True
            txtcurrentpass.Visible = True

            fetch_txtconfirmpassword_coordinates()
            fetch_txtcurpassword_coordinates()
            fetch_txtnewpassword_coordinates()
        ElseIf clkeddevname = "chpass4" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()
        End If

        If clkeddevname = "chpass8" Then
            ' A box still showing its gray placeholder counts as empty, because the MouseMove
            ' handler refills empty boxes with those placeholders.
            If txtcurrentpass.Text = "" Or txtcurrentpass.Text = "Current password" Then
                MsgBox("Please type the current password")
                txtcurrentpass.Text = ""
                txtcurrentpass.Focus()
                Return
            End If

            If txtnewpassword.Text = "" Or txtnewpassword.Text = "New password" Then
                MsgBox("Please type the new password")
                txtnewpassword.Text = ""
                txtnewpassword.Focus()
                Return
            End If

            If txtconfirmnewpass.Text = "" Or txtconfirmnewpass.Text = "Confirm new password" Then
                MsgBox("Please type the confirm new password")
                txtconfirmnewpass.Text = ""
                txtconfirmnewpass.Focus()
                Return
            End If

            strcurpass = txtcurrentpass.Text
            strpass = txtnewpassword.Text
            strconfirmpass = txtconfirmnewpass.Text

            ' The current password must equal a fixed literal; any other text clears the box and
            ' keeps this screen open.
            If strcurpass <> "lanmelios" Then
                MsgBox("Please check the current password")
                txtcurrentpass.Text = ""
                txtcurrentpass.Focus()
                Return
            End If

            ' Mismatched new and confirm entries clear both boxes and keep the screen open.
            If strpass <> strconfirmpass Then
                MsgBox("Password you typed do not match please type the password same in both the boxes")
                txtnewpassword.Text = ""
                txtconfirmnewpass.Text = ""
                txtnewpassword.Focus()
                Return
            End If

            ' Only one specific new password value is recorded, as current#new#confirm; any other
            ' matching pair still returns to the panel but leaves the stored answer unchanged.
            If strcurpass = "lanmelios" And strconfirmpass = "lanmelio" Then
                strval = "lanmelios#lanmelio#lanmelio"
                update_anstable(strval)
            End If

            ' Reached by every entry that passed the checks above, whether or not it was stored.
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind - 1

            fetch_formsize()
            fetchimage()
            procto_loadimage()
            txtconfirmnewpass.Visible = False
            txtnewpassword.Visible = False
            txtcurrentpass.Visible = False
            If blncpcliked = False Then
                butuac1.Visible = True
                butuac1.Top = 35
                butuac1.Left = 9
            End If

        ElseIf clkeddevname = "chpass9" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind - 1

            fetch_formsize()
            fetchimage()
            procto_loadimage()
            txtconfirmnewpass.Visible = False
            txtnewpassword.Visible = False
            txtcurrentpass.Visible = False
            If blncpcliked = False Then
                butuac1.Visible = True
                butuac1.Top = 35
                butuac1.Left = 9
            End If
        ElseIf clkeddevname = "chpass10" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()

        End If

        If clkeddevname = "chpassb4" And blncpcliked = True Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind - 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "chpassb10" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind - 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()
            txtconfirmnewpass.Visible = False
            txtnewpassword.Visible = False
            txtcurrentpass.Visible = False
            If blncpcliked = False Then
                butuac1.Visible = True
                butuac1.Top = 35
                butuac1.Left = 9
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles the create-account screens. crunew1 and crunew3 step forward, and crunew3 also shows
    ''' the account name box, positions it and fills it from a stored answer. crunew6 submits the
    ''' name, and crunew7 and crunewb8 return to the panel. crunew2, crunew4, crunew8 and crunew9
    ''' close the form, and crunewb4 steps back only when blncpcliked is True.
    ''' </summary>
    Private Sub checkfor_clkeddev_createnewuser(ByVal clkeddevname As String)
        If clkeddevname = "crunew1" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind + 1


            fetch_formsize()
            fetchimage()
            procto_loadimage()

        ElseIf clkeddevname = "crunew2" Then
            ' Closes at once, without the one-second pause used elsewhere.
            Me.Close()
        End If

        If clkeddevname = "crunew3" Then
            System.Threading.Thread.Sleep(1000)
            intsublabind = intsublabind + 1

            fetch_formsize()
            fetchimage()
            procto_loadimage()
            txtuseraccountname.Visible = True
            fetchtextboxcoordinates()
            fetch_userans()
        ElseIf clkeddevname = "crunew4" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()
        End If

        If clkeddevname = "crunew5" Then
        ElseIf clkeddevname = "crunew6" Then

            ' The gray placeholder counts as no name.
            If txtuseraccountname.Text = "" Or txtuseraccountname.Text = "New account name" Then
                MsgBox("Please type user account name")
                Return
            End If

            ' Only this exact name moves forward and is stored; any other non-empty name steps
            ' back to the panel and stores nothing.
            If txtuseraccountname.Text = "admin1" Then

                System.Threading.Thread.Sleep(1000)


                intsublabind = intsublabind + 1


                fetch_formsize()
                txtuseraccountname.Visible = False
                fetchimage()
                procto_loadimage()
                ' The box is only hidden, so its text is still available when it is stored here.
                update_anstable(txtuseraccountname.Text)
                ' Stays hidden on this path whatever the route.
                butuac1.Visible = False
            Else
                System.Threading.Thread.Sleep(1000)


                intsublabind = intsublabind - 1


                fetch_formsize()
                txtuseraccountname.Visible = False
                fetchimage()
                procto_loadimage()
                If blncpcliked = False Then
                    butuac1.Visible = True
                    butuac1.Top = 32
                    butuac1.Left = 5
                End If


            End If
        ElseIf clkeddevname = "crunew7" Then
            System.Threading.Thread.Sleep(1000)


            intsublabind = intsublabind - 1


            fetch_formsize()
            txtuseraccountname.Visible = False
            fetchimage()
            procto_loadimage()
            If blncpcliked = False Then
                butuac1.Visible = True
                butuac1.Top = 32
                butuac1.Left = 5
            End If

        ElseIf clkeddevname = "crunew8" Then
            System.Threading.Thread.Sleep(1000)
            Me.Close()

        End If

        If clkeddevname = "crunew9" Then
            System.Threading.Thread.Sleep(1000)

            Me.Close()

        End If

        If clkeddevname = "crunewb4" And blncpcliked = True Then
            System.Threading.Thread.Sleep(1000)


            intsublabind = intsublabind - 1


            fetch_formsize()
            txtuseraccountname.Visible = False
            fetchimage()
            procto_loadimage()
        ElseIf clkeddevname = "crunewb8" Then
            System.Threading.Thread.Sleep(1000)
            txtuseraccountname.Visible = False

            intsublabind = intsublabind - 1


            fetch_formsize()
            txtuseraccountname.Visible = False
            fetchimage()
            procto_loadimage()
            If blncpcliked = False Then
                butuac1.Visible = True
                butuac1.Top = 32
                butuac1.Left = 5
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the name box from column 2 of the first labcpex_answers row for this lab whose
    ''' labuseranswers is not NA; with no such row, the box keeps its current text.
    ''' </summary>
    Private Sub fetch_userans()
        Dim fetchans As OleDb.OleDbCommand
        Dim fetchans1 As OleDb.OleDbDataReader
        fetchans = New OleDb.OleDbCommand("select * from labcpex_answers where labind=" & lab_ind & " and labuseranswers<>'NA'", con)
        fetchans1 = fetchans.ExecuteReader
        If fetchans1.HasRows Then
            fetchans1.Read()
            txtuseraccountname.Text = fetchans1.Item(2)
        End If
        fetchans1.Close()
    End Sub

    ''' <summary>
    ''' Writes strans into labuseranswers of this lab's uac row, with strans passed as a parameter
    ''' and lab_ind joined into the text. Every answer the handlers store goes through here.
    ''' </summary>
    Private Sub update_anstable(ByVal strans As String)
        Dim cmd As New OleDb.OleDbCommand("update labcpex_answers set labuseranswers=?" & " where labind=" & lab_ind & " and labsubtype='uac'", con)
        cmd.Parameters.AddWithValue("?", strans)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Shows txtuseraccountname at the top-left corner of region crunew5, the region the
    ''' create-account handler ignores when it is clicked.
    ''' </summary>
    Private Sub fetchtextboxcoordinates()
        Dim cmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='crunew5'", con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim ctltoppos As Single
        Dim ctlleftpos As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single

        If reader.HasRows = True Then
            reader.Read()
            ctlleftpos = reader.Item("CtlLeft")
            ctltoppos = reader.Item("CtlTop")
            ctlheight = reader.Item("CtlHeight")
            ctlwidth = reader.Item("CtlWidth")
        End If

        reader.Close()
        txtuseraccountname.Visible = True
        txtuseraccountname.Left = ctlleftpos
        txtuseraccountname.Top = ctltoppos
    End Sub

    ''' <summary>
    ''' Shows txtcurrentpass at region chpass5, or at 0, 0 without that row.
    ''' </summary>
    Private Sub fetch_txtcurpassword_coordinates()
        Dim cmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='chpass5'", con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim ctltoppos As Single
        Dim ctlleftpos As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single

        If reader.HasRows = True Then
            reader.Read()
            ctlleftpos = reader.Item("CtlLeft")
            ctltoppos = reader.Item("CtlTop")
            ctlheight = reader.Item("CtlHeight")
            ctlwidth = reader.Item("CtlWidth")
        End If

        reader.Close()
        txtcurrentpass.Visible = True
        txtcurrentpass.Left = ctlleftpos
        txtcurrentpass.Top = ctltoppos
    End Sub

    ''' <summary>
    ''' Shows txtconfirmnewpass at region chpass7, or at 0, 0 without that row.
    ''' </summary>
    Private Sub fetch_txtnewpassword_coordinates()
        Dim cmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='chpass7'", con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim ctltoppos As Single
        Dim ctlleftpos As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single

        If reader.HasRows = True Then
            reader.Read()
            ctlleftpos = reader.Item("CtlLeft")
            ctltoppos = reader.Item("CtlTop")
            ctlheight = reader.Item("CtlHeight")
            ctlwidth = reader.Item("CtlWidth")
        End If

        reader.Close()
        txtconfirmnewpass.Visible = True
        txtconfirmnewpass.Left = ctlleftpos
        txtconfirmnewpass.Top = ctltoppos
    End Sub

    ''' <summary>
    ''' Shows txtnewpassword at region chpass6, or at 0, 0 without that row.
    ''' </summary>
    Private Sub fetch_txtconfirmpassword_coordinates()
        Dim cmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='chpass6'", con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim ctltoppos As Single
        Dim ctlleftpos As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single

        If reader.HasRows = True Then
            reader.Read()
            ctlleftpos = reader.Item("CtlLeft")
            ctltoppos = reader.Item("CtlTop")
            ctlheight = reader.Item("CtlHeight")
            ctlwidth = reader.Item("CtlWidth")
        End If

        reader.Close()
        txtnewpassword.Visible = True
        txtnewpassword.Left = ctlleftpos
        txtnewpassword.Top = ctltoppos
    End Sub

    Private Sub fetch_txtsearch_coordinates()
        'This function is called by form load
        'It reads the coordinates from netdgm_devcoord for stsearch1
        Dim cmd As New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='stsearch1'", con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim ctltoppos As Single
        Dim ctlleftpos As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single

        If reader.HasRows = True Then
            reader.Read()
            ctlleftpos = reader.Item("CtlLeft")
            ctltoppos = reader.Item("CtlTop")
            ctlheight = reader.Item("CtlHeight")
            ctlwidth = reader.Item("CtlWidth")
        End If

        ' Without a stsearch1 row, the search box ends at 0, 0.
        reader.Close()
        txtsearch.Visible = True
        txtsearch.Left = ctlleftpos
        txtsearch.Top = ctltoppos

    End Sub

    ''' <summary>
    ''' Runs on every mouse move over the picture. Any empty input box is refilled with its gray
    ''' placeholder, so a placeholder returns after the user clears a box. The pointer then becomes
    ''' a hand over any Panel region and the default arrow elsewhere.
    ''' </summary>
    Private Sub picuseraccount_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picuseraccount.MouseMove
        If txtuseraccountname.Text = "" Then
            txtuseraccountname.Text = "New account name"
            txtuseraccountname.ForeColor = Color.FromKnownColor(KnownColor.ControlDark)
        End If

        If txtcurrentpass.Text = "" Then
            txtcurrentpass.Text = "Current password"
            txtcurrentpass.ForeColor = Color.FromKnownColor(KnownColor.ControlDark)
        End If

        If txtnewpassword.Text = "" Then
            txtnewpassword.Text = "New password"
            txtnewpassword.ForeColor = Color.FromKnownColor(KnownColor.ControlDark)
        End If

        If txtconfirmnewpass.Text = "" Then
            txtconfirmnewpass.Text = "Confirm new password"
            txtconfirmnewpass.ForeColor = Color.FromKnownColor(KnownColor.ControlDark)
        End If

        Dim cmd As OleDb.OleDbCommand
        Dim x As Single, y As Single
        Dim reader As OleDb.OleDbDataReader
        Dim ctltoppos As Single
        Dim ctlleftpos As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single


        Dim stringdev_name As String
        x = e.X
        y = e.Y
        ' Queries the database on each move event, using the same inclusive edge test as the click
        ' handler.
        cmd = New OleDb.OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'", con)
        reader = cmd.ExecuteReader

        Do While reader.Read
            ctlleftpos = reader.Item("CtlLeft")
            ctltoppos = reader.Item("CtlTop")
            ctlheight = reader.Item("CtlHeight")
            ctlwidth = reader.Item("CtlWidth")

            If (x >= ctlleftpos And x <= ctlleftpos + ctlwidth And y >= ctltoppos And y <= ctltoppos + ctlheight) = True Then

                stringdev_name = reader.Item(6)
                picuseraccount.Cursor = Windows.Forms.Cursors.Hand
                Exit Do
            Else
                ' Set for each row that misses. The loop stops at the first hit, so the last
                ' assignment is the hand on a hit and the arrow otherwise.
                picuseraccount.Cursor = Windows.Forms.Cursors.Default
            End If
        Loop

        reader.Close()


    End Sub

    Private Sub txtcurrentpass_Click(sender As Object, e As System.EventArgs) Handles txtcurrentpass.Click
    End Sub

    Private Sub txtnewpassword_Click(sender As Object, e As System.EventArgs) Handles txtnewpassword.Click
    End Sub

    Private Sub txtconfirmnewpass_Click(sender As Object, e As System.EventArgs) Handles txtconfirmnewpass.Click
    End Sub

    ''' <summary>
    ''' Clears the placeholder on click; the comparison must match the placeholder text exactly as
    ''' written.
    ''' </summary>
    Private Sub txtsearch_Click(sender As Object, e As System.EventArgs) Handles txtsearch.Click
        If txtsearch.Text = "Search progarms and files" Then
            txtsearch.Text = ""
            txtsearch.Focus()
        End If
    End Sub


    ''' <summary>
    ''' KeyDown comes before KeyPress, so the placeholder is gone before the typed character is
    ''' inserted, and the font and color switch to normal text.
    ''' </summary>
    Private Sub txtsearch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtsearch.KeyDown
        If txtsearch.Text = "Search progarms and files" Then
            txtsearch.Text = ""
            txtsearch.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            txtsearch.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        End If
    End Sub

    ''' <summary>
    ''' Enter and Space are detected by character codes 13 and 32. On Enter, text containing USER or
    ''' ACCOUNTS in any case jumps two steps into the control panel and places butuac1 according to
    ''' the lab's labsubtype1 value. On Space, the exact word user shows the suggestion list with a
    ''' single User Accounts entry.
    ''' </summary>
    Private Sub txtsearch_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        Dim intasciival As Integer
        Dim stringtemptext As String
        txtsearch.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        intasciival = Convert.ToInt32(e.KeyChar)

        ' Looked up on every key press, before the key is checked.
        Dim strlabsubtypetext As String = fetch_labsubtype_text()

        If intasciival = 13 Then
            ' For example, typing user accounts and pressing Enter matches, and so does accounts
            ' alone.
            If InStr(UCase(txtsearch.Text), "USER") > 0 Or InStr(UCase(txtsearch.Text), "ACCOUNTS") > 0 Or InStr(UCase(txtsearch.Text), "USER ACCOUNTS") > 0 Then
                System.Threading.Thread.Sleep(1000)


                ' Two steps here, where the stsearch2 click moves one. blncpcliked stays False, so
                ' butuac1 is shown and the b4 back regions stay inactive.
                intsublabind = intsublabind + 2


                fetch_formsize()
                fetchimage()
                procto_loadimage()
                txtsearch.Visible = False

                Me.ControlBox = False
                Me.Text = "User Control Panel"
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

                butuac1.Visible = True
                If strlabsubtypetext = "cruacc" Then
                    butuac1.Top = 32
                    butuac1.Left = 5
                ElseIf strlabsubtypetext = "chuactype" Then

                    ' For chuactype labs the label is shown with the stored type, and butuac1
                    ' keeps the position it already had.
                    lblacctype.Visible = True
                    fetch_acctype_lablecoordinates("chuactypel1")
                    fetch_ansselectedfor_acctype()
                Else
                    ' Default placement for any other subtype, including an empty value.
                    butuac1.Top = 35
                    butuac1.Left = 9
                End If


                lsttext.Visible = False

            End If
        ElseIf intasciival = 32 Then
            ' KeyPress fires before the space is inserted, so the text checked is what the user
            ' has typed so far, trimmed.
            stringtemptext = Trim(txtsearch.Text)
            If UCase(stringtemptext) = "USER" Then
                lsttext.Visible = True
                lsttext.Left = 8
                lsttext.Top = 32
                'check if the same item has already been added to the lsttext
                If checkitemexistsinlist("User Accounts") = False Then
                    lsttext.Items.Add("User Accounts")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns labsubtype1 from the first labcpex_answers row for the lab, or an empty string. The
    ''' value decides where butuac1 and lblacctype go on entering the panel.
    ''' </summary>
    Private Function fetch_labsubtype_text() As String
        Dim fetchans As OleDb.OleDbCommand
        Dim fetchans1 As OleDb.OleDbDataReader
        Dim strlabsubtypetext As String = ""
        fetchans = New OleDb.OleDbCommand("select labsubtype1 from labcpex_answers where labind=" & lab_ind, con)
        fetchans1 = fetchans.ExecuteReader
        If fetchans1.HasRows Then
            fetchans1.Read()
            strlabsubtypetext = fetchans1.Item(0)
        End If
        fetchans1.Close()
        Return strlabsubtypetext
    End Function
    ''' <summary>
    ''' Picking the suggestion enters the control panel like Enter in the search box: two steps
    ''' forward with the same window change. For chuactype labs, this path places butuac1 at top 31,
    ''' left 5.
    ''' </summary>
    Private Sub lsttext_Click(sender As Object, e As System.EventArgs) Handles lsttext.Click
        Dim stringdev_name As String = ""

        Dim strlabsubtypetext As String = fetch_labsubtype_text()

        ' Proceeds only when an item is selected.
        If lsttext.SelectedItem <> "" Then
            System.Threading.Thread.Sleep(1000)


            intsublabind = intsublabind + 2


            fetch_formsize()
            fetchimage()
            procto_loadimage()
            txtsearch.Visible = False

            Me.ControlBox = False
            Me.Text = "User Control Panel"
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

            butuac1.Visible = True
            If strlabsubtypetext = "cruacc" Then
                butuac1.Top = 32
                butuac1.Left = 5
            ElseIf strlabsubtypetext = "chuactype" Then
                butuac1.Top = 31
                butuac1.Left = 5
                lblacctype.Visible = True
                fetch_acctype_lablecoordinates("chuactypel1")
                fetch_ansselectedfor_acctype()
            Else
                butuac1.Top = 35
                butuac1.Left = 9
            End If


            lsttext.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Case-insensitive linear search of the lsttext items, which keeps User Accounts from being
    ''' added twice on repeated spaces.
    ''' </summary>
    Private Function checkitemexistsinlist(ByVal strlstname As String) As Boolean
        Dim i As Integer
        Dim staname As String
        Dim blnfound As Boolean = False

        For i = 0 To lsttext.Items.Count - 1
            staname = lsttext.Items(i)
            If UCase(staname) = UCase(strlstname) Then
                blnfound = True
                Exit For
            End If
        Next

        Return blnfound
    End Function

    Private Sub txtnewpassword_GotFocus(sender As Object, e As System.EventArgs) Handles txtnewpassword.GotFocus
    End Sub

    Private Sub txtconfirmnewpass_GotFocus(sender As Object, e As System.EventArgs) Handles txtconfirmnewpass.GotFocus
    End Sub

    ''' <summary>
    ''' Clears the placeholder and restores the normal text color as soon as a key goes down.
    ''' </summary>
    Private Sub txtcurrentpass_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtcurrentpass.KeyDown
        If txtcurrentpass.Text = "Current password" Then
            txtcurrentpass.Text = ""
            txtcurrentpass.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        End If
    End Sub

    ''' <summary>
    ''' Masking starts with the first typed character, so the placeholder stays readable until then.
    ''' </summary>
    Private Sub txtcurrentpass_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcurrentpass.KeyPress
        txtcurrentpass.PasswordChar = "*"c
    End Sub

    Private Sub txtconfirmnewpass_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtconfirmnewpass.KeyDown
        If txtconfirmnewpass.Text = "Confirm new password" Then
            txtconfirmnewpass.Text = ""
            txtconfirmnewpass.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        End If
    End Sub

    Private Sub txtconfirmnewpass_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtconfirmnewpass.KeyPress
        txtconfirmnewpass.PasswordChar = "*"c
    End Sub

    Private Sub txtnewpassword_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtnewpassword.KeyDown
        If txtnewpassword.Text = "New password" Then
            txtnewpassword.Text = ""
            txtnewpassword.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        End If
    End Sub

    Private Sub txtnewpassword_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtnewpassword.KeyPress
        txtnewpassword.PasswordChar = "*"c
    End Sub

    ''' <summary>
    ''' Unmasks the box when focus leaves while it still holds its placeholder, so the prompt shows
    ''' as plain text.
    ''' </summary>
    Private Sub txtcurrentpass_LostFocus(sender As Object, e As System.EventArgs) Handles txtcurrentpass.LostFocus
        If txtcurrentpass.Text = "Current password" Then
            txtcurrentpass.PasswordChar = Nothing
        End If
    End Sub

    Private Sub txtnewpassword_LostFocus(sender As Object, e As System.EventArgs) Handles txtnewpassword.LostFocus
        If txtnewpassword.Text = "New password" Then
            txtnewpassword.PasswordChar = Nothing
        End If
    End Sub

    Private Sub txtconfirmnewpass_LostFocus(sender As Object, e As System.EventArgs) Handles txtconfirmnewpass.LostFocus
        If txtconfirmnewpass.Text = "Confirm new password" Then
            txtconfirmnewpass.PasswordChar = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Unmasks the confirm box on mouse release while it still holds its placeholder.
    ''' </summary>
    Private Sub txtconfirmnewpass_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtconfirmnewpass.MouseUp
        If txtconfirmnewpass.Text = "Confirm new password" Then
            txtconfirmnewpass.PasswordChar = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Clears the account name placeholder and restores the normal text color when typing starts.
    ''' </summary>
    Private Sub txtuseraccountname_KeyDown(sender As Object, e As KeyEventArgs) Handles txtuseraccountname.KeyDown
        If txtuseraccountname.Text = "New account name" Then
            txtuseraccountname.Text = ""
            txtuseraccountname.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        End If
    End Sub

End Class
