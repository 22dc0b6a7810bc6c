Imports System.IO
Imports System.Data.OleDb

''' <summary>
''' The parts of the lab window that start, verify and close a lab, and the displays of the lab
''' types whose routines were missing (DTM, DTI1, HS, DTMI). Where frmlabsimulator1 (DTI2) holds the
''' same step, this follows it, on the DragNDrop_Imagetype1 tables.
''' </summary>
Partial Public Class frmlabsimulator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label arrays shared by the drag layouts. lblimagecorans stays Nothing until the first wrong
    ''' DTI verify builds it, and saveandverifylab tests for Nothing so that it is built only once
    ''' per form.
    ''' </summary>
    Dim lbldragtype2qus(), lbldragtype2qusrev(), lbldragtype2ansrev(), lbldragansopt(), lblimagecorans() As Label
    ''' <summary>
    ''' lblcoransrev is created on the first wrong DTI verify and only moved and shown after that.
    ''' lblques is the question label built by proctodisphotspotques, and the DTM and DTMI layouts
    ''' place their controls under it.
    ''' </summary>
    Dim lblcoransrev, lblques As Label
    ''' <summary>
    ''' picopt holds the DTI1 option pictures in ImgInd order; save_dragdropimagetype1ans looks one
    ''' up as picopt(pictag - 1), so it relies on the i-th picture carrying Tag i+1. picopt1 holds
    ''' the DTMI question pictures, each tagged with its Qimgpath. Both arrays keep one empty
    ''' element at the end.
    ''' </summary>
    Dim picopt(), picopt1() As PictureBox
    Dim panelcorimg() As Panel

    ''' <summary>
    ''' Shows the lab of lab_type (frmlabs.procto_loadform sets lab_ind and lab_type first) with its
    ''' saved answers, then sets Show Answer and Verify from the profile, as frmlabsimulator1 does.
    ''' </summary>
    Private Sub frmlabsimulator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Per-load state is reset here. intLblsTops gets 11 slots (0 to 10), and
        ' proctodisphotspotques sets slot 0. The drag arrays shrink to one empty element, so a
        ' reopened form starts with no selections from an earlier lab.
        ReDim intLblsTops(10)
        ReDim dragarray(0)
        ReDim dragarrayname(0)
        ' An unknown lab_type matches no case and shows nothing.
        Select Case lab_type
            Case "DTM"
                proctodisp_dragmatchtypeques()
            Case "DTM1"
                proctodisp_dragmatchtype1ques()
            Case "DTI"
                proctodisp_dragdropimagetypeques()
            Case "DTI1"
                proctodisplay_dragdropimagetype1ques()
            Case "HS"
                proctodisp_hotspottypequestion()
            Case "DTMI"
                proctodisp_dragimagematchtypeques()
        End Select
        ' This comes after the Select, so the profile's settings are the last ones applied to
        ' these three buttons.
        frmlabsimulator1.procto_endisshowansverifyansbut(butshowans, butverify, butnext)
        ' The relayout of WndProc's WM_SIZE, which Mono never delivers.
        AddHandler Me.Resize, AddressOf frmlabsimulator_Resize
    End Sub

    Private Sub frmlabsimulator_Resize(ByVal sender As Object, ByVal e As EventArgs)
        ' Minimizing also raises Resize. The layouts are skipped then and run again on the Resize
        ' that restoring raises.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' DTM and DTM1 share one relayout. DTMI has none, so its pictures keep the positions set
        ' at load.
        Select Case lab_type
            Case "DTM", "DTM1"
                Call setscreenfor_dragtype2quesinresizemode()
            Case "DTI"
                Call setscreenfor_dragimagetypequesinresizemode()
            Case "DTI1"
                Call setscreenfor_dragimagetype1quesinresizemode()
            Case "HS"
                Call setscreenfor_hotspottypeques()
        End Select
    End Sub

    ''' <summary>
    ''' Saves and grades the lab (answer file included) when the learner leaves it, as
    ''' frmlabsimulator1_FormClosing does. A DTI1 lab not yet completed is judged on its last
    ''' sub-question, whose placed picture is kept.
    ''' </summary>
    Private Sub frmlabsimulator_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only UserClosing saves. A Me.Close from butexit also arrives with this reason, while
        ' other close reasons, such as Windows shutting down, skip the save.
        If e.CloseReason = CloseReason.UserClosing Then
            ' Both global flags are cleared so that the next lab opened does not start in verify
            ' or lab-manual mode.
            gblnverify = False
            blnlabmanual = False
            ' check_userans is False when userans on the first row is not yes, or when the lab has
            ' no row at all. Grading runs only when cntsubqid is also 1.
            If lab_type = "DTI1" AndAlso check_userans() = False AndAlso cntsubqid = 1 Then
                ' userans is set only when both checks pass. The placed picture is saved whether
                ' or not they pass.
                If checkanscorfor_imagetype1() AndAlso checkimage_insertedincorrectslot() Then
                    ' The update filters only on qid, so it marks every sub-question row of the
                    ' lab.
                    Dim cmd As New OleDbCommand("update DragNDrop_Imagetype1qus set userans=yes where qid=?", con)
                    cmd.Parameters.AddWithValue("?", lab_ind)
                    cmd.ExecuteNonQuery()
                End If
                ' pictag still holds the last picture let go, so that picture is the one written.
                save_dragdropimagetype1ans()
            End If
            ' Every lab type goes through the common save, and DTI1 goes through it after its own
            ' save above.
            save_labanswers()
            frm_load_labs = False
        End If
    End Sub

    Private Sub butexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butexit.Click
        Me.Close()
    End Sub

    Private Sub lblfeedback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblfeedback.Click
        Dim obj As New frmsendfeedback
        obj.ShowDialog()
        obj.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
    End Sub

    ''' <summary>Turns the option picture the menu was opened on (frmlabsimulator1's rot90*).</summary>
    Private Sub rot90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rot90vertical.Click, rot90horz.Click, rot90verthorz.Click
        ' SourceControl is the control the menu was opened on. In the code shown,
        ' ContextMenuStrip1 is attached to the DTI1 option pictures, so the cast finds a
        ' PictureBox there.
        Dim pb As PictureBox = CType(ContextMenuStrip1.SourceControl, PictureBox)
        Dim ab As Bitmap = pb.Image
        If (ab IsNot Nothing) Then
            ' RotateFlip changes the bitmap in place. Rotate270FlipX and Rotate90FlipX swap width
            ' and height, so a 40x20 picture becomes 20x40. Rotate180FlipX mirrors the picture top
            ' to bottom and keeps its size.
            If sender Is rot90vertical Then
                ab.RotateFlip(RotateFlipType.Rotate270FlipX)
            ElseIf sender Is rot90horz Then
                ab.RotateFlip(RotateFlipType.Rotate90FlipX)
            Else
                ab.RotateFlip(RotateFlipType.Rotate180FlipX)
            End If
            ' Clearing the image and then assigning the same bitmap again makes the PictureBox
            ' take the changed bitmap, and with AutoSize it also picks up the swapped size.
            pb.Image = Nothing
            pb.Image = ab
        End If
    End Sub

    ''' <summary>
    ''' Verify: saves and grades the answer (Modsavelabs), then says it is right or marks it as the
    ''' "VERIFY MODE" routines do.
    ''' </summary>
    Sub saveandverifylab()
        ' The save runs first because the checks below (checkanscor, AnsCor in HsIconCoord) read
        ' results that it writes.
        save_labanswers()
        Select Case lab_type
            Case "DTM", "DTM1"
                ' Earlier review marks are removed first, so pressing Verify again redraws the
                ' marks instead of stacking them.
                remove_dragmatchtypeansinrev()
                If lab_type = "DTM" Then
                    dispdragmatchtypeansselected_inverifymode()
                Else
                    dispdragtypematchtype1ansselected_inverifymode()
                End If
                procto_verifymatchtypeans()
            Case "DTI"
                dispiamgetypeansselected_inverifymode()
                ' A correct answer clears gblnverify. Otherwise a copy of the exhibit is shown
                ' below the original with the correct answers on it.
                If checkanscor() = True Then
                    MsgBox("Answers are correct")
                    gblnverify = False
                Else
                    If lblcoransrev Is Nothing Then
                        lblcoransrev = New Label()
                        lblcoransrev.AutoSize = True
                        lblcoransrev.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                        lblcoransrev.Text = "The correct answer for this particular question is displayed below"
                        panelques.Controls.Add(lblcoransrev)
                    End If
                    ' The label sits 25 px under the exhibit: with the exhibit at top 100 and
                    ' height 300, the label's top is 425.
                    lblcoransrev.Left = picdragdrop.Left
                    lblcoransrev.Top = picdragdrop.Top + picdragdrop.Height + 25
                    lblcoransrev.Visible = True
                    ' The copy shows the same Image instance as the exhibit and sizes itself to
                    ' it, so the stored CtlTop and CtlLeft offsets of the answer labels fall in
                    ' the same places on both.
                    picdragdropcorans.Parent = panelques
                    picdragdropcorans.Image = picdragdrop.Image
                    picdragdropcorans.SizeMode = PictureBoxSizeMode.AutoSize
                    picdragdropcorans.Visible = True
                    ' The DTI relayout runs now that the copy and its label are visible.
                    setscreenfor_dragimagetypequesinresizemode()
                    ' The answer labels are made on the first wrong verify only.
                    ' displayimagetypecorans then writes the correct answers into them on each
                    ' wrong verify.
                    If lblimagecorans Is Nothing Then create_labelforcoransonimage()
                    displayimagetypecorans()
                End If
            Case "HS"
                display_hotspot_ansselected1()
                ' Only the first HsIconCoord row of the question is read. If there is no row or
                ' AnsCor is false, no message appears and gblnverify is left as it was.
                Dim cmd As New OleDbCommand("select AnsCor from HsIconCoord where QID=?", con)
                cmd.Parameters.AddWithValue("?", lab_ind)
                Dim rs As OleDbDataReader = cmd.ExecuteReader
                If rs.Read() AndAlso CBool(rs(0)) Then
                    MsgBox("Answers are correct")
                    gblnverify = False
                End If
                rs.Close()
            Case "DTMI"
                Dim blncorrect As Boolean = True
                ' Only slots that have an answer image are checked. ImgInd 3 maps to slot 2, and
                ' if dragarray1(2) holds a different path, blncorrect becomes False.
                Dim cmd As New OleDbCommand("select * from DragNDrop_imagematchtype where Qid=? and Aimgpath<>'NA' order by ImgInd", con)
                cmd.Parameters.AddWithValue("?", lab_ind)
                Dim rs As OleDbDataReader = cmd.ExecuteReader
                Do While rs.Read
                    Dim intslot As Integer = rs("ImgInd") - 1
                    If dragarray1(intslot) <> rs("Aimgpath") Then blncorrect = False
                    ' Each row looks for the picture in the answer area whose Tag is the slot's
                    ' path. A right picture turns PaleGreen and a wrong one turns Red, and the
                    ' padding of 3 lets that colour show as a frame around the image. An empty
                    ' slot marks no picture.
                    For Each pb As PictureBox In panelimgcoord.Controls.OfType(Of PictureBox)()
                        If pb.Tag = dragarray1(intslot) Then
                            pb.Padding = New Padding(3)
                            pb.BackColor = IIf(dragarray1(intslot) = rs("Aimgpath"), Color.PaleGreen, Color.Red)
                        End If
                    Next
                Loop
                rs.Close()
                ' The message appears only when every checked slot matched.
                If blncorrect Then
                    MsgBox("Answers are correct")
                    gblnverify = False
                End If
        End Select
    End Sub

    ''' <summary>The slots of the DTI exhibit's copy that show the correct answers in verify mode.</summary>
    Private Sub create_labelforcoransonimage()
        ' There is room for 13 labels (0 to 12). Each visible Label row of DragNdropimgcoord gets
        ' one, counted in read order.
        ReDim lblimagecorans(12)
        Dim i As Integer = 0
        ' The stored coordinates are relative to the exhibit, which is why the labels are added to
        ' the copy picture and not to panelques. Their text is filled in later by
        ' displayimagetypecorans.
        Dim cmd As New OleDbCommand("select * from DragNdropimgcoord where Qid=? and Ctltype='Label' and CtlVisible= yes", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        While rs.Read
            lblimagecorans(i) = New Label()
            lblimagecorans(i).BorderStyle = BorderStyle.FixedSingle
            lblimagecorans(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            lblimagecorans(i).Top = CInt(rs.Item("CtlTop"))
            lblimagecorans(i).Left = CInt(rs.Item("CtlLeft"))
            picdragdropcorans.Controls.Add(lblimagecorans(i))
            i = i + 1
        End While
        rs.Close()
    End Sub

    ''' <summary>The lab_conf file of this lab and profile (as fetch_ansfromfile_dragimagetype finds it), or "".</summary>
    Private Function functoret_labconffile() As String
        Dim cmd As OleDbCommand
        ' The default profile, or no profile at all, takes its file name from labex_expln. Any
        ' other profile looks up the lab_conf row for this lab and the profile's index.
        If gstrlabprofile = "" Or gstrlabprofile = "DefaultProfile" Then
            cmd = New OleDbCommand("select lab_conf_filename from labex_expln where labind=?", con)
            cmd.Parameters.AddWithValue("?", lab_ind)
        Else
            cmd = New OleDbCommand("select lab_conf_filename from lab_conf where labind=? and profind=?", con)
            cmd.Parameters.AddWithValue("?", lab_ind)
            cmd.Parameters.AddWithValue("?", fetch_profindex())
        End If
        ' "UA" stands for "no file" when there is no row or the stored name is "UA". The ""
        ' returned then makes File.Exists false, so the readers below skip the file.
        Dim pfilename As String = "UA"
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        If rs.Read() Then pfilename = rs(0)
        rs.Close()
        If pfilename = "UA" Then Return ""
        Return App_path() & "\lab_conf\" & pfilename
    End Function

    ''' <summary>The question label (labex_expln.labqus) at the top of the question, and the explanation check.</summary>
    Private Sub proctodisphotspotques()
        ' ques stays "" when labex_expln has no row for this lab and type. The label is then empty
        ' and the explanation check is skipped.
        Dim ques As String = ""
        Dim typeques As New OleDbCommand("select labqus,labexpln from labex_expln where labind=? and labtype=?", con)
        typeques.Parameters.AddWithValue("?", lab_ind)
        typeques.Parameters.AddWithValue("?", lab_type)
        Dim quescoransexpln As OleDbDataReader = typeques.ExecuteReader
        If quescoransexpln.Read() Then
            ques = quescoransexpln(0)
            procto_checkforexpln(quescoransexpln(1))
        End If
        quescoransexpln.Close()
        lblques = New Label
        lblques.Location = New Point(23, 12)
        lblques.AutoSize = True
        ' The label's top (12) is recorded in slot 0 for other layout code to use.
        intLblsTops(0) = lblques.Top
        lblques.Font = New Font("Microsoft Sans Serif", 10, System.Drawing.FontStyle.Regular)
        lblques.Text = ques
        panelques.Controls.Add(lblques)
        ' A maximum width with height 0 makes the AutoSize label wrap, so an 800-wide panel wraps
        ' the question at 750.
        lblques.MaximumSize = New Size(panelques.Width - 50, 0)
        lblques.Visible = True
    End Sub

#Region "DTM and DTM1"
    ''' <summary>
    ''' DTM: the shuffled questions on the left (AnsRand), the answers as drop targets on the right,
    ''' and the selections saved in the answer file ("dtm:" lines).
    ''' </summary>
    Private Sub proctodisp_dragmatchtypeques()
        panelques.Visible = True
        proctodisphotspotques()
        ' The question label comes first because the answer controls are laid out under it. The
        ' table is then reset and refilled from the answer file before the questions are shuffled
        ' and the targets are made.
        setthe_deftablepanellayout()
        fetch_ansfromfile_dragndropmatchtype()
        randomizedragtype2_questionoptions()
        create_ctlfordragtype2ansoption()
        ' Each answer slot with a saved selection shows the question it was matched with. For
        ' example, AnsSrno 2 with AnsSel 4 puts row 4's Question into label index 1, with Tag 4
        ' and an AliceBlue background marking it as filled.
        Dim cmd As New OleDbCommand("select AnsSrno,AnsSel from DragNDrop_matchtype where QID=? and Ansctlvisible=yes and AnsSel<>0 order by AnsSrno", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        While rs.Read
            Dim cmdques As New OleDbCommand("select Question from DragNDrop_matchtype where QID=? and AnsSrno=?", con)
            cmdques.Parameters.AddWithValue("?", lab_ind)
            cmdques.Parameters.AddWithValue("?", rs("AnsSel"))
            Dim rsques As OleDbDataReader = cmdques.ExecuteReader
            If rsques.Read() Then
                lbldragtype2ans(rs("AnsSrno") - 1).Text = rsques(0)
                lbldragtype2ans(rs("AnsSrno") - 1).Tag = rs("AnsSel")
                lbldragtype2ans(rs("AnsSrno") - 1).BackColor = Color.AliceBlue
            End If
            rsques.Close()
        End While
        rs.Close()
        ' Sizes and tooltips are set after the texts are in, so they follow the texts shown.
        assignwidthandheight_todragtype2ctls()
        settooltipfordragtypeanswers()
    End Sub

    ''' <summary>Reads "dtm: AnsSrno:AnsSel:AnsRand" lines back (Modsavelabs.save_matchtypeanstofile).</summary>
    Private Sub fetch_ansfromfile_dragndropmatchtype()
        ' Every row is zeroed first, so a lab without a file, or a file with fewer lines, keeps no
        ' stale selection.
        Dim cmd As New OleDbCommand("update DragNDrop_matchtype set AnsSel=0,AnsRand=0 where QID=?", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        cmd.ExecuteNonQuery()
        Dim fname As String = functoret_labconffile()
        If File.Exists(fname) Then
            For Each ln As String In File.ReadAllLines(fname)
                ln = Trim(ln)
                ' The line must begin with "dtm:". A "dtm1:" line does not match, because its
                ' fourth character is "1" and not ":". Given "dtm: 3:5:2", buf(1)="3" is AnsSrno,
                ' buf(2)="5" is AnsSel and buf(3)="2" is AnsRand.
                If InStr(ln, "dtm:") = 1 Then
                    Dim buf() As String = Split(ln, ":")
                    ' OleDb "?" parameters are matched by position, so the AddWithValue calls
                    ' follow the order of the placeholders, with AnsSrno added last.
                    cmd = New OleDbCommand("update DragNDrop_matchtype set AnsSel=?,AnsRand=? where QID=? and AnsSrno=?", con)
                    cmd.Parameters.AddWithValue("?", CInt(Trim(buf(2))))
                    cmd.Parameters.AddWithValue("?", CInt(Trim(buf(3))))
                    cmd.Parameters.AddWithValue("?", lab_ind)
                    cmd.Parameters.AddWithValue("?", CInt(Trim(buf(1))))
                    cmd.ExecuteNonQuery()
                End If
            Next
        End If
    End Sub

    ''' <summary>DTM1: the options (Question) on the left, Tag = AnsInd.</summary>
    Private Sub dispdragmatchtype1ques()
        create_labeltodispques()
        ' The question labels are filled one after another, so gaps in AnsInd close up: AnsInd 1
        ' and 3 go into labels 0 and 1, tagged 1 and 3.
        Dim cnt As Integer = 0
        Dim cmd As New OleDbCommand("select AnsInd,Question from DragNDrop_matchtype1 where Qid=? and Question<>'NA' order by AnsInd", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        While rs.Read
            lbldragtype2qus(cnt).Visible = True
            lbldragtype2qus(cnt).Text = rs(1)
            lbldragtype2qus(cnt).Tag = rs(0)
            cnt = cnt + 1
        End While
        rs.Close()
    End Sub

    ''' <summary>DTM1: a blank target for each AnsInd that has an Answer (label AnsInd-1, as the save reads it).</summary>
    Private Sub dispdragmatchtype1ans()
        create_ctlfordragtype2ansoption()
        Dim cmd As New OleDbCommand("select AnsInd from DragNDrop_matchtype1 where Qid=? and Answer<>'NA' order by AnsInd", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        While rs.Read
            ' Targets are indexed by AnsInd - 1 instead, so gaps stay: Answer rows 2 and 4 show
            ' labels 1 and 3.
            lbldragtype2ans(rs(0) - 1).Visible = True
            lbldragtype2ans(rs(0) - 1).Text = ""
        End While
        rs.Close()
    End Sub

    ''' <summary>Reads "dtm1: AnsInd:AnsSel" lines back (Modsavelabs.save_matchtype1anstofile).</summary>
    Private Sub fetch_ansfromfile_dragndropmatchtype1()
        ' Every AnsSel is set to Null first, so lines missing from the file leave no old
        ' selection.
        Dim cmd As New OleDbCommand("update DragNDrop_matchtype1 set AnsSel=Null where Qid=?", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        cmd.ExecuteNonQuery()
        Dim fname As String = functoret_labconffile()
        If File.Exists(fname) Then
            For Each ln As String In File.ReadAllLines(fname)
                ln = Trim(ln)
                If InStr(ln, "dtm1:") = 1 Then
                    ' A limit of 3 keeps any colons inside the selection: "dtm1: 2:a:b" gives
                    ' AnsInd 2 and AnsSel "a:b". A blank selection leaves the row Null.
                    Dim buf() As String = Split(ln, ":", 3)
                    If Trim(buf(2)) <> "" Then
                        cmd = New OleDbCommand("update DragNDrop_matchtype1 set AnsSel=? where Qid=? and AnsInd=?", con)
                        cmd.Parameters.AddWithValue("?", Trim(buf(2)))
                        cmd.Parameters.AddWithValue("?", lab_ind)
                        cmd.Parameters.AddWithValue("?", CInt(Trim(buf(1))))
                        cmd.ExecuteNonQuery()
                    End If
                End If
            Next
        End If
    End Sub
#End Region

#Region "DTI1 (twins in frmlabsimulator1 on the DragNDrop_Imagetype2 tables)"
    Private Sub proctofind_numsubqus()
        Dim cmd As New OleDbCommand("select count(SubQID) from DragNDrop_Imagetype1qus where QID=?", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        If rs.Read() Then cntsubqid = CInt(rs(0))
        rs.Close()
        ' The display always starts again from the first sub-question.
        intsubqid = 1
    End Sub

    ''' <summary>Numbered sub-question labels (lblimgdragques) at the top of the question, with a trailing empty slot.</summary>
    Private Sub proctofetch_subquestions()
        ' The array starts with one element and grows after each row, so n sub-questions leave n+1
        ' elements with the last one empty.
        ReDim lblimgdragques(0)
        Dim cntsubques As Integer = 0
        Dim cmd As New OleDbCommand("select Subqus from DragNDrop_Imagetype1qus where Qid=? order by SubQID", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        While rs.Read()
            lblimgdragques(cntsubques) = New Label
            lblimgdragques(cntsubques).Visible = True
            lblimgdragques(cntsubques).AutoSize = True
            lblimgdragques(cntsubques).Text = CStr(cntsubques + 1) & ". " & rs(0)
            lblimgdragques(cntsubques).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            panelques.Controls.Add(lblimgdragques(cntsubques))
            ' The first label sits at (10,6), and each later one sits 10 px below the bottom of
            ' the one before it.
            If cntsubques = 0 Then
                lblimgdragques(cntsubques).Left = 10
                lblimgdragques(cntsubques).Top = 6
            Else
                lblimgdragques(cntsubques).Left = lblimgdragques(cntsubques - 1).Left
                lblimgdragques(cntsubques).Top = lblimgdragques(cntsubques - 1).Top + lblimgdragques(cntsubques - 1).Height + 10
            End If
            ReDim Preserve lblimgdragques(UBound(lblimgdragques) + 1)
            cntsubques += 1
        End While
        rs.Close()
    End Sub

    ''' <summary>
    ''' Shows sub-question intsubqid: the sub-questions (the current one in bold), the exhibit, and
    ''' its option pictures (lblopt/picopt, Tag = ImgInd) to drag onto the exhibit.
    ''' </summary>
    Sub display_imagetype1ques()
        ' lblopt is Nothing on the first display. On later ones, the previous sub-question's
        ' controls are removed first.
        If lblopt IsNot Nothing Then removeimagecontrols()
        pictag = 0
        panelques.Visible = True
        proctofetch_subquestions()
        ' The trailing empty slot is skipped: 3 sub-questions give UBound 3, so intlast is 2. The
        ' current sub-question, say intsubqid 2, is the one at index 1 that turns bold.
        Dim intlast As Integer = UBound(lblimgdragques) - 1
        lblimgdragques(intsubqid - 1).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)

        lblques1 = New Label
        lblques1.AutoSize = True
        lblques1.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Italic)
        lblques1.ForeColor = Color.FromKnownColor(KnownColor.ControlDarkDark)
        lblques1.Text = "Double click on the exhibit to enlarge (or to go back)"
        lblques1.Top = lblimgdragques(intlast).Top + lblimgdragques(intlast).Height + 10
        lblques1.Left = lblimgdragques(0).Left
        panelques.Controls.Add(lblques1)

        Dim strexpln As String = "NA"
        Dim cmd As New OleDbCommand("select * from DragNDrop_Imagetype1qus where Qid=? and SubQID=?", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        cmd.Parameters.AddWithValue("?", intsubqid)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        If rs.Read() Then
            ' Column 0 of the sub-question row is the exhibit's path under App_path. strexpln
            ' stays "NA" when no row matches.
            picdragdrop.Image = Image.FromFile(IO.Path.Combine(App_path(), rs(0)))
            strexpln = rs("Expln")
        End If
        rs.Close()
        picdragdrop.SizeMode = PictureBoxSizeMode.AutoSize
        picdragdrop.Visible = True
        strhtmlpath = checkforhtmlexpln()
        procto_checkexpln_forimagetype1(strexpln)

        lblques2 = New Label
        lblques2.AutoSize = True
        lblques2.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Italic)
        lblques2.ForeColor = Color.FromKnownColor(KnownColor.ControlDarkDark)
        lblques2.Text = "Drag the right option onto the exhibit"
        panelques.Controls.Add(lblques2)

        ReDim lblopt(0)
        ReDim picopt(0)
        Dim i As Integer = 0
        cmd = New OleDbCommand("select * from DragNDrop_Imagetype1subqus where Qid=? and SubQid=? order by ImgInd", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        cmd.Parameters.AddWithValue("?", intsubqid)
        rs = cmd.ExecuteReader
        While rs.Read()
            lblopt(i) = New Label
            lblopt(i).AutoSize = True
            lblopt(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            ' 97 is the character code of "a", so option i=2 is labelled "c)".
            lblopt(i).Text = ChrW(97 + i) & ")"
            picopt(i) = New PictureBox
            picopt(i).SizeMode = PictureBoxSizeMode.AutoSize
            ' Column 0 of the option row becomes the Tag and column 1 gives the image path. The
            ' mouse handlers let the picture be dragged freely, and the context menu turns it.
            picopt(i).Tag = rs(0)
            picopt(i).Image = Image.FromFile(IO.Path.Combine(App_path(), rs(1)))
            picopt(i).ContextMenuStrip = ContextMenuStrip1
            panelques.Controls.Add(lblopt(i))
            panelques.Controls.Add(picopt(i))
            AddHandler picopt(i).MouseDown, AddressOf picopt_mousedown
            AddHandler picopt(i).MouseMove, AddressOf picopt_mousemove
            AddHandler picopt(i).MouseUp, AddressOf picopt_mouseup
            ReDim Preserve lblopt(UBound(lblopt) + 1)
            ReDim Preserve picopt(UBound(picopt) + 1)
            i += 1
        End While
        rs.Close()
        ' The label and picture positions are set by the resize layout and not here.
        setscreenfor_dragimagetype1quesinresizemode()
        setthe_deftablepanellayout()
        ' In DTI1 the Next button replaces Verify for moving through sub-questions.
        butverify.Visible = False
        butnext.Visible = True
    End Sub

    ' Free drag of an option picture (frmlabsimulator1's picsubopt*_mouse*): pictag = the Tag of
    ' the picture let go last.
    Private Sub picopt_mousedown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' pictag stays 0 while a picture is held and is set again only on release. beginX and
        ' beginY are the grab point in the picture's own coordinates.
        pictag = 0
        beginX = e.X
        beginY = e.Y
        dragging = True
    End Sub

    Private Sub picopt_mousemove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim pb As PictureBox = CType(sender, PictureBox)
        If (dragging = True) Then
            ' e.X and e.Y are relative to the picture, so moving by their change keeps the grab
            ' point under the cursor. A picture at (100,200) grabbed at (10,5), with the mouse now
            ' at (14,8) in picture coordinates, moves to (104,203).
            pb.Location = New Point((pb.Location.X + e.X) - beginX, (pb.Location.Y + e.Y) - beginY)
            pb.BringToFront()
        End If
    End Sub

    Private Sub picopt_mouseup(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Only the last picture let go is remembered, so at most one placement is saved.
        pictag = CType(sender, PictureBox).Tag
        dragging = False
    End Sub

    ''' <summary>The placed picture of the current sub-question (frmlabsimulator1.save_userans).</summary>
    Sub save_dragdropimagetype1ans()
        ' All user answers of the lab are deleted, and then at most one row is inserted. pictag 0
        ' means nothing was placed, so nothing is inserted.
        Dim cmd As New OleDbCommand("delete from DragNDrop_Imagetype1userans where Qid=?", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        cmd.ExecuteNonQuery()
        If pictag <> 0 Then
            cmd = New OleDbCommand("insert into DragNDrop_Imagetype1userans(Ctltop,Ctlleft,Ctlwidth,Ctlheight,imgind,Qid) values(?,?,?,?,?,?)", con)
            ' The position is saved in panelques coordinates, which
            ' display_ansselected_fordragdropimagetype1qus uses to put the picture back.
            cmd.Parameters.AddWithValue("?", CSng(picopt(pictag - 1).Top))
            cmd.Parameters.AddWithValue("?", CSng(picopt(pictag - 1).Left))
            cmd.Parameters.AddWithValue("?", CSng(picopt(pictag - 1).Width))
            cmd.Parameters.AddWithValue("?", CSng(picopt(pictag - 1).Height))
            cmd.Parameters.AddWithValue("?", pictag)
            cmd.Parameters.AddWithValue("?", lab_ind)
            cmd.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Show Answer: the correct picture of each sub-question at its box (frmlabsimulator1's
    ''' proctoinsert_userans; DTI1 boxes are already in panelques coordinates).
    ''' </summary>
    Sub proctoinsert_userans()
        ' The user answers are replaced by the correct ones: one row for each coordinate row,
        ' ordered by sub-question. Columns 2 to 5 are taken by position as top, left, width and
        ' height.
        Dim cmd As New OleDbCommand("delete * from DragNDrop_Imagetype1userans where Qid=?", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("select * from DragNDrop_Imagetype1coord where Qid=? order by SubQid", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        While rs.Read()
            Dim imgind As Integer = 0
            Dim cmdimg As New OleDbCommand("select * from DragNDrop_Imagetype1subqus where Qid=? and SubQid=? and corimage=yes", con)
            cmdimg.Parameters.AddWithValue("?", lab_ind)
            cmdimg.Parameters.AddWithValue("?", rs("SubQid"))
            Dim rsimg As OleDbDataReader = cmdimg.ExecuteReader
            ' Column 0 of the correct option row is its ImgInd. imgind stays 0 when no option is
            ' marked corimage.
            If rsimg.Read() Then imgind = rsimg(0)
            rsimg.Close()
            Dim cmdins As New OleDbCommand("insert into DragNDrop_Imagetype1userans(Ctltop,Ctlleft,Ctlwidth,Ctlheight,imgind,Qid) values(?,?,?,?,?,?)", con)
            cmdins.Parameters.AddWithValue("?", CSng(rs(2)))
            cmdins.Parameters.AddWithValue("?", CSng(rs(3)))
            cmdins.Parameters.AddWithValue("?", CSng(rs(4)))
            cmdins.Parameters.AddWithValue("?", CSng(rs(5)))
            cmdins.Parameters.AddWithValue("?", imgind)
            cmdins.Parameters.AddWithValue("?", lab_ind)
            cmdins.ExecuteNonQuery()
        End While
        rs.Close()
    End Sub

    ''' <summary>
    ''' The saved answer (frmlabsimulator1.display_ansselected): the exhibit of the last
    ''' sub-question, which is the one saved, with the placed pictures where they were let go.
    ''' </summary>
    Sub display_ansselected_fordragdropimagetype1qus()
        removeimagecontrols()
        setthe_deftablepanellayout()
        Dim intlastsubqid As Integer = 1
        Dim cmd As New OleDbCommand("select * from DragNDrop_Imagetype1qus where Qid=? order by SubQID", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        ' The last row read wins, so the exhibit and intlastsubqid come from the highest SubQID.
        While rs.Read()
            picdragdrop.Image = Image.FromFile(IO.Path.Combine(App_path(), rs(0)))
            intlastsubqid = rs("SubQID")
        End While
        rs.Close()
        ' The exhibit is placed 15 px under lblques1, so lblques1 must already exist from
        ' display_imagetype1ques.
        picdragdrop.Left = lblques1.Left
        picdragdrop.Top = lblques1.Top + lblques1.Height + 15
        picdragdrop.Visible = True

        ReDim picopt(0)
        Dim i As Integer = 0
        cmd = New OleDbCommand("select * from DragNDrop_Imagetype1userans where Qid=?", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        rs = cmd.ExecuteReader
        ' Each saved row is matched by ImgInd against the last sub-question's options, and rows
        ' with no match are skipped. BringToFront keeps each placed picture above the exhibit.
        While rs.Read()
            Dim cmdimg As New OleDbCommand("select * from DragNDrop_Imagetype1subqus where Qid=? and SubQid=? and ImgInd=?", con)
            cmdimg.Parameters.AddWithValue("?", lab_ind)
            cmdimg.Parameters.AddWithValue("?", intlastsubqid)
            cmdimg.Parameters.AddWithValue("?", rs("imgind"))
            Dim rsimg As OleDbDataReader = cmdimg.ExecuteReader
            If rsimg.Read() Then
                picopt(i) = New PictureBox
                picopt(i).SizeMode = PictureBoxSizeMode.AutoSize
                picopt(i).Image = Image.FromFile(IO.Path.Combine(App_path(), rsimg(1)))
                picopt(i).Tag = rs("imgind")
                picopt(i).Top = rs("Ctltop")
                picopt(i).Left = rs("Ctlleft")
                panelques.Controls.Add(picopt(i))
                picopt(i).BringToFront()
                ReDim Preserve picopt(UBound(picopt) + 1)
                i += 1
            End If
            rsimg.Close()
        End While
        rs.Close()
    End Sub

    Private Function check_userans() As Boolean
        Dim cmd As New OleDbCommand("select userans from DragNDrop_Imagetype1qus where Qid=?", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        ' Only the first row is read. With no row, the function returns its default, False.
        If rs.Read() Then check_userans = rs(0)
        rs.Close()
    End Function
#End Region

#Region "HS"
    ' The click marker with correct.gif: the same placement as disply_hotspotincorimage.
    Sub display_hotspotcorimage()
        ' The incorrect-image placement runs first, and correct.gif then replaces its image, so
        ' the marker ends up in the same spot with the correct picture.
        disply_hotspotincorimage()
        pichsclk.Image = Image.FromFile(IO.Path.Combine(App_path(), "correct.gif"))
    End Sub

    Sub display_hotspotcorimage1()
        display_hotspotcorimage()
    End Sub

    Sub disply_hotspotincorimage1()
        disply_hotspotincorimage()
    End Sub
#End Region

#Region "DTMI"
    ''' <summary>
    ''' DTMI: the question pictures (Qimgpath) in a row under the question, and the answer area
    ''' (panelimgcoord) below them. A picture dropped there takes the next slot: dragarray1(slot),
    ''' which Modsavelabs saves to ImgInd slot+1, holds its path.
    ''' </summary>
    Private Sub proctodisp_dragimagematchtypeques()
        panelques.Visible = True
        proctodisphotspotques()
        setthe_deftablepanellayout()
        ReDim picopt1(0)
        Dim i As Integer = 0
        ' The first picture sits 25 px under the question label, and each later one touches the
        ' right edge of the one before it. Widths of 60 and 80 starting at left 23 give lefts 23,
        ' 83 and 163.
        Dim cmd As New OleDbCommand("select * from DragNDrop_imagematchtype where Qid=? and Qimgpath<>'NA' order by ImgInd", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        While rs.Read()
            picopt1(i) = New PictureBox
            picopt1(i).SizeMode = PictureBoxSizeMode.AutoSize
            picopt1(i).Tag = rs("Qimgpath")
            picopt1(i).Load(IO.Path.Combine(App_path(), rs("Qimgpath")))
            panelques.Controls.Add(picopt1(i))
            If i = 0 Then
                picopt1(i).Top = lblques.Top + lblques.Height + 25
                picopt1(i).Left = lblques.Left
            Else
                picopt1(i).Top = picopt1(i - 1).Top
                picopt1(i).Left = picopt1(i - 1).Left + picopt1(i - 1).Width
            End If
            AddHandler picopt1(i).MouseDown, AddressOf picopt1_mousedown
            ReDim Preserve picopt1(UBound(picopt1) + 1)
            i += 1
        End While
        rs.Close()
        ' Sized to i+1, dragarray1 has one slot for each question picture plus one.
        ReDim dragarray1(i)
        panelimgcoord.Left = lblques.Left
        ' When there are no pictures, the answer area keeps its top.
        If i > 0 Then panelimgcoord.Top = picopt1(0).Top + picopt1(0).Height + 25
        panelimgcoord.Visible = True

        ' The saved answer: the picture whose path is a slot's AnsSel goes back into that slot.
        cmd = New OleDbCommand("select * from DragNDrop_imagematchtype where Qid=? order by ImgInd", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        rs = cmd.ExecuteReader
        While rs.Read()
            For Each pb As PictureBox In picopt1
                If pb IsNot Nothing AndAlso pb.Parent Is panelques AndAlso pb.Tag = rs("AnsSel") Then
                    placeimage_inanswerarea(pb)
                    Exit For
                End If
            Next
        End While
        rs.Close()
    End Sub

    Private Sub picopt1_mousedown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim pb As PictureBox = sender
        ' The drag carries the PictureBox itself, and DoDragDrop returns only when the drag ends.
        pb.DoDragDrop(pb, DragDropEffects.Move)
    End Sub

    Private Sub panelimgcoord_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles panelimgcoord.DragEnter
        ' Only PictureBox data is accepted, so drops of anything else show no Move effect.
        If e.Data.GetDataPresent(GetType(PictureBox)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub panelimgcoord_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles panelimgcoord.DragDrop
        Dim pb As PictureBox = e.Data.GetData(GetType(PictureBox))
        ' A picture already in the answer area is ignored, so it keeps the single slot it took.
        If pb.Parent IsNot panelimgcoord Then placeimage_inanswerarea(pb)
    End Sub

    Private Sub placeimage_inanswerarea(ByVal pb As PictureBox)
        ' The new picture's slot is the number of pictures already in the area, and it goes 5 px
        ' plus their widths from the left. Pictures 60 and 80 wide give slot 2 at left 145.
        Dim intslot As Integer = panelimgcoord.Controls.Count
        Dim intleft As Integer = 5
        For Each ctl As Control In panelimgcoord.Controls
            intleft = intleft + ctl.Width
        Next
        panelques.Controls.Remove(pb)
        panelimgcoord.Controls.Add(pb)
        pb.Top = 5
        pb.Left = intleft
        dragarray1(intslot) = pb.Tag
    End Sub
#End Region

End Class
