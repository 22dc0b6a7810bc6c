' Runs the drag-and-drop matching questions of the lab simulator form. Question options are read
' from DragNDrop_matchtype for the current lab_ind, shuffled once into the AnsRand column, and
' shown as draggable labels. Answer rows become drop-target labels, and their original text is
' kept in dragarray. Dropping a question label copies its text and serial (Tag) onto an answer
' label, and for DTM questions, holding the mouse on a filled answer briefly shows its original
' text. Label sizes and positions are recomputed from shared fields such as tmpmaxquslen and
' mxquswt when WM_SIZE reports a maximize or restore, and the flashcard button is shown or hidden
' from an explanation string or an HTML path found in tblhtmlfilepath.
Imports System.Data.OleDb
Imports gCursorLib.gCursor

Partial Public Class frmlabsimulator
    Inherits System.Windows.Forms.Form

    'Delacre all the variables that are required.

    '----------------------------------------------------------------------------------------
    Private Sub procto_checkforexpln(ByVal strexpln As String)
        'To check if explanation is present
        If strexpln <> "NA" Then
            butflashcard.Visible = True
        ElseIf strexpln = "NA" Then
            ' When the explanation is "NA", the HTML path is looked up and kept in the shared
            ' strhtmlpath field, which procto_checkexpln_forimagetype1 later reads without
            ' querying again.
            strhtmlpath = checkforhtmlexpln()
            ' With no matching row, checkforhtmlexpln returns Nothing, and VB string comparison
            ' treats Nothing as equal to "", so the button ends up hidden.
            If strhtmlpath <> "" And strhtmlpath <> "NA" Then
                butflashcard.Visible = True
            Else
                butflashcard.Visible = False
            End If
        Else
            butflashcard.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Applies the same visibility rule as procto_checkforexpln but runs no query: it relies on
    ''' strhtmlpath holding whatever path was last stored there.
    ''' </summary>
    Private Sub procto_checkexpln_forimagetype1(ByVal strexpln As String)
        'To check if explanation is present
        If strexpln <> "NA" Then
            butflashcard.Visible = True
        ElseIf strexpln = "NA" Then
            If (strhtmlpath <> "" And strhtmlpath <> "NA") Then
                butflashcard.Visible = True
            Else
                butflashcard.Visible = False
            End If
        Else
            butflashcard.Visible = False


        End If
    End Sub
    '--------------------------------------------------------------------------------
    Private Function checkforhtmlexpln() As String

        ' Returns the second column (index 1) of the first row for the current lab_ind, ignoring
        ' any further rows; when there is no row the result is Nothing.
        Dim strfilename As String
        Dim cmd As OleDbCommand
        Dim res As OleDbDataReader

        cmd = New OleDbCommand("select * from tblhtmlfilepath where Qid=?", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        res = cmd.ExecuteReader
        If res.HasRows Then
            res.Read()
            strfilename = res.Item(1)

        End If

        res.Close()
        Return strfilename
    End Function
    '---------------------------
    Private Sub randomizedragtype2_questionoptions()
        ' Shuffles the display order of this question's visible options once and stores the
        ' shuffle in AnsRand, then builds the labels from the stored order.
        Dim tmpans As Short
        Dim fgcnt As Short
        Dim k As Short
        ' tmparr has 13 slots (0 to 12), so at most 13 consecutive serial numbers can be shuffled,
        ' because the duplicate check scans indexes 0 to the range span.
        Dim tmparr(12) As Short
        Dim minsrno As Short, maxsrno As Short
        Dim cmdrand As OleDbCommand
        Dim resrandom As OleDbDataReader
        ' The serial range bounds the random draw: a min of 1 and a max of 4 gives draws from 1 to
        ' 4 and four passes of the outer loop.
        cmdrand = New OleDbCommand("select min(AnsSrno),max(AnsSrno) from DragNDrop_matchtype where QID=? and Quesctlvisible=yes", con)
        cmdrand.Parameters.AddWithValue("?", lab_ind)
        resrandom = cmdrand.ExecuteReader
        resrandom.Read()
        minsrno = resrandom.Item(0)
        maxsrno = resrandom.Item(1)
        resrandom.Close()
        cmdrand = New OleDbCommand("select * from DragNDrop_matchtype where QID=? and Quesctlvisible=yes", con)
        cmdrand.Parameters.AddWithValue("?", lab_ind)
        resrandom = cmdrand.ExecuteReader
        If resrandom.HasRows Then
            resrandom.Read()

            ' Only the first visible row's AnsRand is checked. A null or 0 means no shuffle has
            ' been stored yet; otherwise the order already in the table is reused and no row is
            ' updated.
            If IIf(IsDBNull(resrandom.Item("AnsRand")), 0, resrandom.Item("AnsRand")) = 0 Then

                For fgcnt = 0 To maxsrno - minsrno

' Rejection sampling: with min 1 and max 4, tmpans = Int(4 * r + 1), a value from 1 to 4. If that
' value is already in tmparr, the GoTo draws again, so the stored values form a permutation of the
' serials.
irndlop:            Randomize()
                    tmpans = Int(((maxsrno - minsrno) + 1) * Rnd() + minsrno)
                    For k = 0 To maxsrno - minsrno
                        If tmpans = tmparr(k) Then
                            GoTo irndlop
                        End If
                    Next
                    tmparr(fgcnt) = tmpans
                    Try
                        ' A failed update shows a message box and the loop goes on with the next
                        ' row, so a partial shuffle can be left in the table.
                        cmdrand = New OleDbCommand("Update DragNDrop_matchtype set AnsRand =? where QID=? and AnsSrno=? and Quesctlvisible=yes", con)
                        cmdrand.Parameters.AddWithValue("?", CInt(tmparr(fgcnt)))
                        cmdrand.Parameters.AddWithValue("?", lab_ind)
                        ' Row fgcnt + minsrno is updated, so serial numbers are expected to run
                        ' from minsrno up to maxsrno with no gaps.
                        cmdrand.Parameters.AddWithValue("?", fgcnt + minsrno)
                        cmdrand.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Error in opening the recorset objct", MsgBoxStyle.OkOnly)
                    End Try
                Next

            End If

        End If
        ' The labels are built whether or not a shuffle was just done, so the on-screen order
        ' always comes from the AnsRand values stored in the table.
        resrandom.Close()


        'associate randomnumbers correponding to the question options for this test.
        create_labelctlfor_dragtype2ques()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub create_labelctlfor_dragtype2ques()
        'label control to display the question options for drag-drop question.
        Dim cnt As Short
        ' A fresh set of ten hidden labels is created first, then filled from index 0 upward.
        create_labeltodispques()
        cnt = 0

        Dim tmpcmd As OleDbCommand
        Dim tmpres As OleDbDataReader
        Dim tmpres1 As OleDbDataReader
        tmpcmd = New OleDbCommand("select * from DragNDrop_matchtype where Qid=? and Quesctlvisible=yes", con)
        tmpcmd.Parameters.AddWithValue("?", lab_ind)
        tmpres = tmpcmd.ExecuteReader
        ' Each visible row's AnsRand names the serial of the question to show in this position.
        ' For example, AnsRand values 3, 1, 2 show the questions with serials 3, 1 and 2 in that
        ' order.
        While tmpres.Read()
            Dim randomnum As Short
            randomnum = tmpres.Item("AnsRand")
            tmpcmd = New OleDbCommand("select AnsSrno,Question from DragNDrop_matchtype where AnsSrno=? and QID=?" _
                                      & " and Quesctlvisible=yes", con)
            tmpcmd.Parameters.AddWithValue("?", CInt(randomnum))
            tmpcmd.Parameters.AddWithValue("?", lab_ind)
            tmpres1 = tmpcmd.ExecuteReader()
            tmpres1.Read()


            Dim stringquestion As String
            stringquestion = tmpres1.Item(1)

            ' checkforcaption returns True when the text already appears on one of the ten labels;
            ' an empty text also matches any label not yet filled. Such rows are skipped without
            ' advancing cnt, so the shown labels stay contiguous from index 0.
            If checkforcaption(stringquestion) <> True Then
                lbldragtype2qus(cnt).Visible = True
                lbldragtype2qus(cnt).Text = tmpres1.Item("Question")
                ' Tag keeps the question's serial. A drop copies it onto the answer label, where a
                ' nonzero Tag marks the slot as filled.
                lbldragtype2qus(cnt).Tag = tmpres1.Item("AnsSrno")
                cnt = cnt + 1
            Else
                lbldragtype2qus(cnt).Visible = False
            End If
            tmpres1.Close()
        End While
        tmpres.Close()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub create_labeltodispques()

        Dim cnt As Integer
        ' ReDim (10) gives 11 slots, but only 0 to 9 are created; slot 10 stays Nothing, which is
        ' why other loops stop at UBound - 1 or at 9.
        ReDim lbldragtype2qus(10)
        For cnt = 0 To 9
            lbldragtype2qus(cnt) = New Label
            lbldragtype2qus(cnt).Name = "lbldragtype2qus" & cnt + 1
            lbldragtype2qus(cnt).Visible = False
            lbldragtype2qus(cnt).BorderStyle = BorderStyle.FixedSingle
            lbldragtype2qus(cnt).AutoSize = True
            lbldragtype2qus(cnt).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            lbldragtype2qus(cnt).BackColor = Color.LightGray
            panelques.Controls.Add(lbldragtype2qus(cnt))


            ' MouseDown starts the drag, and GiveFeedback replaces the system cursor while the
            ' drag runs.
            AddHandler lbldragtype2qus(cnt).MouseDown, AddressOf lbldragtype2qus_mousedown

            AddHandler lbldragtype2qus(cnt).GiveFeedback, AddressOf lbldragtype2qus_givefeedback
        Next

    End Sub
    ''' <summary>
    ''' Builds a drag cursor showing the label's text from the form's cursor settings and records
    ''' the label in Source. It then starts a Copy drag whose data is the Label itself, which the
    ''' answer labels' DragEnter and DragDrop read back by type.
    ''' </summary>
    Private Sub lbldragtype2qus_mousedown(ByVal sender As Object, ByVal e As MouseEventArgs)

        Dim lbl As Label = sender

        With GCursorLabel
            .gText = lbl.Text
            .gHotSpot = HotSpot
            .gTextAlignment = TextAlign
            .gTTransp = 0
            .gITransp = 80
            .gTBTransp = 0
            .gTextColor = TextColor
            .gTextShadowColor = TextShadowColor
            .gTextShadower.Font = .gFont
            .gTextShadower.OffsetXY(0.2)
            .gTextShadower.Blur = 0.2
            .gTextShadower.ShadowTransp = 128
            .gTextBoxColor = TextBoxColor
            .gTextBorderColor = TextBorderColor
            .gShowTextBox = True
            .gBlackBitBack = False
            .gBoxShadow = False
            .gTextShadow = True
            .gTextFade = TextFill
            .gTextMultiline = True
            .gFont = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)

            .MakeCursor(True)
        End With

        Source = sender

        ' DoDragDrop returns only after the drop or cancel has finished.
        lbl.DoDragDrop(lbl, DragDropEffects.Copy)
    End Sub
    ''' <summary>
    ''' Raised repeatedly on the dragged label during the drag. Turning off default cursors keeps
    ''' the gCursor image in place, switching between its Copy and None looks as the current target
    ''' accepts or refuses.
    ''' </summary>
    Private Sub lbldragtype2qus_givefeedback(ByVal sender As Object, ByVal e As GiveFeedbackEventArgs)
        e.UseDefaultCursors = False

        If (e.Effect And DragDropEffects.Copy) = DragDropEffects.Copy Then
            GCursorLabel.gEffect = eEffect.Copy
        Else
            GCursorLabel.gEffect = eEffect.None
        End If
        Cursor.Current = GCursorLabel.gCursor
    End Sub
    ''' <summary>
    ''' Returns True when the trimmed text of any label but the last slot of the relevant set equals
    ''' strcaption: question labels for DTM and DTM1, lbldragansopt for DTI. Any other lab_type
    ''' returns False, and strcaption itself is not trimmed before the comparison.
    ''' </summary>
    Private Function checkforcaption(ByRef strcaption As String) As Boolean
        'in drag-drop type questions, we may have captions used to categorise different options or answers.
        'These captions are separated from each other and would stand as a bar covering the full width of the available space.
        Dim loopc As Short


        Select Case lab_type
            Case "DTM", "DTM1"
                checkforcaption = False
                For loopc = 0 To UBound(lbldragtype2qus) - 1
                    If Trim(lbldragtype2qus(loopc).Text) = strcaption Then
                        checkforcaption = True

                        Exit For
                    End If


                Next
            Case "DTI"
                checkforcaption = False
                For loopc = 0 To UBound(lbldragansopt) - 1
                    If Trim(lbldragansopt(loopc).Text) = strcaption Then
                        checkforcaption = True

                        Exit For
                    End If


                Next
        End Select
    End Function
    ''' <summary>
    ''' Picks the visible question label with the most characters and copies its current pixel Width
    ''' and Height into mxquswt and mxqusht. tmpmaxquslen only grows, so callers zero it first; the
    ''' choice goes by character count, not by pixel width.
    ''' </summary>
    Private Sub checkfordragtype2quslen()
        'Checks if lenth of the label control for display of question options is more and assign that length to other controls.
        Dim cnt As Integer
        Dim tmptxt As String
        Dim tmplen As Integer
        If Not lbldragtype2qus Is Nothing Then
            If UBound(lbldragtype2qus) > 0 Then
                For cnt = 0 To 9
                    If lbldragtype2qus(cnt).Visible = True Then
                        tmptxt = lbldragtype2qus(cnt).Text
                        tmplen = Len(tmptxt)
                        If tmplen > tmpmaxquslen Then
                            tmpmaxquslen = tmplen
                            mxquswt = lbldragtype2qus(cnt).Width
                            mxqusht = lbldragtype2qus(cnt).Height
                        End If
                    End If
                Next

            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs the same search over the answer column, but measures the original answer text in
    ''' dragarray rather than the text now shown, which may be a dropped question.
    ''' </summary>
    Private Sub checkfordragtype2anslen()
        Dim cnt As Integer
        Dim tmplen As Integer

        Dim tmptxt As String = ""

        If Not lbldragtype2ans Is Nothing Then
            If UBound(lbldragtype2ans) > 0 Then
                For cnt = 0 To 9
                    If lbldragtype2ans(cnt).Visible = True Then
                        If UBound(dragarray) > 0 Then
                            tmptxt = lbldragtype2ans(cnt).Text
                            tmplen = Len(dragarray(cnt))
                            ' The label briefly holds its original answer while its size is read
                            ' and then gets its current text back, so the recorded size is taken
                            ' while the answer text is shown.
                            lbldragtype2ans(cnt).Text = dragarray(cnt)

                            If tmplen > tmpmaxanslen Then
                                tmpmaxanslen = tmplen
                                mxanswt = lbldragtype2ans(cnt).Width
                                mxansht = lbldragtype2ans(cnt).Height

                            End If
                            lbldragtype2ans(cnt).Text = tmptxt
                        End If
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Gives every visible question and answer label one common size, using the larger width and
    ''' the larger height of the two columns. For example, questions at 120x20 and answers at 150x24
    ''' make every label 150x24. Questions then stack under lblques and answers form a second column
    ''' 100 pixels to the right.
    ''' </summary>
    Private Sub assignwidthandheight_todragtype2ctls()

        Dim cnt As Integer
        checkfordragtype2quslen()
        If lab_type = "DTM" Then
            checkfordragtype2anslen()
        End If


        If mxquswt > mxanswt Then
            mxquswt = mxquswt
        Else
            mxquswt = mxanswt
        End If
        If mxansht > mxqusht Then
            mxqusht = mxansht
        Else
            mxqusht = mxqusht
        End If


        If Not lbldragtype2qus Is Nothing Then
            If UBound(lbldragtype2qus) > 0 Then
                For cnt = 0 To 9
                    If lbldragtype2qus(cnt).Visible = True Then
                        lbldragtype2qus(cnt).AutoSize = False


                        lbldragtype2qus(cnt).Size = New Size(mxquswt, mxqusht)

                        ' The first label sits 20 pixels below lblques and each following one 10
                        ' pixels below its predecessor, which relies on the visible labels being
                        ' contiguous from index 0.
                        If cnt = 0 Then
                            lbldragtype2qus(cnt).Left = lblques.Left
                            lbldragtype2qus(cnt).Top = lblques.Top + lblques.Height + 20
                        Else
                            lbldragtype2qus(cnt).Left = lbldragtype2qus(cnt - 1).Left
                            lbldragtype2qus(cnt).Top = lbldragtype2qus(cnt - 1).Top + lbldragtype2qus(cnt - 1).Height + 10
                        End If
                    End If
                Next
            End If
        End If
        If Not lbldragtype2ans Is Nothing Then
            If UBound(lbldragtype2ans) > 0 Then
                For cnt = 0 To 9
                    If lbldragtype2ans(cnt).Visible = True Then
                        lbldragtype2ans(cnt).AutoSize = False
                        lbldragtype2ans(cnt).Size = New Size(mxquswt, mxqusht)

                        ' Lines an answer up with the question label in the same row, or with
                        ' question 0's right edge when that row has no visible question. The
                        ' question labels must exist here, because they are read without a Nothing
                        ' check.
                        If lbldragtype2qus(cnt).Visible = True Then
                            lbldragtype2ans(cnt).Left = lbldragtype2qus(cnt).Left + lbldragtype2qus(cnt).Width + 100
                        Else
                            lbldragtype2ans(cnt).Left = lbldragtype2qus(0).Left + lbldragtype2qus(0).Width + 100
                        End If

                        ' Answers stack on their own starting level with question 0, so the rows
                        ' match the question rows because both columns share the height set above.
                        If cnt = 0 Then
                            lbldragtype2ans(cnt).Top = lbldragtype2qus(0).Top
                        Else
                            lbldragtype2ans(cnt).Top = lbldragtype2ans(cnt - 1).Top + lbldragtype2ans(cnt - 1).Height + 10
                        End If
                    End If

                Next
            End If

        End If
    End Sub
    ''' <summary>
    ''' Creates ten hidden drop-target labels, then fills one per visible answer row in AnsSrno
    ''' order, so at most ten answer rows fit.
    ''' </summary>
    Private Sub create_ctlfordragtype2ansoption()
        Dim cnt As Short

        ReDim lbldragtype2ans(10)

        For cnt = 0 To 9
            lbldragtype2ans(cnt) = New Label
            lbldragtype2ans(cnt).Name = "lbldragtype2ans" & (cnt + 1)
            lbldragtype2ans(cnt).Visible = False
            lbldragtype2ans(cnt).BorderStyle = BorderStyle.FixedSingle


            lbldragtype2ans(cnt).AutoSize = True

            lbldragtype2ans(cnt).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            lbldragtype2ans(cnt).BackColor = Color.LightGray
            lbldragtype2ans(cnt).AllowDrop = True
            panelques.Controls.Add(lbldragtype2ans(cnt))

            AddHandler lbldragtype2ans(cnt).DragDrop, AddressOf lbldragtype2ans_dragdrop
            AddHandler lbldragtype2ans(cnt).DragEnter, AddressOf lbldragtype2ans_dragenter
            AddHandler lbldragtype2ans(cnt).DragOver, AddressOf lbldragtype2ans_dragover


            AddHandler lbldragtype2ans(cnt).DragLeave, AddressOf lbldragtype2ans_dragleave

            AddHandler lbldragtype2ans(cnt).MouseDown, AddressOf lbldragtype2ans_mousedown
            AddHandler lbldragtype2ans(cnt).MouseUp, AddressOf lbldragtype2ans_mouseup
        Next

        Dim tmplblins As String
        Dim cmd As OleDbCommand
        Dim res As OleDbDataReader

        cmd = New OleDbCommand("select * from DragNDrop_matchtype where Qid=? and Ansctlvisible=yes order by AnsSrno", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        res = cmd.ExecuteReader
        cnt = 0
        While res.Read
            tmplblins = res.Item("Answer")
            lbldragtype2ans(cnt).Visible = True
            lbldragtype2ans(cnt).Text = tmplblins
            ' dragarray and dragarrayname keep each answer's original text and label name by index
            ' and grow by one slot per row. They must already have a slot 0 before the first row,
            ' and they end with one spare slot, so UBound equals the number of answers loaded.
            dragarray(cnt) = tmplblins
            dragarrayname(cnt) = lbldragtype2ans(cnt).Name
            ReDim Preserve dragarray(UBound(dragarray) + 1)
            ReDim Preserve dragarrayname(UBound(dragarrayname) + 1)
            cnt = cnt + 1

        End While

        res.Close()
    End Sub

    ''' <summary>
    ''' Overwrites whatever the target held: the dragged label's text and serial Tag are copied
    ''' over, and AliceBlue marks the slot as filled, which the tooltip and DragEnter colouring test
    ''' for.
    ''' </summary>
    Private Sub lbldragtype2ans_dragdrop(ByVal sender As Object, ByVal e As DragEventArgs)

        Dim lblins As Label
        Dim text As String

        lblins = e.Data.GetData(GetType(Label))
        text = lblins.Text

        Dim grp_lbl As Label
        grp_lbl = sender
        grp_lbl.BorderStyle = BorderStyle.FixedSingle
        grp_lbl.Text = text
        grp_lbl.Tag = lblins.Tag
        grp_lbl.BackColor = Color.AliceBlue

        If lab_type = "DTM" Then
            settooltipfordragtypeanswers()
        End If
    End Sub
    ''' <summary>
    ''' Only filled (AliceBlue) answer labels get the hint; every other visible answer gets an empty
    ''' tooltip.
    ''' </summary>
    Private Sub settooltipfordragtypeanswers()
        Dim cnt As Short
        For cnt = 0 To 9
            If lbldragtype2ans(cnt).Visible = True Then
                If lbldragtype2ans(cnt).BackColor = Color.AliceBlue Then
                    ToolTip1.SetToolTip(lbldragtype2ans(cnt), "Please click and hold the mouse left button" & vbCrLf _
                                        & "to view original content after drag-n-drop")

                Else
                    ToolTip1.SetToolTip(lbldragtype2ans(cnt), "")
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Accepts only Label data, as a copy. For DTM it recolours every visible answer: the hovered
    ''' one turns AliceBlue, and the others are AliceBlue only when their Tag is nonzero (already
    ''' filled), otherwise grey.
    ''' </summary>
    Private Sub lbldragtype2ans_dragenter(ByVal sender As Object, ByVal e As DragEventArgs)
        Dim lblins As Label
        lblins = sender
        If e.Data.GetDataPresent(GetType(Label)) Then

            e.Effect = DragDropEffects.Copy
            lblins.BorderStyle = BorderStyle.FixedSingle

        Else
            e.Effect = DragDropEffects.None
            lblins.BackColor = Color.LightGray

        End If

        If lab_type = "DTM" Then
            Dim cnt As Integer
            For cnt = 0 To 9
                If lbldragtype2ans(cnt).Visible = True Then
                    If lbldragtype2ans(cnt).Name = lblins.Name Then
                        lbldragtype2ans(cnt).BackColor = Color.AliceBlue
                    Else
                        If lbldragtype2ans(cnt).Tag = 0 Then
                            lbldragtype2ans(cnt).BackColor = Color.LightGray
                        Else
                            lbldragtype2ans(cnt).BackColor = Color.AliceBlue
                        End If
                    End If
                End If

            Next
        End If

    End Sub
    ''' <summary>
    ''' Leaving an empty slot (Tag 0) removes the hover highlight, while a filled slot keeps its
    ''' colour.
    ''' </summary>
    Private Sub lbldragtype2ans_dragleave(ByVal sender As Object, ByVal e As EventArgs)
        Dim lblins As Label = sender
        If lblins.Tag = 0 Then
            lblins.BackColor = Color.LightGray
        End If
    End Sub
    ''' <summary>
    ''' While the mouse is held on a DTM answer, its shown text is saved in the temp field and
    ''' replaced by the original answer, found by matching the label's name in dragarrayname. With
    ''' no match the index stays 0, and MouseUp puts the saved text back.
    ''' </summary>
    Private Sub lbldragtype2ans_mousedown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim cnt, tmpcnt As Integer

        If lab_type = "DTM" Then
            For cnt = 0 To 9
                If lbldragtype2ans(cnt).Visible = True Then
                    If dragarrayname(cnt) = sender.name Then
                        tmpcnt = cnt
                    End If
                End If

            Next

            temp = sender.text
            sender.text = dragarray(tmpcnt)

        End If
    End Sub
    Private Sub lbldragtype2ans_mouseup(ByVal sender As Object, ByVal e As MouseEventArgs)
        If lab_type = "DTM" Then
            sender.text = temp
            temp = ""
        End If
    End Sub
    ''' <summary>
    ''' Scrolls panelques during a drag by comparing the drag point's Y plus the label's Top with
    ''' the panel's bottom edge.
    ''' </summary>
    Private Sub lbldragtype2ans_dragover(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)


        Dim lblins As Label = sender
        'this is to increase the vertical scroll speed
        If panelques.VerticalScroll.Visible = True Then
            ' Above that edge, the scroll position is sent to Minimum and then raised to 2 when
            ' Minimum is 0.
            If e.Y + lblins.Top < (panelques.Top + panelques.Height) Then
                panelques.VerticalScroll.Value = panelques.VerticalScroll.Minimum
                If panelques.VerticalScroll.Value = 0 Then
                    panelques.VerticalScroll.Value += 2
                Else
                    panelques.VerticalScroll.Value = panelques.VerticalScroll.Minimum
                End If
            ElseIf e.Y + lblins.Top >= (panelques.Top + panelques.Height) Then
                ' While the pointer is at or below the panel's bottom edge, each DragOver moves
                ' the scroll position down by 2, stopping at the maximum.
                panelques.VerticalScroll.Value = Math.Min(panelques.VerticalScroll.Value + 2, panelques.VerticalScroll.Maximum)
            Else
                If panelques.VerticalScroll.Value >= 2 Then
                    panelques.VerticalScroll.Value -= 2

                Else
                    panelques.VerticalScroll.Value = panelques.VerticalScroll.Minimum


                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' WM_SIZE carries the kind of sizing in WParam. SIZE_RESTORED arrives on ordinary resizes as
    ''' well as on un-maximizing, so the layout is redone for each of those, while minimizing leaves
    ''' it as it is.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)

        'Rearrange the question controls when the window is maximized or restored
        Const WM_SIZE As Integer = &H5
        Const SIZE_RESTORED As Long = 0
        Const SIZE_MINIMIZED As Long = 1
        Const SIZE_MAXIMIZED As Long = 2
        If m.Msg = WM_SIZE Then


            If m.WParam.ToInt64 = SIZE_MINIMIZED Then

            ElseIf m.WParam.ToInt64 = SIZE_MAXIMIZED Then

                ' Each question kind has its own layout routine, and a lab_type that is not listed
                ' gets no relayout.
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

            ElseIf m.WParam.ToInt64 = SIZE_RESTORED Then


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


            End If
        End If
        ' The message is passed to the base form on every path, after any relayout, so the default
        ' sizing still takes place.
        MyBase.WndProc(m)
    End Sub
    ''' <summary>
    ''' Caps the question labels' width at the panel width less 30 pixels, where a height of 0 means
    ''' no height limit. The hotspot picture keeps its natural size and sits 10 pixels below
    ''' lblques1.
    ''' </summary>
    Private Sub setscreenfor_hotspottypeques()
        If Not lblques Is Nothing Then
            lblques.MaximumSize = New Size(panelques.Width - 30, 0)
        End If
        If Not lblques1 Is Nothing Then
            lblques1.MaximumSize = New Size(panelques.Width - 30, 0)
            picdragdrop.SizeMode = PictureBoxSizeMode.AutoSize
            picdragdrop.Top = lblques1.Top + lblques1.Height + 10
            picdragdrop.Left = lblques1.Left

        End If

    End Sub
    ''' <summary>
    ''' Redoes the matching layout for the new panel size; in verify mode it also places the review
    ''' block below the longer of the two columns.
    ''' </summary>
    Private Sub setscreenfor_dragtype2quesinresizemode()
        Dim cntans, cntrev As Integer
        cntans = functoret_dragmatchtypeanscnt()
        cntrev = functoret_dragmatchtypequescnt()
        If Not lblques Is Nothing Then
            lblques.MaximumSize = New Size(panelques.Width - 50, 0)
        End If


        ' The size trackers only grow inside the checks, so they are zeroed here to start the
        ' maximum search fresh instead of keeping a size from the previous layout.
        tmpmaxquslen = 0
        tmpmaxanslen = 0
        mxansht = 0
        mxanswt = 0
        mxquswt = 0
        mxqusht = 0
        Call assignwidthandheight_todragtype2ctls()
        If gblnverify = True Then
            lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
            ' cntans and cntrev are used as counts, with count - 1 indexing the last label. For
            ' example, 4 answers and 3 questions put lblcoransrev 10 pixels under
            ' lbldragtype2ans(3); both counts must be at least 1.
            If cntans > cntrev Then
                lblcoransrev.Top = lbldragtype2ans(cntans - 1).Top + lbldragtype2ans(cntans - 1).Height + 10

            Else
                lblcoransrev.Top = lbldragtype2qus(cntrev - 1).Top + lbldragtype2qus(cntrev - 1).Height + 10
            End If
            Dim loopc As Short
            For loopc = 0 To 9
                ' Visible review question labels stack 10 pixels apart, starting below
                ' lblcoransrev.
                If lbldragtype2qusrev(loopc).Visible = True Then
                    If loopc = 0 Then
                        lbldragtype2qusrev(loopc).Top = lblcoransrev.Top + lblcoransrev.Height + 10
                    Else
                        lbldragtype2qusrev(loopc).Top = lbldragtype2qusrev(loopc - 1).Top + lbldragtype2qusrev(loopc - 1).Height + 10
                    End If
                End If
            Next
            ' All ten review answer labels are stacked whether visible or not, starting level with
            ' the first review question.
            For loopc = 0 To 9

                If loopc = 0 Then
                    lbldragtype2ansrev(loopc).Top = lblcoransrev.Top + lblcoransrev.Height + 10


                Else
                    lbldragtype2ansrev(loopc).Top = lbldragtype2ansrev(loopc - 1).Top + lbldragtype2ansrev(loopc - 1).Height + 10
                End If
            Next

        End If


    End Sub

End Class
