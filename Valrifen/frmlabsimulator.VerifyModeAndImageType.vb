' Grades and displays drag-and-drop lab questions, reading and writing tables over the OleDb
' connection con for the question selected by lab_ind. For image-type questions,
' proctodisp_dragdropimagetypeques builds the question text, hint, exhibit picture and answer
' labels in a fixed order. It then calls display_dragimagetype_ansselected, which first copies
' saved selections from a configuration file into the AnsSel column and then colours each answer
' label by whether AnsSel equals Dispcoranssrno. For match-type questions,
' procto_verifymatchtypeans checks the stored selections and, on a wrong answer, stacks a caption
' and two columns of grey review labels under the lowest visible label. Label arrays are shared
' form fields filled by index in query order, so each display routine needs its array built first
' and large enough for the rows returned.
Option Explicit On

Imports System.IO
Imports System.Data.OleDb
Partial Public Class frmlabsimulator
    Inherits System.Windows.Forms.Form

#Region "VERIFY MODE IMPLEMENTATION"
    ''' <summary>
    ''' Writes the expected answers into lblimagecorans in AnsSrNo order, the first row into index
    ''' 0. The array must hold at least as many labels as there are rows with a nonzero
    ''' Dispcoranssrno.
    ''' </summary>
    Private Sub displayimagetypecorans()
        Dim cmd As New OleDbCommand("select Answer from DragNDrop_imagetype where Qid=" & modroutsim.lab_ind & " and Dispcoranssrno " & "<>0  order by AnsSrNo", con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        Dim cnt As Integer
        cnt = 0
        While rs.Read
            lblimagecorans(cnt).Text = rs.Item("Answer")
            lblimagecorans(cnt).AutoSize = True
            lblimagecorans(cnt).BackColor = Color.PaleGreen
            cnt = cnt + 1
        End While
        rs.Close()
    End Sub

    ''' <summary>
    ''' Returns True only when every row with a nonzero Dispcoranssrno has AnsSel equal to it, and
    ''' stops at the first mismatch. For rows (2,2) and (3,1) the second row gives False. A question
    ''' with no such rows counts as correct.
    ''' </summary>
    Private Function checkanscor() As Boolean
        Dim cmd As New OleDbCommand("SELECT dispcoranssrno,AnsSel FROM DragNDrop_ImageType where QId = " & lab_ind & " and dispcoranssrno<>0", con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        Dim ansres As Boolean
        ansres = True
        Do While rs.Read
            If rs.Item("Dispcoranssrno") <> rs.Item("AnsSel") Then
                ansres = False
                Exit Do
            End If
        Loop
        rs.Close()
        checkanscor = ansres
    End Function

    ''' <summary>
    ''' Colours lbldragtype2ans in AnsInd order by comparing answer text with the stored selection
    ''' text. Matches turn pale green and mismatches get the other colour. Rows whose Answer is 'NA'
    ''' are skipped, so label indexes count only real answers.
    ''' </summary>
    Private Sub dispdragtypematchtype1ansselected_inverifymode()
        Dim ans1 As String
        Dim ansg As String
        ans1 = ""
        ansg = ""
        Dim inds As Integer
        inds = 0
        Dim cmd As New OleDbCommand("select Answer,AnsSel from DragNDrop_matchtype1 where QID=" & lab_ind & " and Answer<>'NA'  order by AnsInd ", con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        Do While rs.Read
            ans1 = rs.Item(0)
            ' Maps a DBNull selection to an empty string so the string comparison below can run,
            ' and an empty selection never equals a stored answer.
            ansg = IIf(IsDBNull(rs.Item(1)), "", rs.Item(1))
            If ans1 = ansg Then
                lbldragtype2ans(inds).BackColor = Color.PaleGreen
            Else
                lbldragtype2ans(inds).BackColor = Color.FromArgb(255, 192, 192)
            End If
            inds = inds + 1
        Loop
        rs.Close()
    End Sub

    ''' <summary>
    ''' For each scored row, looks up the row whose AnsSrNo equals the chosen AnsSel. The label is
    ''' green only when that row exists and the choice equals Dispcoranssrno. Label index is AnsSrNo
    ''' minus 1, so AnsSrNo 1 colours lbldragans(0).
    ''' </summary>
    Private Sub dispiamgetypeansselected_inverifymode()
        Dim cmd As New OleDbCommand("select AnsSrNo,Answer,AnsSel,Dispcoranssrno from DragNDrop_imagetype where QID=" & lab_ind & _
                                      " and Dispcoranssrno<>0 order by AnsSrNo", con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        Do While rs.Read
            ' Item(2) is AnsSel, so this finds the answer row the user placed here. When no row
            ' carries that number, the label is marked red below.
            cmd = New OleDbCommand("select Answer from DragNDrop_imagetype where QID=" & lab_ind & "and AnsSrNo= " & rs.Item(2), con)
            Dim rs1 As OleDbDataReader = cmd.ExecuteReader
            If rs1.HasRows Then
                rs1.Read()
                If rs.Item("AnsSel") = rs.Item("Dispcoranssrno") Then
                    lbldragans(rs.Item("AnsSrNo") - 1).BackColor = Color.PaleGreen
                Else
                    lbldragans(rs.Item("AnsSrNo") - 1).BackColor = Color.Red
                End If
            Else
                lbldragans(rs.Item("AnsSrNo") - 1).BackColor = Color.Red
            End If
            rs1.Close()
        Loop
        rs.Close()
    End Sub

    ''' <summary>
    ''' Counts how many of the first ten question labels are visible, using the function name as the
    ''' accumulator, which starts at 0. An unassigned array gives 0, and the array must have at
    ''' least ten elements.
    ''' </summary>
    Private Function functoret_dragmatchtypequescnt() As Integer
        Dim cnt As Integer
        If Not (lbldragtype2qus Is Nothing) Then
            cnt = 0
            Do While cnt <= 9
                If lbldragtype2qus(cnt).Visible Then
                    functoret_dragmatchtypequescnt = functoret_dragmatchtypequescnt + 1
                End If
                cnt = cnt + 1
            Loop
        End If
    End Function

    ''' <summary>
    ''' Same count as the question version, applied to the first ten answer labels.
    ''' </summary>
    Private Function functoret_dragmatchtypeanscnt() As Integer
        Dim cnt As Integer
        If Not (lbldragtype2ans Is Nothing) Then
            cnt = 0
            Do While cnt <= 9
                If lbldragtype2ans(cnt).Visible Then
                    functoret_dragmatchtypeanscnt = functoret_dragmatchtypeanscnt + 1
                End If
                cnt = cnt + 1
            Loop
        End If
    End Function

    ''' <summary>
    ''' When lab_type is "DTM1", answers are judged by text; otherwise they are judged by serial
    ''' number. IIf evaluates both arguments, so both checks run their queries before one result is
    ''' chosen. On a wrong answer a caption goes below whichever column reaches lower, and the
    ''' review columns are built beneath it. On a right answer gblnverify is cleared.
    ''' </summary>
    Private Sub procto_verifymatchtypeans()
        Dim dragtype2qus As Integer
        Dim dragtype2ans As Integer

        dragtype2qus = functoret_dragmatchtypequescnt()
        dragtype2ans = functoret_dragmatchtypeanscnt()

        If IIf(lab_type = "DTM1", checkansfor_dragdropmatchtype1ques(), checkansfor_dragdropmatchtypeques()) = False Then
            lblcoransrev = New Label()
            lblcoransrev.Visible = True
            lblcoransrev.AutoSize = True
            lblcoransrev.MaximumSize = New Size((panelques.Width - 50), 0)
            lblcoransrev.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            panelques.Controls.Add(lblcoransrev)
            lblcoransrev.Text = "The correct answer for this particular question is displayed on the left"
            ' Needs at least one visible question label, because a count of 0 would index -1.
            lblcoransrev.Left = lbldragtype2qus(dragtype2qus - 1).Left
            ' Example: with 4 visible questions and 5 answers, the caption sits 10 pixels below
            ' the fifth answer label.
            If dragtype2ans > dragtype2qus Then
                lblcoransrev.Top = lbldragtype2ans(dragtype2ans - 1).Top + lbldragtype2ans(dragtype2ans - 1).Height + 10
            Else
                lblcoransrev.Top = lbldragtype2qus(dragtype2qus - 1).Top + lbldragtype2qus(dragtype2qus - 1).Height + 10
            End If
            create_labeltodispques_inrevmode()
            create_labeltodispans_inrevmode()
        Else
            MsgBox("Answers are correct")
            gblnverify = False
        End If
    End Sub

    ''' <summary>
    ''' Builds ten hidden grey labels in a column, starting 10 pixels below lblcoransrev and each 10
    ''' pixels below the previous one. Labels are then shown and filled in query order. ReDim(10)
    ''' makes 11 slots, but only indexes 0 to 9 get labels, so the query must yield at most ten
    ''' rows.
    ''' </summary>
    Private Sub create_labeltodispques_inrevmode()
        Dim cnt As Integer
        Dim ques_label_query As String
        ques_label_query = ""
        ReDim lbldragtype2qusrev(10)
        For cnt = 0 To 9
            lbldragtype2qusrev(cnt) = New Label()
            lbldragtype2qusrev(cnt).Name = "lbldragtype2qusrev" & (cnt + 1)
            lbldragtype2qusrev(cnt).Visible = False
            lbldragtype2qusrev(cnt).Size = New System.Drawing.Size(mxquswt, mxqusht)
            lbldragtype2qusrev(cnt).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2qusrev(cnt).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            If cnt = 0 Then
                lbldragtype2qusrev(cnt).Left = lblcoransrev.Left
                lbldragtype2qusrev(cnt).Top = lblcoransrev.Top + lblcoransrev.Height + 10
            Else
                lbldragtype2qusrev(cnt).Left = lbldragtype2qusrev(cnt - 1).Left
                lbldragtype2qusrev(cnt).Top = lbldragtype2qusrev(cnt - 1).Top + lbldragtype2qusrev(cnt - 1).Height + 10
            End If
            lbldragtype2qusrev(cnt).BackColor = Color.LightGray
            panelques.Controls.Add(lbldragtype2qusrev(cnt))
        Next

        ' "DTM" lists questions flagged AnsCor in AnsSrno order; "DTM1" lists non-'NA' questions
        ' in AnsInd order, the same order the answer column uses.
        If lab_type = "DTM" Then
            ques_label_query = "select Question from DragNdrop_matchtype where Qid=" & lab_ind & " and AnsCor=Yes" & " order by AnsSrno"
        ElseIf lab_type = "DTM1" Then
            ques_label_query = "select * from DragNDrop_matchtype1 where Qid=" & lab_ind & " and Question<>'NA' " & " order by AnsInd"
        End If

        Dim cmd As New OleDbCommand(ques_label_query, con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        cnt = 0
        Do While rs.Read
            lbldragtype2qusrev(cnt).Visible = True
            lbldragtype2qusrev(cnt).Text = rs.Item("Question")
            cnt = cnt + 1
        Loop
        rs.Close()
    End Sub

    ''' <summary>
    ''' Mirrors the question column. It starts at the same top and sits 100 pixels right of the
    ''' question labels, so create_labeltodispques_inrevmode must run first. Rows fill the labels in
    ''' the same order as the question list, so row pairs line up.
    ''' </summary>
    Private Sub create_labeltodispans_inrevmode()
        Dim cnt As Integer
        Dim ans_label_query As String
        ans_label_query = ""
        ReDim lbldragtype2ansrev(10)

        For cnt = 0 To 9
            lbldragtype2ansrev(cnt) = New Label()
            lbldragtype2ansrev(cnt).Name = "lbldragtype2ansrev" & (cnt + 1)
            lbldragtype2ansrev(cnt).Visible = False
            lbldragtype2ansrev(cnt).Size = New System.Drawing.Size(mxquswt, mxqusht)
            lbldragtype2ansrev(cnt).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2ansrev(cnt).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            If cnt = 0 Then
                lbldragtype2ansrev(cnt).Left = lbldragtype2qusrev(0).Left + lbldragtype2qusrev(0).Width + 100
                lbldragtype2ansrev(cnt).Top = lblcoransrev.Top + lblcoransrev.Height + 10
            Else
                lbldragtype2ansrev(cnt).Left = lbldragtype2ansrev(cnt - 1).Left
                lbldragtype2ansrev(cnt).Top = lbldragtype2ansrev(cnt - 1).Top + lbldragtype2ansrev(cnt - 1).Height + 10
            End If
            lbldragtype2ansrev(cnt).BackColor = Color.LightGray
            panelques.Controls.Add(lbldragtype2ansrev(cnt))
        Next

        If lab_type = "DTM" Then
            ans_label_query = "select Answer from DragNdrop_matchtype where Qid=" & lab_ind & " and AnsCor=Yes" & " order by AnsSrno"
        ElseIf lab_type = "DTM1" Then
            ans_label_query = "select Answer from DragNdrop_matchtype1 where Qid=" & lab_ind & " and Answer<>'NA'" & " order by AnsInd"
        End If

        Dim cmd As New OleDbCommand(ans_label_query, con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        cnt = 0
        Do While rs.Read
            lbldragtype2ansrev(cnt).Visible = True
            lbldragtype2ansrev(cnt).Text = rs.Item("Answer")
            cnt = cnt + 1
        Loop
        rs.Close()
    End Sub

    ''' <summary>
    ''' A match-type answer is correct when every row flagged AnsCor has AnsSel equal to its own
    ''' AnsSrno. Scanning stops at the first difference, and no rows at all gives True.
    ''' </summary>
    Private Function checkansfor_dragdropmatchtypeques() As Boolean
        Dim anstrue As Boolean
        Dim cmd As New OleDbCommand("select AnsSrno,AnsSel from DragNdrop_matchtype where Qid=" & lab_ind & " and AnsCor=yes", con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        anstrue = True
        Do While rs.Read
            If rs.Item("AnsSrno") <> rs.Item("AnsSel") Then
                anstrue = False
                Exit Do
            End If
        Loop
        If anstrue = True Then
            checkansfor_dragdropmatchtypeques = True
        Else
            checkansfor_dragdropmatchtypeques = False
        End If
        rs.Close()
    End Function

    ''' <summary>
    ''' Text-based check for "DTM1". Every non-'NA' answer must equal its stored selection, with a
    ''' null selection treated as an empty string. The reader is closed before the result is
    ''' returned.
    ''' </summary>
    Private Function checkansfor_dragdropmatchtype1ques() As Boolean
        Dim ans1 As String
        Dim ansg As String
        ans1 = ""
        ansg = ""
        Dim cmd As New OleDbCommand("SELECT Answer,AnsSel FROM DragNDrop_matchtype1 where QId = " & lab_ind & _
                                   " and Answer<>'NA' order by AnsInd", con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        Dim ansres As Boolean
        ansres = True
        Do While rs.Read
            ans1 = rs.Item(0)
            ansg = IIf(IsDBNull(rs.Item(1)), "", rs.Item(1))
            If ans1 <> ansg Then
                ansres = False
                Exit Do
            End If
        Loop
        rs.Close()
        checkansfor_dragdropmatchtype1ques = ansres
    End Function

    ''' <summary>
    ''' Colours lbldragtype2ans by position in AnsSrNo order, green when a row's AnsSel equals its
    ''' AnsSrNo. Unlike the checker, every row is read, not just those flagged AnsCor.
    ''' </summary>
    Private Sub dispdragmatchtypeansselected_inverifymode()
        Dim cmd As New OleDbCommand("select AnsSrNo,Question,AnsSel from DragNDrop_matchtype where QID=" & lab_ind & _
                                      " order by AnsSrNo", con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        Dim r1 As Integer
        r1 = 0
        Dim r2 As Integer
        r2 = 0
        Dim x As Integer
        x = 0
        If rs.HasRows Then
            Do While rs.Read
                r1 = rs.Item(0)
                r2 = rs.Item(2)

                If r1 = r2 Then
                    lbldragtype2ans(x).BackColor = Color.PaleGreen
                Else
                    lbldragtype2ans(x).BackColor = Color.FromArgb(255, 192, 192)
                End If
                x = x + 1
            Loop
        End If
        rs.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Returns the show-answer button from the Window colour to the normal Control colour. The
    ''' manual is opened only while blnlabmanual is False.
    ''' </summary>
    Private Sub butlabmanual_Click(sender As Object, e As EventArgs) Handles butlabmanual.Click
        If butshowans.BackColor = Color.FromKnownColor(KnownColor.Window) Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If blnlabmanual = False Then
            checkforadobereader_toopenthemanual()
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. The hint label is placed relative to lblques, the picture relative to
    ''' the hint, and the answer labels are added onto the picture before selections are shown on
    ''' them. The reader stays open to the end because imagepath is read from it after the labels
    ''' are built, so a DragNDrop_Imagepath row for lab_ind must exist.
    ''' </summary>
    Private Sub proctodisp_dragdropimagetypeques()
        Dim strques As String
        strques = ""
        Dim lenques As Integer
        lenques = 0

        panelques.Visible = True
        Dim cmd As New OleDbCommand("select imagepath,QName from DragNDrop_Imagepath where Qid=" & lab_ind, con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader

        If rs.HasRows Then
            rs.Read()
            strques = rs.Item(1)
        End If


        lenques = Len(strques)
        lblques = New Label()
        lblques.Location = New Point(23, 12)
        ' The size from the text length is overridden by AutoSize. The maximum width set below
        ' wraps long questions, and a maximum height of 0 leaves height unlimited.
        lblques.Size = New System.Drawing.Size(lenques, lenques)
        lblques.AutoSize = True
        ' Records the question label's top, which is 12 from the location above, as the first
        ' entry in intLblsTops.
        intLblsTops(0) = lblques.Top
        lblques.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

        lblques.Text = ""
        lblques.Text = strques
        panelques.Controls.Add(lblques)
        lblques.MaximumSize = New Size((panelques.Width - 50), 0)
        lblques.Visible = True

        Call creating_lblques1lablefor_dragimagetypeques()

        picdragdrop.Visible = True
        ' The stored imagepath is relative to the application directory, and the raw value is also
        ' kept in strdrhsimagepath.
        picdragdrop.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, rs.Item("imagepath")))
        strdrhsimagepath = rs.Item("imagepath")
        picdragdrop.SizeMode = PictureBoxSizeMode.AutoSize

        picdragdrop.Top = lblques1.Top + lblques1.Height + 25

        Call setthe_tablepanellayoutfor_imagetypeques()
        Call fetchexplnforimagetypeques()

        panelimagedragansoption.Visible = True

        Call create_labelforansonimage()
        Call dispdragtypeansoption()
        Call display_dragimagetype_ansselected()
        rs.Close()
    End Sub

    ''' <summary>
    ''' Reloads selections from the configuration file, then, for each scored row, shows the text of
    ''' the selected answer on the label for that row. The label's Tag keeps the selected number.
    ''' The colour is pale green when the selection equals Dispcoranssrno, and red when it differs
    ''' or names no existing row.
    ''' </summary>
    Private Sub display_dragimagetype_ansselected()
        Call fetch_ansfromfile_dragimagetype()
        Dim cmd As New OleDbCommand("select AnsSrNo,Answer,AnsSel,Dispcoranssrno from DragNDrop_ImageType where QID=" & lab_ind & _
                                        " and Dispcoranssrno<>0 order by AnsSrNo", con)
        Dim rs As OleDbDataReader = cmd.ExecuteReader

        Do While rs.Read
            cmd = New OleDbCommand("select Answer from DragNDrop_ImageType where QID=" & lab_ind & "and AnsSrNo= " & rs.Item(2), con)
            Dim rs1 As OleDbDataReader
            rs1 = cmd.ExecuteReader
            If rs1.HasRows Then
                rs1.Read()
                lbldragans(rs.Item("AnsSrNo") - 1).Text = rs1.Item("Answer")
                lbldragans(rs.Item("AnsSrNo") - 1).Tag = rs.Item("AnsSel")

                If rs.Item("AnsSel") = rs.Item("Dispcoranssrno") Then
                    lbldragans(rs.Item("AnsSrNo") - 1).BackColor = Color.PaleGreen
                Else
                    lbldragans(rs.Item("AnsSrNo") - 1).BackColor = Color.FromArgb(255, 106, 106)
                End If
            Else
                lbldragans(rs.Item("AnsSrNo") - 1).BackColor = Color.FromArgb(255, 106, 106)
            End If
            rs1.Close()
        Loop
        rs.Close()
    End Sub


    ''' <summary>
    ''' Clears AnsRnd and AnsSel on every row of DragNDrop_ImageType, not only rows for lab_ind. It
    ''' then reloads them from a file in App_path()\lab_conf whose name depends on the active
    ''' profile.
    ''' </summary>
    Private Sub fetch_ansfromfile_dragimagetype()
        Dim fname As String
        fname = ""
        Dim proind As Integer
        Dim pfilename As String
        pfilename = ""
        Dim ln As String
        ln = ""

        Dim cmd As New OleDbCommand("update DragNDrop_ImageType set AnsRnd=0,AnsSel=0", con)
        cmd.ExecuteNonQuery()

        ' With no profile or "DefaultProfile", the file name comes from labex_expln for this lab.
        If gstrlabprofile = "" Then
            cmd = New OleDbCommand("select lab_conf_filename from labex_expln where labind=" & lab_ind, con)
            Dim rs As OleDbDataReader = cmd.ExecuteReader
            If rs.HasRows Then
                rs.Read()
                pfilename = rs.Item(0)
            End If
            rs.Close()
        ElseIf gstrlabprofile = "DefaultProfile" Then
            cmd = New OleDbCommand("select lab_conf_filename from labex_expln where labind=" & lab_ind, con)
            Dim rs As OleDbDataReader = cmd.ExecuteReader
            If rs.HasRows Then
                rs.Read()
                pfilename = rs.Item(0)
            End If
            rs.Close()
        ElseIf gstrlabprofile <> "" Then
            proind = fetch_profindex()
            cmd = New OleDbCommand("select lab_conf_filename from lab_conf where labind=" & lab_ind & " and profind=" & proind, con)
            Dim rs As OleDbDataReader = cmd.ExecuteReader
            If rs.HasRows Then
                rs.Read()
                pfilename = rs.Item(0)
            End If
            rs.Close()
        End If

        ' "UA" leaves fname empty, so File.Exists is False and the selections stay 0. With no
        ' matching row, fname names the lab_conf folder itself, which File.Exists also rejects.
        If pfilename <> "UA" Then
            fname = (App_path() & "\lab_conf\" & pfilename)
        End If

        If System.IO.File.Exists(fname) Then
            Dim fs As New FileStream(fname, FileMode.Open, FileAccess.Read)
            Dim sr As New StreamReader(fs)
            Dim buf() As String
            Dim anssrno As Integer
            Dim ansind As Integer
            Dim quti As Integer
            Dim sbuf As String
            ' Each non-blank line is split on ':'. Field 0 is ignored, and fields 1 to 3 are
            ' AnsSrNo, the selection stored in AnsSel and the value stored in AnsRnd. A line
            ' "q:2:5:1" sets AnsSel=5 and AnsRnd=1 on the row with AnsSrNo 2.
            Do While sr.Peek <> -1
                ln = sr.ReadLine
                ln = Trim(ln)
                If ln <> "" Then
                    buf = Split(ln, ":")

                    sbuf = buf(1)
                    sbuf = Trim(sbuf)
                    anssrno = sbuf
                    sbuf = buf(2)
                    sbuf = Trim(sbuf)
                    quti = sbuf

                    sbuf = buf(3)
                    sbuf = Trim(sbuf)
                    ansind = sbuf

                    cmd = New OleDbCommand("update DragNDrop_ImageType set AnsSel=" & quti & ",AnsRnd=" & ansind & " where Qid=" & lab_ind & " and AnsSrNo=" & anssrno, con)
                    cmd.ExecuteNonQuery()
                End If
            Loop
            sr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Chooses the exhibit hint by lab_type: "HS" uses right click to enlarge, "DTI" uses double
    ''' click. Any other type gives an empty label. The hint is placed a fixed 45 pixels below the
    ''' question's top, whatever the question's height.
    ''' </summary>
    Private Sub creating_lblques1lablefor_dragimagetypeques()
        Dim lenques As Integer
        Dim strquestext As String
        strquestext = ""
        If lab_type = "HS" Then
            strquestext = "Right click on the exhibit to enlarge and double click to come back"
        ElseIf lab_type = "DTI" Then
            strquestext = "Double click on the exhibit to enlarge (or to go back)"
        End If

        lenques = Len(strquestext)
        lblques1 = New Label()
        lblques1.Size = New System.Drawing.Size(lenques, lenques)
        lblques1.AutoSize = True
        lblques1.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Italic)
        lblques1.ForeColor = Color.FromKnownColor(KnownColor.ControlDarkDark)
        lblques1.Text = ""
        lblques1.Text = strquestext
        lblques1.Top = lblques.Top + 45
        lblques1.Left = lblques.Left
        panelques.Controls.Add(lblques1)
        lblques1.MaximumSize = New Size((panelques.Width - 50), 0)
        lblques1.Visible = True
    End Sub


    ''' <summary>
    ''' Gives row 2 75% and row 3 25% of the height. Column 0 is set to full width and column 1 to
    ''' zero width, which collapses it.
    ''' </summary>
    Private Sub setthe_tablepanellayoutfor_imagetypeques()
        'code to set the TableLayoutPanel1 ans and ques options
        TableLayoutPanel1.RowStyles(2).SizeType = SizeType.Percent
        TableLayoutPanel1.RowStyles(3).SizeType = SizeType.Percent

        TableLayoutPanel1.RowStyles(2).Height = 75
        TableLayoutPanel1.RowStyles(3).Height = 25

        TableLayoutPanel1.ColumnStyles(0).SizeType = SizeType.Percent
        TableLayoutPanel1.ColumnStyles(0).Width = 100
        TableLayoutPanel1.ColumnStyles(1).SizeType = SizeType.Percent
        TableLayoutPanel1.ColumnStyles(1).Width = 0
    End Sub

    ''' <summary>
    ''' Looks up the explanation file name by lab index and lab type, sending an empty string when
    ''' lab_type is Nothing. When no row matches, an empty name is passed on to
    ''' procto_checkforexpln.
    ''' </summary>
    Private Sub fetchexplnforimagetypeques()
        Dim explfilename As String
        explfilename = ""
        Dim cmd As New OleDbCommand("select labexpln from labex_expln where labind=" & lab_ind & " and labtype=?", con)
        cmd.Parameters.AddWithValue("@labtype", If(lab_type, ""))
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        If rs.HasRows Then
            rs.Read()
            explfilename = rs.Item(0)
        End If
        rs.Close()
        Call procto_checkforexpln(explfilename)
    End Sub

    ''' <summary>
    ''' ReDim(12) makes 13 slots, and twelve hidden pink labels fill indexes 0 to 11. They are
    ''' children of picdragdrop, so their positions are relative to the exhibit image. dispansboxes
    ''' runs only after all of them exist.
    ''' </summary>
    Private Sub create_labelforansonimage()
        ReDim lbldragans(12)
        Dim cnt As Integer

        For cnt = 0 To 11
            lbldragans(cnt) = New Label()
            lbldragans(cnt).Name = "lbldrag" & (cnt + 1)
            lbldragans(cnt).AutoSize = True
            lbldragans(cnt).BorderStyle = BorderStyle.FixedSingle
            lbldragans(cnt).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            lbldragans(cnt).BackColor = Color.Pink
            lbldragans(cnt).Visible = False
            picdragdrop.Controls.Add(lbldragans(cnt))
        Next
        Call dispansboxes()
    End Sub

End Class
