' Builds the lab simulator form's screens for two kinds of image question: drag-and-drop answers
' and hotspot clicks. Layout and answer data come from OleDb tables filtered by lab_ind. Answer
' options are shuffled into the AnsRnd column and then read back in that order to fill a pool of
' draggable labels, which are dropped onto placeholder labels positioned from stored coordinates.
' Before a screen shows earlier answers, a profile file in the lab_conf folder is replayed into
' the user-answer tables (DragNDrop_Imagetype1userans, HsIconCoord). A separate routine checks the
' registry for an installed reader version before it opens the manual form.
Imports System.data
Imports System.data.oledb
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmlabsimulator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns each visible Label row stored for the question into a drop target. Rows are matched to
    ''' lbldragans by position, so row n configures lbldragans(n), and the array must already hold
    ''' at least as many labels as there are rows. Each call adds the two handlers again, so calling
    ''' it twice on the same labels attaches each handler twice.
    ''' </summary>
    Private Sub dispansboxes()
        Dim cmd1 As OleDbCommand
        Dim i As Integer = 0
        cmd1 = New OleDbCommand("select * from DragNdropimgcoord where Qid=? and Ctltype='Label' and CtlVisible= yes", con)
        cmd1.Parameters.AddWithValue("?", lab_ind)
        Dim objrs1 As OleDbDataReader = cmd1.ExecuteReader
        While (objrs1.Read = True)
            ' The string "True" is converted by VB to the Boolean True.
            lbldragans(i).Visible = "True"
            lbldragans(i).Top = CInt(objrs1.Item("CtlTop"))
            lbldragans(i).Left = CInt(objrs1.Item("CtlLeft"))
            lbldragans(i).Width = CInt(objrs1.Item("CtlWidth"))
            lbldragans(i).Height = CInt(objrs1.Item("CtlHeight"))
            ' The placeholder text marks the slot as empty until lbldragans_dragdrop replaces it
            ' with an option's text.
            lbldragans(i).Text = "PlaceHolder"
            lbldragans(i).AllowDrop = True
            AddHandler lbldragans(i).DragDrop, AddressOf lbldragans_dragdrop
            AddHandler lbldragans(i).DragEnter, AddressOf lbldragans_dragenter
            i = i + 1
        End While
        objrs1.Close()
    End Sub

    ''' <summary>
    ''' Accepts only drags whose data is a Label object, which lbldragansopt_mousedown supplies;
    ''' anything else gets None, so no drop fires. No DragLeave handler is attached, so the border
    ''' set here stays after the pointer leaves.
    ''' </summary>
    Private Sub lbldragans_dragenter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim lbl3 As Label
        lbl3 = CType(sender, Label)
        If e.Data.GetDataPresent(GetType(Label)) Then
            e.Effect = DragDropEffects.Copy
            lbl3.BorderStyle = BorderStyle.FixedSingle
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Copies the dragged option's text, Tag (its AnsSrNo) and colour into the target slot, so the
    ''' slot's Tag then identifies the placed answer. The source label keeps its values, and a
    ''' second drop on the same slot overwrites the first. AutoSize lets the slot resize to the new
    ''' text, replacing the stored width and height.
    ''' </summary>
    Private Sub lbldragans_dragdrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim lbl1 As Label
        Dim lbl2 As Label
        Dim strgtext As String
        lbl1 = e.Data.GetData(GetType(Label))
        strgtext = lbl1.Text
        lbl2 = CType(sender, Label)
        lbl2.BorderStyle = BorderStyle.FixedSingle
        lbl2.Text = strgtext
        lbl2.Tag = lbl1.Tag
        lbl2.BackColor = lbl1.BackColor
        lbl2.AutoSize = True
    End Sub

    ''' <summary>
    ''' Shuffles the question's visible options. It fills arr with a random permutation of the
    ''' AnsSrNo range minval to maxval and writes each slot into AnsRnd, then builds the option
    ''' labels in that order. The shuffle runs only when the first row's AnsRnd is null or 0; any
    ''' other stored value keeps the existing order.
    ''' </summary>
    Private Sub dispdragtypeansoption()
        Dim conttypeiter As Short
        Dim cmd3 As OleDbCommand
        Dim i_loop As Short
        ' arr has 13 entries (0 to 12), so the range maxval - minval can span at most 13 options,
        ' matching the 13 labels built by create_labelforansoption.
        Dim arr(12) As Short
        Dim myvar1 As Short
        Dim maxval As Short
        Dim minval As Short
        cmd3 = New OleDbCommand("select min(AnsSrNo),max(AnsSrNo) from DragNDrop_ImageType where QID=? and AnsCtlVisible=yes", con)
        cmd3.Parameters.AddWithValue("?", lab_ind)
        Dim objrs3 As OleDbDataReader = cmd3.ExecuteReader
        objrs3.Read()
        ' If no visible rows exist, min and max return null, and CShort on DBNull throws.
        minval = CShort(objrs3.Item(0))
        maxval = CShort(objrs3.Item(1))
        objrs3.Close()
        cmd3 = New OleDbCommand("select * from DragNDrop_ImageType where QID=? and AnsCtlVisible=yes", con)
        cmd3.Parameters.AddWithValue("?", lab_ind)
        objrs3 = cmd3.ExecuteReader
        If objrs3.HasRows = True Then
            objrs3.Read()
            ' A null AnsRnd is treated as 0, so a question that has never been shuffled takes the
            ' shuffle branch.
            Select Case IIf(IsDBNull(objrs3.Item("AnsRnd")), 0, objrs3.Item("AnsRnd"))
                Case 0
                    For conttypeiter = 0 To maxval - minval
Recheck:
                        ' Randomize reseeds from the system timer before every draw.
                        Randomize()
                        ' Rnd returns a value in [0, 1), so for minval 1 and maxval 4 this is
                        ' Int(4 * Rnd() + 1), giving a value from 1 to 4.
                        myvar1 = CShort(Int(((maxval - minval) + 1) * Rnd() + minval))
                        ' Compares the candidate with every slot from 0 to maxval - minval; a
                        ' match jumps back to Recheck for a new draw, so each value is stored
                        ' once.
                        For i_loop = 0 To maxval - minval
                            If myvar1 = arr(i_loop) Then
                                GoTo Recheck
                            End If
                        Next
                        arr(conttypeiter) = myvar1
                        Try
                            ' Each slot is written as soon as it is drawn. If a write fails, a
                            ' message appears and the loop goes on to the next slot.
                            cmd3 = New OleDbCommand("Update DragNDrop_ImageType set AnsRnd =? where QID=? and AnsSrNo=? and AnsCtlVisible=yes", con)
                            cmd3.Parameters.AddWithValue("?", arr(conttypeiter))
                            cmd3.Parameters.AddWithValue("?", lab_ind)
                            ' This treats the AnsSrNo values as running minval to maxval with no
                            ' gaps; slot n of the shuffle is written to AnsSrNo n + minval.
                            cmd3.Parameters.AddWithValue("?", conttypeiter + minval)
                            cmd3.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox("Error in opening the recorset objct")
                        End Try
                    Next
            End Select
        End If
        objrs3.Close()
        ' The option labels are built only after the shuffle's reader closes, so they read the
        ' AnsRnd values just written.
        create_lblansoptionctlfordragtypeques()
    End Sub

    ''' <summary>
    ''' Creates 13 hidden option labels. Then, for each visible row, it reads AnsRnd and fetches the
    ''' row whose AnsSrNo equals that number, so the labels appear in shuffled order. For example,
    ''' AnsRnd values 3, 1, 2 put answer 3's text in label 0. An option for which checkforcaption
    ''' returns true stays hidden and uses no label index, so the visible labels stay contiguous
    ''' from index 0.
    ''' </summary>
    Private Sub create_lblansoptionctlfordragtypeques()
        create_labelforansoption()
        Dim cmd4 As OleDbCommand
        Dim i As Short = 0
        Dim tempans As Short
        Dim objrs4 As OleDbDataReader
        Dim objrs5 As OleDbDataReader
        Dim caption As String
        cmd4 = New OleDbCommand("select * from DragNDrop_ImageType where Qid=? and AnsCtlVisible=yes", con)
        cmd4.Parameters.AddWithValue("?", lab_ind)
        objrs5 = cmd4.ExecuteReader
        Do While objrs5.Read
            ' CShort throws on a null AnsRnd; dispdragtypeansoption fills the column before
            ' calling this method.
            tempans = CShort(objrs5.Item("AnsRnd"))
            cmd4 = New OleDbCommand("select AnsSrNo,Answer from DragNDrop_ImageType where AnsSrNo=? and QID=? and AnsCtlVisible=yes", con)
            cmd4.Parameters.AddWithValue("?", tempans)
            cmd4.Parameters.AddWithValue("?", lab_ind)
            objrs4 = cmd4.ExecuteReader()
            objrs4.Read()
            ' Item(1) is the Answer column of the inner select, the same value that is later put
            ' into the label's Text.
            caption = CStr(objrs4.Item(1))
            If Not checkforcaption(caption) = True Then
                lbldragansopt(i).Visible = True
                lbldragansopt(i).Text = CStr(objrs4.Item("Answer"))
                ' The Tag keeps AnsSrNo so that a drop can carry the option's identity into the
                ' target slot.
                lbldragansopt(i).Tag = objrs4.Item("AnsSrNo")
                i = i + 1
            Else
                lbldragansopt(i).Visible = False
            End If
            objrs4.Close()
        Loop
        objrs5.Close()
        setthelocation()
    End Sub

    ''' <summary>
    ''' Builds all 13 labels anew on each call and adds them to panelimagedragansoption. Labels from
    ''' an earlier call are not removed from the panel here.
    ''' </summary>
    Private Sub create_labelforansoption()
        ' Indices 0 to 12 are filled, one label for each of the 13 options the shuffle holds.
        ReDim lbldragansopt(12)
        Dim i As Integer
        i = 0
        For i = 0 To 12
            lbldragansopt(i) = New Label
            ' In VB, + binds tighter than &, so i + 1 is computed first, giving names
            ' lbldragtype1ansoption1 to lbldragtype1ansoption13.
            lbldragansopt(i).Name = "lbldragtype1ansoption" & i + 1
            lbldragansopt(i).Visible = False
            lbldragansopt(i).AutoSize = True
            lbldragansopt(i).BorderStyle = BorderStyle.FixedSingle
            lbldragansopt(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            lbldragansopt(i).BackColor = Color.Plum
            panelimagedragansoption.Controls.Add(lbldragansopt(i))
            AddHandler lbldragansopt(i).MouseDown, AddressOf lbldragansopt_mousedown
            AddHandler lbldragansopt(i).GiveFeedback, AddressOf lbldragansopt_givefeedback
        Next
    End Sub

    ''' <summary>
    ''' Starts a drag that carries the label object itself as data and allows only Copy; the drop
    ''' targets check for data of type Label. DoDragDrop does not return until the drag ends.
    ''' </summary>
    Private Sub lbldragansopt_mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim lbl2 As Label
        lbl2 = sender
        lbl2.DoDragDrop(lbl2, DragDropEffects.Copy)
    End Sub

    ''' <summary>
    ''' Uses its own cursors instead of the defaults: the form's icon when the effect includes Move,
    ''' and the hand cursor otherwise.
    ''' </summary>
    Private Sub lbldragansopt_givefeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        e.UseDefaultCursors = False
        If (e.Effect And DragDropEffects.Move) = DragDropEffects.Move Then
            Cursor.Current = New Cursor(Me.Icon.Handle)
        Else
            Cursor.Current = Cursors.Hand
        End If
    End Sub

    ''' <summary>
    ''' Arranges the 13 option labels in rows of three, starting at left 23 and top 12, with
    ''' 10-pixel gaps. Each new row is placed below the label three positions back, which is the
    ''' first label of the previous row, so the row spacing follows that label's height. For
    ''' example, label 0 at top 12 with height 20 puts label 3 at top 42. Hidden labels are
    ''' positioned too, and widths come from each label's AutoSize text.
    ''' </summary>
    Private Sub setthelocation()
        Dim iniLeft As Integer
        Dim iniTop As Integer
        Dim i As Integer
        iniLeft = 23
        iniTop = 12
        For i = 0 To 12
            If i = 0 Then
                lbldragansopt(i).Left = iniLeft
                lbldragansopt(i).Top = iniTop
            Else
                If i Mod 3 = 0 Then
                    iniTop = lbldragansopt(i - 3).Top + lbldragansopt(i - 3).Height + 10
                    lbldragansopt(i).Left = iniLeft
                    lbldragansopt(i).Top = iniTop
                Else
                    lbldragansopt(i).Left = lbldragansopt(i - 1).Left + lbldragansopt(i - 1).Width + 10
                    lbldragansopt(i).Top = iniTop
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Looks under HKLM\Software for the vendor key and its reader subkey, whose child subkeys are
    ''' named by version. If a version of 8 or higher is found, it sets blnlabmanual and shows a new
    ''' frmlabs; otherwise it offers to open the download page through explorer.exe.
    ''' </summary>
    Private Sub checkforadobereader_toopenthemanual()
        Dim objrs As Microsoft.Win32.RegistryKey
        Dim objrsver As Microsoft.Win32.RegistryKey
        Dim objreg As Microsoft.Win32.RegistryKey
        Dim path As String = ""
        Dim errNumber As Integer
        errNumber = 0
        Dim blnfound As Boolean = False
        ' OpenSubKey returns Nothing when the vendor key is absent, which leads to the
        ' not-installed message below.
        objrs = Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Adobe")
        If objrs IsNot Nothing Then
            objrsver = objrs.OpenSubKey("Acrobat Reader")
            If (Not objrsver Is Nothing) Then
                Dim VerCollection() As String
                Dim Value As String
                VerCollection = objrsver.GetSubKeyNames()
                ' path ends up holding the name of the last subkey enumerated, and that name is
                ' the version compared below; a subkey named "9.0", for example, gives 9. blnfound
                ' becomes true as soon as any version subkey exists, and each such subkey is
                ' expected to contain InstallPath.
                For Each Value In VerCollection
                    path = Value
                    objreg = objrsver.OpenSubKey(Value & "\InstallPath", False)
                    Dim objeeecitutable As String
                    objeeecitutable = objreg.GetValue("")
                    blnfound = True
                    objreg.Close()
                Next Value
                objrsver.Close()
                objrs.Close()
            Else
                blnfound = False
                ' When the vendor key exists but the reader subkey does not, the method returns
                ' without any message, unlike the branch for a missing vendor key.
                Exit Sub
            End If
        Else
            blnfound = False
        End If
        If blnfound Then
            ' CDbl parses the subkey name using the current culture; a name that is not a number
            ' throws.
            If CDbl(path) >= 8 Then
                blnlabmanual = True
                Dim frmobj As New frmlabs
                frmobj.Show()
            Else
                MsgBox("Acrobat 8.0 or higher version is required")
                If MsgBox("Do you want to install?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    errNumber = Shell("explorer.exe http://get.adobe.com/reader/", AppWinStyle.NormalFocus)
                Else
                    Exit Sub
                End If
            End If
        Else
            MsgBox("Acrobat Reader is not installed")
            If MsgBox("Do you want to install?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                errNumber = Shell("explorer.exe http://get.adobe.com/reader/", AppWinStyle.NormalFocus)
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the drag-image question without restoring any earlier answers;
    ''' proctodisplay_dragdropimagetype1ques also replays the saved ones.
    ''' </summary>
    Private Sub proctodisp_dragdropimagetype1ques()
        proctofind_numsubqus()
        display_imagetype1ques()
    End Sub

    Private Sub proctodisplay_dragdropimagetype1ques()
        proctofind_numsubqus()
        display_imagetype1ques()
        ' Earlier placements are shown only when the profile file supplied at least one stored
        ' placement.
        If check_anssel() = True Then
            display_ansselected_fordragdropimagetype1qus()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the saved drag placements for the question. It deletes the question's
    ''' DragNDrop_Imagetype1userans rows, resets userans to False, chooses the profile file by
    ''' profile name, and replays the file's lines into both tables. Returns true when at least one
    ''' placement row now exists.
    ''' </summary>
    Private Function check_anssel() As Boolean
        Dim cmdans As OleDbCommand
        Dim objrsans As OleDbDataReader
        Dim proffilename As String = ""
        Dim profind As Integer
        Dim strpath As String = ""
        Dim line As String = ""
        cmdans = New OleDbCommand("delete * from DragNDrop_Imagetype1userans where Qid=?", con)
        cmdans.Parameters.AddWithValue("?", lab_ind)
        cmdans.ExecuteNonQuery()
        cmdans = New OleDbCommand("update DragNDrop_Imagetype1qus set userans = ? where qid=?", con)
        cmdans.Parameters.AddWithValue("?", False)
        cmdans.Parameters.AddWithValue("?", lab_ind)
        cmdans.ExecuteNonQuery()
        ' An empty profile and "DefaultProfile" both read the lab's file name from labex_expln.
        ' Any other profile looks it up in lab_conf using the index from fetch_profindex.
        If gstrlabprofile = "" Then
            cmdans = New OleDbCommand("select lab_conf_filename from labex_expln where labind=?", con)
            cmdans.Parameters.AddWithValue("?", lab_ind)
            objrsans = cmdans.ExecuteReader
            If objrsans.HasRows = True Then
                objrsans.Read()
                proffilename = CStr(objrsans(0))
            End If
            objrsans.Close()
        ElseIf gstrlabprofile = "DefaultProfile" Then
            cmdans = New OleDbCommand("select lab_conf_filename from labex_expln where labind=?", con)
            cmdans.Parameters.AddWithValue("?", lab_ind)
            objrsans = cmdans.ExecuteReader
            If objrsans.HasRows = True Then
                objrsans.Read()
                proffilename = CStr(objrsans(0))
            End If
            objrsans.Close()
        ElseIf gstrlabprofile <> "" And gstrlabprofile <> "DefaultProfile" Then
            profind = fetch_profindex()
            cmdans = New OleDbCommand("select lab_conf_filename from lab_conf where labind=? and profind=?", con)
            cmdans.Parameters.AddWithValue("?", lab_ind)
            cmdans.Parameters.AddWithValue("?", profind)
            objrsans = cmdans.ExecuteReader
            If objrsans.HasRows = True Then
                objrsans.Read()
                proffilename = CStr(objrsans(0))
            End If
            objrsans.Close()
        End If
        ' The name "UA" leaves strpath empty, so File.Exists returns false and the tables stay
        ' cleared. A missing row leaves only the folder path, which File.Exists also reports as
        ' false.
        If proffilename <> "UA" Then
            strpath = App_path() & "\lab_conf\" & proffilename
        End If
        If (File.Exists(strpath)) Then
            Dim fs As FileStream = New FileStream(strpath, FileMode.Open, FileAccess.Read)
            Dim sr As StreamReader = New StreamReader(fs)
            Dim Lines As String() = Nothing
            While sr.Peek <> -1
                line = sr.ReadLine()
                line = Trim(line)
                If line <> "" Then
                    ' A dti1 line has colon-separated fields: the tag, then top, left, width,
                    ' height and image index. "dti1:10:20:30:40:2" stores top 10, left 20, width
                    ' 30, height 40 and imgind 2. A line with fewer than six fields throws
                    ' IndexOutOfRange.
                    If InStr(line, "dti1") = 1 Then
                        Lines = Split(line, ":")
                        Dim temp As String
                        Dim dragctltop As Single
                        Dim dragctlleft As Single
                        Dim dragctlwidth As Single
                        Dim dragctlheight As Single
                        Dim dragimgind As Integer
                        temp = Lines(1)
                        dragctltop = CSng(Trim(temp))
                        temp = Lines(2)
                        dragctlleft = CSng(Trim(temp))
                        temp = Lines(3)
                        dragctlwidth = CSng(Trim(temp))
                        temp = Lines(4)
                        dragctlheight = CSng(Trim(temp))
                        temp = Lines(5)
                        ' The Single from CSng is converted to Integer on assignment, rounding to
                        ' the nearest even number at .5.
                        dragimgind = CSng(Trim(temp))
                        cmdans = New OleDbCommand("insert into DragNDrop_Imagetype1userans(Ctltop,Ctlleft,Ctlwidth,Ctlheight,imgind,Qid) values(?,?,?,?,?,?)", con)
                        cmdans.Parameters.AddWithValue("?", dragctltop)
                        cmdans.Parameters.AddWithValue("?", dragctlleft)
                        cmdans.Parameters.AddWithValue("?", dragctlwidth)
                        cmdans.Parameters.AddWithValue("?", dragctlheight)
                        cmdans.Parameters.AddWithValue("?", dragimgind)
                        cmdans.Parameters.AddWithValue("?", lab_ind)
                        cmdans.ExecuteNonQuery()
                    ElseIf InStr(line, "imagetype1userans") = 1 Then
                        Lines = Split(line, ":")
                        Dim temp As String
                        Dim dragtype1userans As Boolean
                        temp = Lines(1)
                        dragtype1userans = CBool(Trim(temp))
                        cmdans = New OleDbCommand("update DragNDrop_Imagetype1qus set userans = ? where qid=?", con)
                        cmdans.Parameters.AddWithValue("?", dragtype1userans)
                        cmdans.Parameters.AddWithValue("?", lab_ind)
                        cmdans.ExecuteNonQuery()
                    End If
                End If
            End While
            sr.Close()
        End If
        ' Because the rows were deleted first, the result is true only if the file supplied at
        ' least one dti1 line.
        cmdans = New OleDbCommand("select * from DragNDrop_Imagetype1userans where Qid=?", con)
        cmdans.Parameters.AddWithValue("?", lab_ind)
        objrsans = cmdans.ExecuteReader
        If objrsans.HasRows = True Then
            check_anssel = True
        Else
            check_anssel = False
        End If
        objrsans.Close()
    End Function

    ''' <summary>
    ''' Shows a hotspot question. It makes the panel and pictures visible, builds the question text,
    ''' loads the question's stored PictureBox image from the application folder, and places the
    ''' image 10 pixels below lblques1. It then lays out the table panel and restores the saved
    ''' click.
    ''' </summary>
    Private Sub proctodisp_hotspottypequestion()
        panelques.Visible = True
        picdragdrop.Visible = True
        picdragdropcorans.Visible = True
        proctodisphotspotques()
        creating_lblques1lablefor_dragimagetypeques()
        Dim cmd As OleDbCommand
        Dim objrs As OleDbDataReader
        cmd = New OleDbCommand("select * from HSImgCoord where Qid=? and CtlType='PictureBox'", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        objrs = cmd.ExecuteReader
        If objrs.HasRows = True Then
            objrs.Read()
            ' If CtlPath is absolute, Path.Combine returns it unchanged. Image.FromFile keeps the
            ' file locked while the image is in use.
            picdragdrop.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, objrs.Item("CtlPath")))
            ' Column 7 is read by position, so this depends on the column order of HSImgCoord.
            strdrhsimagepath = CStr(objrs.Item(7))
            picdragdrop.SizeMode = PictureBoxSizeMode.AutoSize
            picdragdrop.Top = lblques1.Top + lblques1.Height + 10
            picdragdrop.Left = 11
        End If
        objrs.Close()
        setthe_deftablepanellayout()
        display_hotspot_ansselected()
    End Sub

    ''' <summary>
    ''' Replays the profile file into HsIconCoord, then reads column 8 of the question's PictureBox
    ''' row by position. True shows the correct image and removes picdragdropcorans from its
    ''' container; false shows the incorrect marker; if there is no row, nothing is shown.
    ''' </summary>
    Private Sub display_hotspot_ansselected()
        Dim cmdhs As OleDbCommand
        Dim objhs As OleDbDataReader
        Dim blnans As Boolean
        Dim proffilename As String = ""
        ' This must run before the select below, because it empties HsIconCoord and refills it
        ' from the file.
        fetch_ansfromfile_hotspottypequs()
        cmdhs = New OleDbCommand("select * from HsIconCoord where QID=? and CtlType='PictureBox'", con)
        cmdhs.Parameters.AddWithValue("?", lab_ind)
        objhs = cmdhs.ExecuteReader
        If objhs.HasRows = True Then
            objhs.Read()
            blnans = CBool(objhs.Item(8))
            If blnans = True Then
                display_hotspotcorimage()
                picdragdropcorans.Parent = Nothing
                picdragdropcorans.Visible = "False"
            ElseIf blnans = False Then
                disply_hotspotincorimage()
            End If
        End If
        objhs.Close()
        If Not lblcoransrev Is Nothing Then
            lblcoransrev.Visible = "False"
        End If
    End Sub

    ''' <summary>
    ''' Empties HsIconCoord for all questions (the delete has no filter), chooses the profile file
    ''' by profile name, and inserts one row per non-blank line. Every non-blank line is read as a
    ''' hotspot record with at least ten colon-separated fields; fields 0 and 7 are skipped. For
    ''' example, "hs:pic1:PictureBox:5:6:70:80:0:a.gif:True" stores top 5, left 6, width 70, height
    ''' 80, path a.gif and AnsCor True. A line with fewer than ten fields throws IndexOutOfRange.
    ''' </summary>
    Private Sub fetch_ansfromfile_hotspottypequs()
        Dim cmdhsqus As OleDbCommand
        Dim objhsqus As OleDbDataReader
        Dim proffilename As String = ""
        Dim profind As Integer
        Dim pathproffile As String = ""
        Dim line As String = ""
        Dim ctlname As String = ""
        Dim ctltype As String = ""
        Dim ctltop As Single
        Dim ctlleft As Single
        Dim ctlwidth As Single
        Dim ctlheight As Single
        Dim ctlansselected As Boolean
        Dim ctlpath As String = ""
        cmdhsqus = New OleDbCommand("delete from HsIconCoord ", con)
        cmdhsqus.ExecuteNonQuery()
        If gstrlabprofile = "" Then
            cmdhsqus = New OleDbCommand("select lab_conf_filename from labex_expln where labind=?", con)
            cmdhsqus.Parameters.AddWithValue("?", lab_ind)
            objhsqus = cmdhsqus.ExecuteReader
            If objhsqus.HasRows = True Then
                objhsqus.Read()
                proffilename = CStr(objhsqus(0))
            End If
            objhsqus.Close()
        ElseIf gstrlabprofile = "DefaultProfile" Then
            cmdhsqus = New OleDbCommand("select lab_conf_filename from labex_expln where labind=?", con)
            cmdhsqus.Parameters.AddWithValue("?", lab_ind)
            objhsqus = cmdhsqus.ExecuteReader
            If objhsqus.HasRows = True Then
                objhsqus.Read()
                proffilename = CStr(objhsqus(0))
            End If
            objhsqus.Close()
        ElseIf gstrlabprofile <> "" Then
            profind = fetch_profindex()
            cmdhsqus = New OleDbCommand("select lab_conf_filename from lab_conf where labind=? and profind=?", con)
            cmdhsqus.Parameters.AddWithValue("?", lab_ind)
            cmdhsqus.Parameters.AddWithValue("?", profind)
            objhsqus = cmdhsqus.ExecuteReader

            If objhsqus.HasRows = True Then
                objhsqus.Read()
                proffilename = CStr(objhsqus(0))
            End If
            objhsqus.Close()
        End If
        ' As in check_anssel, the name "UA" or a missing row leaves no readable file, so
        ' HsIconCoord stays empty.
        If proffilename <> "UA" Then
            pathproffile = App_path() & "\lab_conf\" & proffilename
        End If
        If (File.Exists(pathproffile)) Then
            Dim fs As FileStream = New FileStream(pathproffile, FileMode.Open, FileAccess.Read)
            Dim sr As StreamReader = New StreamReader(fs)
            Dim Lines As String() = Nothing
            While sr.Peek <> -1
                line = sr.ReadLine()
                line = Trim(line)
                If line <> "" Then
                    Lines = Split(line, ":")
                    Dim temp As String
                    temp = Lines(1)
                    temp = Trim(temp)
                    ctlname = CStr(temp)
                    temp = Lines(2)
                    temp = Trim(temp)
                    ctltype = CStr(temp)
                    temp = Lines(3)
                    temp = Trim(temp)
                    ctltop = CSng(temp)
                    temp = Lines(4)
                    temp = Trim(temp)
                    ctlleft = CSng(temp)
                    temp = Lines(5)
                    temp = Trim(temp)
                    ctlwidth = CSng(temp)
                    temp = Lines(6)
                    temp = Trim(temp)
                    ctlheight = CSng(temp)
                    temp = Lines(8)
                    temp = Trim(temp)
                    ctlpath = CStr(temp)
                    temp = Lines(9)
                    temp = Trim(temp)
                    ctlansselected = CBool(temp)
                    cmdhsqus = New OleDbCommand("insert into HsIconCoord(CtlName,CtlType,Ctltop,CtlLeft,CtlWidth,CtlHeight,QID,CtlPath,AnsCor)values(?,?,?,?,?,?,?,?,?)", con)
                    cmdhsqus.Parameters.AddWithValue("?", ctlname)
                    cmdhsqus.Parameters.AddWithValue("?", ctltype)
                    cmdhsqus.Parameters.AddWithValue("?", ctltop)
                    cmdhsqus.Parameters.AddWithValue("?", ctlleft)
                    cmdhsqus.Parameters.AddWithValue("?", ctlwidth)
                    cmdhsqus.Parameters.AddWithValue("?", ctlheight)
                    cmdhsqus.Parameters.AddWithValue("?", lab_ind)
                    cmdhsqus.Parameters.AddWithValue("?", ctlpath)
                    cmdhsqus.Parameters.AddWithValue("?", ctlansselected)
                    cmdhsqus.ExecuteNonQuery()

                End If
            End While
            sr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same as display_hotspot_ansselected, but without replaying the profile file: it uses
    ''' whatever HsIconCoord already holds and calls the "1" variants of the image routines.
    ''' </summary>
    Private Sub display_hotspot_ansselected1()
        Dim cmdhs As OleDbCommand
        Dim objhs As OleDbDataReader
        Dim blnans As Boolean
        Dim proffilename As String = ""
        cmdhs = New OleDbCommand("select * from HsIconCoord where QID=? and CtlType='PictureBox'", con)
        cmdhs.Parameters.AddWithValue("?", lab_ind)
        objhs = cmdhs.ExecuteReader
        If objhs.HasRows = True Then
            objhs.Read()
            blnans = CBool(objhs.Item(8))
            If blnans = True Then
                display_hotspotcorimage1()
                picdragdropcorans.Parent = Nothing
                picdragdropcorans.Visible = "False"
            ElseIf blnans = False Then
                disply_hotspotincorimage1()
            End If
        End If
        objhs.Close()
        If Not lblcoransrev Is Nothing Then
            lblcoransrev.Visible = "False"
        End If
    End Sub

    ''' <summary>
    ''' Shows the incorrect marker at the hotspot coordinates stored in HsIconCoord for the
    ''' question's PictureBox row. If there is no such row, nothing changes.
    ''' </summary>
    Private Sub disply_hotspotincorimage()
        Dim cmd As OleDbCommand
        Dim objrs As OleDbDataReader
        Dim ctltop As Single
        Dim ctlleft As Single
        Dim ctlheight As Single
        Dim ctlwidth As Single
        Dim proffilename As String = ""
        cmd = New OleDbCommand("select * from HsIconCoord where QID=? and CtlType='PictureBox'", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        objrs = cmd.ExecuteReader
        If objrs.HasRows = True Then
            objrs.Read()
            ctlleft = CSng(objrs("CtlLeft"))
            ctltop = CSng(objrs("CtlTop"))
            ctlheight = CSng(objrs("CtlHeight"))
            ctlwidth = CSng(objrs("CtlWidth"))
            ' Making picdragdrop the parent makes the stored top and left relative to the picture,
            ' so the marker moves with the image.
            pichsclk.Parent = picdragdrop
            pichsclk.BringToFront()
            pichsclk.Visible = "True"
            pichsclk.Top = ctltop
            pichsclk.Left = ctlleft
            pichsclk.Width = ctlwidth
            pichsclk.Height = ctlheight
            pichsclk.Image = Image.FromFile(IO.Path.Combine(App_path, "incorrect.gif"))
            ' AutoSize resizes the marker to incorrect.gif, replacing the stored width and height
            ' set just above.
            pichsclk.SizeMode = PictureBoxSizeMode.AutoSize
        End If
    End Sub
End Class
