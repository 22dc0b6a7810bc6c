' Drives the answer controls of the lab question form. Show Answer switches between the stored
' correct answers and a cleared answer state, and Reset asks first and then clears. Each of these
' picks its routine from lab_type, reads or updates the OleDb rows for question lab_ind over the
' shared connection con, and writes into the form's control arrays such as lbldragtype2ans,
' lbldragans and picopt1. The background colour of butshowans is the only record of whether
' answers are on screen, and the reset and flashcard handlers also return it to Control. Verify
' raises gblnverify before calling saveandverifylab, and the resize layout routines read that
' flag. The file also opens flashcards, scrolls the question panel by wheel, and builds the DTM1
' question view with any saved selections.
Imports System.Data.OleDb
Partial Public Class frmlabsimulator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A MaximumSize with height 0 caps only the width, so the auto-sized question labels wrap at
    ''' the panel width minus 30 and grow downward. The picture is then placed 25 pixels below the
    ''' wrapped text.
    ''' </summary>
    Private Sub setscreenfor_dragimagetypequesinresizemode()
        If lblques IsNot Nothing Then

            lblques.MaximumSize = New Size(panelques.Width - 30, 0)

        End If
        If lblques1 IsNot Nothing Then
            lblques1.MaximumSize = New Size(panelques.Width - 30, 0)
            picdragdrop.Top = lblques1.Top + lblques1.Height + 25
            picdragdrop.SizeMode = PictureBoxSizeMode.AutoSize
        End If
        ' In verify mode the correct-answer picture is lined up with the user's picture and sits
        ' 25 pixels below the correct-answer caption. Outside verify mode those controls are left
        ' where they are.
        If gblnverify = True Then
            If lblcoransrev IsNot Nothing Then
                lblcoransrev.MaximumSize = New Size(panelques.Width - 50, 0)
                picdragdropcorans.Left = picdragdrop.Left
                picdragdropcorans.Top = lblcoransrev.Top + lblcoransrev.Height + 25
            End If
        End If
    End Sub

    ''' <summary>
    ''' Places lblques2 to the right of lblques1 with a 35 pixel gap. When pictag is 0, it stacks
    ''' the option labels under lblques2, each with its picture 30 pixels to the right.
    ''' </summary>
    Private Sub setscreenfor_dragimagetype1quesinresizemode()
        If lblques1 IsNot Nothing Then
            lblques1.MaximumSize = New Size(panelques.Width - 30, 0)
            picdragdrop.Left = lblques1.Left
            picdragdrop.Top = lblques1.Top + lblques1.Height + 15


        End If
        If lblques2 IsNot Nothing Then
            lblques2.Top = lblques1.Top
            lblques2.Left = lblques1.Left + lblques1.Width + 35
            If lblopt IsNot Nothing Then
                If pictag = 0 Then
                    ' Worked example: with lblques2 at Left 400, Top 12 and Height 20, lblopt(0)
                    ' goes to (420, 57) and picopt(0) to (450, 57). If picopt(0) is 50 high,
                    ' lblopt(1) goes to Top 117. The loop runs from 0 to UBound - 1.
                    For i As Integer = 0 To UBound(lblopt) - 1
                        If i = 0 Then
                            lblopt(i).Left = lblques2.Left + 20
                            lblopt(i).Top = lblques2.Top + lblques2.Height + 25
                            picopt(i).Left = lblopt(i).Left + 30
                            picopt(i).Top = lblopt(i).Top
                        Else
                            lblopt(i).Left = lblopt(i - 1).Left
                            lblopt(i).Top = picopt(i - 1).Top + picopt(i - 1).Height + 10
                            picopt(i).Top = lblopt(i).Top
                            picopt(i).Left = lblopt(i).Left + 30
                        End If
                    Next
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' The button colour is the toggle state. Control means the answers are hidden, so a click
    ''' shows them and switches to Window. Window means they are shown, so a click restores the
    ''' cleared state and switches back. A lab_type outside the listed cases changes only the
    ''' colour.
    ''' </summary>
    Private Sub butshowans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butshowans.Click
        If butshowans.BackColor = Color.FromKnownColor(KnownColor.Control) Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Window)
            Select Case lab_type
                Case "DTM"
                    show_dragdropmatchtypeans()
                Case "DTM1"
                    show_dragdropmatchtype1ans()
                Case "DTI"
                    showans_dragdropimagetype()
                Case "DTI1"
                    showans_dragdropimagetype1()
                Case "DTMI"
                    showans_dragdropimagematchtype()
                Case "HS"
                    showans_hotspottypeques()

            End Select

        ElseIf butshowans.BackColor = Color.FromKnownColor(KnownColor.Window) Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
            Select Case lab_type
                Case "DTM"
                    dispdefaultansfor_dragmatchtypeques()
                Case "DTM1"
                    dispdefaultansfor_dragmatchtype1ques()
                Case "DTI"
                    dispdefansfor_dragdropimagetype()
                Case "DTI1"
                    dispdefansfor_dragdropimagetype1()
                Case "DTMI"
                    dispdefansfor_dragdropimagematchtype()
                Case "HS"
                    dispdefansfor_hotspottypequestion()

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Fills the answer labels with the rows marked AnsCor, in AnsSrno order, so label i gets the
    ''' i-th correct answer in green. Any review-mode overlays are then hidden.
    ''' </summary>
    Private Sub show_dragdropmatchtypeans()
        Dim ansque As OleDbCommand
        Dim ansqueans As OleDbDataReader
        Dim Ans As String
        Dim i As Integer

        ansque = New OleDbCommand("select Question from DragNDrop_matchtype where Qid=" & lab_ind & " and AnsCor=yes order by AnsSrno", con)
        ansqueans = ansque.ExecuteReader
        i = 0
        ' All ten labels are hidden first so that labels past the last correct answer stay hidden.
        ' This needs lbldragtype2ans to have at least ten elements.
        While i <= 9
            lbldragtype2ans(i).Visible = False
            i += 1
        End While
        i = 0
        While ansqueans.Read = True

            Ans = ansqueans(0)
            lbldragtype2ans(i).Visible = True
            lbldragtype2ans(i).Text = Ans
            lbldragtype2ans(i).BackColor = Color.PaleGreen
            i += 1
        End While
        ansqueans.Close()
        If lblcoransrev IsNot Nothing Then
            lblcoransrev.Visible = False
        End If
        If lbldragtype2qusrev IsNot Nothing Then 'when reviewing
            For i = 0 To UBound(lbldragtype2qusrev) - 1 'since dim ctl(i)
                lbldragtype2qusrev(i).Visible = False
            Next i
        End If
        If lbldragtype2ansrev IsNot Nothing Then 'when reviewing
            For i = 0 To UBound(lbldragtype2ansrev) - 1 'since dim ctl(i)
                lbldragtype2ansrev(i).Visible = False
            Next i
        End If


    End Sub

    ''' <summary>
    ''' Hides only the review caption and the review question and answer labels. The answer labels
    ''' themselves are left as they are.
    ''' </summary>
    Private Sub remove_dragmatchtypeansinrev()
        Dim i As Integer
        If lblcoransrev IsNot Nothing Then 'when reviewing
            lblcoransrev.Visible = False
        End If
        If lbldragtype2qusrev IsNot Nothing Then 'when reviewing
            For i = 0 To UBound(lbldragtype2qusrev) - 1 'since dim ctl(i)
                lbldragtype2qusrev(i).Visible = False
            Next i
        End If
        If lbldragtype2ansrev IsNot Nothing Then 'when reviewing
            For i = 0 To UBound(lbldragtype2ansrev) - 1 'since dim ctl(i)
                lbldragtype2ansrev(i).Visible = False
            Next i
        End If

    End Sub
    ''' <summary>
    ''' Unlike the DTM version, no labels are hidden first. Rows whose Answer is 'NA' are skipped,
    ''' and the remaining answers fill labels from index 0 in the order the reader returns them,
    ''' because the query has no ORDER BY.
    ''' </summary>
    Private Sub show_dragdropmatchtype1ans()

        Dim queansque As OleDbCommand
        Dim queansqueans As OleDbDataReader
        Dim Ans As String
        Dim i As Integer
        i = 0

        queansque = New OleDbCommand("select Answer from DragNDrop_matchtype1 where Qid=" & lab_ind & " and Answer<>'NA'", con)
        queansqueans = queansque.ExecuteReader
        While queansqueans.Read = True

            Ans = queansqueans(0)

            lbldragtype2ans(i).Text = Ans
            lbldragtype2ans(i).BackColor = Color.PaleGreen
            i += 1
        End While
        queansqueans.Close()
        If lblcoransrev IsNot Nothing Then
            lblcoransrev.Visible = False
        End If
        If lbldragtype2qusrev IsNot Nothing Then 'when reviewing
            For i = 0 To UBound(lbldragtype2qusrev) - 1 'since dim ctl(i)
                lbldragtype2qusrev(i).Visible = False
            Next i
        End If
        If lbldragtype2ansrev IsNot Nothing Then 'when reviewing
            For i = 0 To UBound(lbldragtype2ansrev) - 1 'since dim ctl(i)
                lbldragtype2ansrev(i).Visible = False
            Next i
        End If


    End Sub

    ''' <summary>
    ''' Moves each option picture from panelques into panelimgcoord and loads its answer image
    ''' there. The pictures are laid left to right at Top 5.
    ''' </summary>
    Private Sub showans_dragdropimagematchtype()
        Dim queansque As OleDbCommand
        Dim queansqueans As OleDbDataReader
        Dim i As Integer
        i = 0

        queansque = New OleDbCommand("select Aimgpath from DragNDrop_imagematchtype where Qid=" & lab_ind & " and Aimgpath<>'NA' order by ImgInd", con)
        queansqueans = queansque.ExecuteReader

        While queansqueans.Read = True
            ' Removing the picture from panelques before adding it to panelimgcoord keeps each
            ' picture in only one container. The dispdefansfor_dragdropimagematchtype routine
            ' reverses this.
            panelques.Controls.Remove(picopt1(i))
            picopt1(i).Load(IO.Path.Combine(App_path(), queansqueans(0)))
            panelimgcoord.Controls.Add(picopt1(i))
            picopt1(i).Parent = panelimgcoord
            picopt1(i).BringToFront()
            ' The first picture starts at lblques.Left, and each later one starts at the right
            ' edge of the one before. For example, with lblques.Left 23 and widths 80 and 60, the
            ' pictures start at 23, 103 and 163.
            If i = 0 Then
                picopt1(i).Top = 5
                picopt1(i).Left = lblques.Left
            Else
                picopt1(i).Top = 5
                picopt1(i).Left = picopt1(i - 1).Left + picopt1(i - 1).Width
            End If
            i += 1
        End While
        queansqueans.Close()
        If picdragdropcorans.Visible = True Then
            picdragdropcorans.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Reverses the answer view by moving each picture back into panelques with its question image.
    ''' The row of pictures sits 25 pixels below lblques, one next to another at the first picture's
    ''' Top.
    ''' </summary>
    Private Sub dispdefansfor_dragdropimagematchtype()
        Dim queansque As OleDbCommand
        Dim queansqueans As OleDbDataReader
        Dim i As Integer
        i = 0

        queansque = New OleDbCommand("select Qimgpath from DragNDrop_imagematchtype where Qid=" & lab_ind & " and Qimgpath<>'NA' order by ImgInd", con)
        queansqueans = queansque.ExecuteReader

        While queansqueans.Read = True

            panelimgcoord.Controls.Remove(picopt1(i))
            picopt1(i).Load(IO.Path.Combine(App_path(), queansqueans(0)))
            panelques.Controls.Add(picopt1(i))
            picopt1(i).Parent = panelques
            picopt1(i).BringToFront()
            If i = 0 Then
                picopt1(i).Top = lblques.Top + lblques.Height + 25
                picopt1(i).Left = lblques.Left
            Else
                picopt1(i).Top = picopt1(i - 1).Top
                picopt1(i).Left = picopt1(i - 1).Left + picopt1(i - 1).Width
            End If
            i += 1
        End While
        queansqueans.Close()
        ' The pictures are out of the answer area again, so are their slots.
        ReDim dragarray1(UBound(dragarray1))
        If picdragdropcorans.Visible = True Then
            picdragdropcorans.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Rows with a nonzero Dispcoranssrno, in AnsSrNo order, fill lbldragans from index 0 and turn
    ''' each filled label green.
    ''' </summary>
    Private Sub showans_dragdropimagetype()
        Dim queansque As OleDbCommand
        Dim queansqueans As OleDbDataReader
        Dim i As Integer
        i = 0

        queansque = New OleDbCommand("select Answer from DragNDrop_Imagetype where Qid=" & lab_ind & " and Dispcoranssrno <>0  order by AnsSrNo", con)
        queansqueans = queansque.ExecuteReader

        While queansqueans.Read = True

            lbldragans(i).Text = queansqueans("Answer")
            lbldragans(i).BackColor = Color.PaleGreen
            i += 1
        End While
        queansqueans.Close()
        If lblcoransrev IsNot Nothing Then
            lblcoransrev.Visible = False
        End If
        If picdragdropcorans.Visible = True Then
            picdragdropcorans.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Reads the stored Panel rectangle for the question and draws a bordered transparent box at
    ''' that spot over picdragdrop. It then records that box as a correct answer row in HsIconCoord.
    ''' </summary>
    Private Sub showans_hotspottypeques()

        Dim corans As OleDbCommand
        Dim corcoord As OleDbDataReader
        Dim imty As String
        Dim st1, sl1, hg1, wd1 As Single


        imty = ""
        corans = New OleDbCommand("select * from HSImgCoord where QID=" & lab_ind & " and CtlType='Panel'", con)
        corcoord = corans.ExecuteReader

        If corcoord.HasRows Then
            corcoord.Read()
            sl1 = CSng((corcoord("CtlLeft")))
            st1 = CSng((corcoord("CtlTop")))
            hg1 = CSng((corcoord("CtlHeight")))
            wd1 = CSng((corcoord("CtlWidth")))

            picdragdropcorans1.Parent = picdragdrop
            picdragdropcorans1.BringToFront()
            picdragdropcorans1.Top = CInt(st1)
            picdragdropcorans1.Left = CInt(sl1)
            ' CtlHeight and CtlWidth are used as bottom and right coordinates, not sizes. For
            ' example, CtlTop 40 with CtlHeight 100 gives a box 60 pixels high.
            picdragdropcorans1.Height = CInt(hg1 - st1)
            picdragdropcorans1.Width = CInt(wd1 - sl1)
            picdragdropcorans1.Visible = True
            picdragdropcorans1.SizeMode = PictureBoxSizeMode.Normal
            picdragdropcorans1.BackColor = Color.Transparent
            picdragdropcorans1.BorderStyle = BorderStyle.FixedSingle
        End If
        corcoord.Close()

        Dim corimgpath As String = ""
        Dim ctlname As String = "picdragdropcorans1"
        Dim ctltpe As String = "PictureBox"

        ' If there is no Panel row, the four coordinates keep their default of 0 and this insert
        ' still runs with zeros. dispdefansfor_hotspottypequestion deletes these rows again.
        corans = New OleDbCommand("insert into HsIconCoord(CtlName,CtlType,Ctltop,CtlLeft,CtlWidth,CtlHeight,QID,CtlPath,AnsCor)" & "values('" & ctlname & "','" & ctltpe & "'," & st1 & "," & sl1 & "," & wd1 & "," & hg1 & "," & lab_ind & ",'" & corimgpath & "'," & True & ")", con)
        corans.ExecuteNonQuery()

        If lblcoransrev IsNot Nothing Then
            lblcoransrev.Visible = False
        End If
        picdragdropcorans.Parent = Nothing
        picdragdropcorans.Visible = False
        pichsclk.Visible = False

    End Sub

    ''' <summary>
    ''' Reloads every answer whose control is visible, in AnsSrno order. Each one gets a gray
    ''' background and Tag 0. AnsSel is then set to 0 for those rows, so the stored choices match
    ''' the cleared screen.
    ''' </summary>
    Private Sub dispdefaultansfor_dragmatchtypeques()

        Dim ansque As OleDbCommand = New OleDbCommand("select * from DragNDrop_matchtype where Qid=" & lab_ind & " and Ansctlvisible=yes order by AnsSrno", con)
        Dim ansqueans As OleDbDataReader = ansque.ExecuteReader
        Dim Ans As String
        Dim i As Integer

        i = 0

        While ansqueans.Read = True

            Ans = ansqueans("Answer")

            If lbldragtype2ans(i).Visible = False Then

                lbldragtype2ans(i).Visible = True
                lbldragtype2ans(i).Text = ""

            End If

            lbldragtype2ans(i).Text = Ans
            lbldragtype2ans(i).Tag = 0
            lbldragtype2ans(i).BackColor = Color.LightGray
            i += 1
        End While
        ansqueans.Close()

        ansque = New OleDbCommand("update DragNDrop_matchtype set AnsSel=0 where Qid=" & lab_ind & " and Ansctlvisible=yes", con)
        ansque.ExecuteNonQuery()

        If lblcoransrev IsNot Nothing Then
            lblcoransrev.Visible = False
        End If
        If lbldragtype2qusrev IsNot Nothing Then 'when reviewing
            ' This loop uses a fixed 0 to 9 range, so it needs the review arrays to hold at least
            ' ten elements.
            For i = 0 To 9 'since dim ctl(i)
                lbldragtype2qusrev(i).Visible = False
            Next i
        End If
        If lbldragtype2ansrev IsNot Nothing Then 'when reviewing
            For i = 0 To 9 'since dim ctl(i)
                lbldragtype2ansrev(i).Visible = False
            Next i
        End If
        ' The tooltips are rebuilt after the label texts have been restored.
        settooltipfordragtypeanswers()


    End Sub

    ''' <summary>
    ''' Blanks only the labels that are visible among the first ten. AnsSel is set to null for the
    ''' whole question, and dispdragmatchtype1answer_selected treats null as nothing selected.
    ''' </summary>
    Private Sub dispdefaultansfor_dragmatchtype1ques()
        Dim i As Integer
        For i = 0 To 9
            If lbldragtype2ans(i).Visible = True Then
                lbldragtype2ans(i).Text = ""
                lbldragtype2ans(i).BackColor = Color.LightGray

            End If

        Next
        Dim ansque As OleDbCommand = New OleDbCommand("update DragNDrop_matchtype1 set AnsSel=null where Qid=" & lab_ind, con)
        ansque.ExecuteNonQuery()

        If lblcoransrev IsNot Nothing Then
            lblcoransrev.Visible = False
        End If
        If lbldragtype2qusrev IsNot Nothing Then 'when reviewing
            For i = 0 To 9 'since dim ctl(i)
                lbldragtype2qusrev(i).Visible = False
            Next i
        End If
        If lbldragtype2ansrev IsNot Nothing Then 'when reviewing
            For i = 0 To 9 'since dim ctl(i)
                lbldragtype2ansrev(i).Visible = False
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Each visible answer label goes back to the pink "PlaceHolder" look. No database row is
    ''' changed.
    ''' </summary>
    Private Sub dispdefansfor_dragdropimagetype()
        Dim i As Integer

        For i = 0 To UBound(lbldragans) - 1 '09-Aug-2012
            If lbldragans(i).Visible = True Then


                lbldragans(i).Text = "PlaceHolder"
                lbldragans(i).BackColor = Color.Pink
            End If

        Next
        If lblcoransrev IsNot Nothing Then
            lblcoransrev.Visible = False
        End If
        If picdragdropcorans.Visible = True Then
            picdragdropcorans.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Deletes every HsIconCoord row for the question, which includes the row that
    ''' showans_hotspottypeques inserted. It then hides the answer box and the click marker.
    ''' </summary>
    Private Sub dispdefansfor_hotspottypequestion()
        picdragdropcorans.Parent = Nothing
        picdragdropcorans.Visible = False

        Dim ansque As OleDbCommand = New OleDbCommand("delete from HsIconCoord where QID=" & lab_ind, con)
        ansque.ExecuteNonQuery()
        If lblcoransrev IsNot Nothing Then
            lblcoransrev.Visible = False
        End If
        picdragdropcorans.Parent = Nothing
        picdragdropcorans.Visible = False

        picdragdropcorans1.Visible = False


        pichsclk.Visible = False

    End Sub

    ''' <summary>
    ''' The show-answer colour and gblnverify are cleared before the prompt, so they are reset even
    ''' when the user answers No.
    ''' </summary>
    Private Sub butreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butreset.Click
        If butshowans.BackColor = Color.FromKnownColor(KnownColor.Window) Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        If gblnverify = True Then
            gblnverify = False
        End If

        ' Only a Yes answer reaches the clearing routine chosen by lab_type. A lab_type outside
        ' the listed cases does nothing.
        If MsgBox("Do you want to reset the answer?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        Else
            Select Case lab_type

                Case "DTM"

                    dispdefaultansfor_dragmatchtypeques()

                Case "DTM1"
                    dispdefaultansfor_dragmatchtype1ques()

                Case "DTI1"
                    dispdefansfor_dragdropimagetype1()

                Case "DTMI"
                    dispdefansfor_dragdropimagematchtype()

                Case "DTI"
                    dispdefansfor_dragdropimagetype()
                Case "HS"
                    dispdefansfor_hotspottypequestion()

            End Select

        End If

    End Sub
    Private Sub butflashcard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butflashcard.Click
        If butshowans.BackColor = Color.FromKnownColor(KnownColor.Window) Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
        ' The HTML flashcard form is used only when strhtmlpath is neither empty nor "NA".
        ' Otherwise the plain flashcard form opens. Both forms are modal and take intsubqid.
        If strhtmlpath <> "" And strhtmlpath <> "NA" Then
            Dim frmhtmlflash As New frmhtmlflashcard(intsubqid)
            frmhtmlflash.ShowDialog()
            frmhtmlflash.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
        Else

            Dim frmflash As New frmflashcard(intsubqid)
            frmflash.ShowDialog()
            frmflash.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
        End If

    End Sub

    ''' <summary>
    ''' Giving the panel focus on hover lets it receive MouseWheel events, which Windows Forms sends
    ''' to the focused control.
    ''' </summary>
    Private Sub panelques_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panelques.MouseEnter
        panelques.Focus()
    End Sub

    ''' <summary>
    ''' Each wheel notch moves the scroll value by 2 in the direction of Delta, whatever the size of
    ''' Delta, and the result is clamped to the scrollbar's range. For example, a value of 1 with a
    ''' minimum of 0 scrolls up to 0, not to -1.
    ''' </summary>
    Private Sub panelques_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelques.MouseWheel
        If e.Delta > 0 Then
            If panelques.VerticalScroll.Value - 2 >= panelques.VerticalScroll.Minimum Then
                panelques.VerticalScroll.Value -= 2
            Else
                panelques.VerticalScroll.Value = panelques.VerticalScroll.Minimum
            End If
        Else
            If panelques.VerticalScroll.Value + 2 <= panelques.VerticalScroll.Maximum Then
                panelques.VerticalScroll.Value += 2
            Else
                panelques.VerticalScroll.Value = panelques.VerticalScroll.Maximum
            End If


        End If

    End Sub

    Private Sub butverify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butverify.Click
        ' The flag is raised before saveandverifylab so that the resize layout routines treat the
        ' screen as being in verify mode.
        gblnverify = True
        saveandverifylab()
    End Sub

    ''' <summary>
    ''' Reads the question text and its explanation, builds the question label, and then calls the
    ''' DTM1 layout and fill routines in order. Saved selections are applied after the answers have
    ''' been drawn, and sizes are assigned last.
    ''' </summary>
    Private Sub proctodisp_dragmatchtype1ques()
        Dim queslen, optlen, anslen, coranslen As Integer
        Dim typeques As OleDbCommand
        Dim quescoransexpln As OleDbDataReader
        Dim coranexpln, ques As String

        queslen = 0
        ques = ""
        coranexpln = ""

        ' The OleDb provider binds ? placeholders by position, so the parameter name is not used
        ' for matching. If no row is found, ques stays empty and the label shows no text.
        typeques = New OleDbCommand("select labqus,labexpln from labex_expln where labind=" & lab_ind & " and labtype=?", con)
        typeques.Parameters.AddWithValue("@labtype", lab_type)
        quescoransexpln = typeques.ExecuteReader
        If quescoransexpln.HasRows Then
            quescoransexpln.Read()
            ques = quescoransexpln(0)
            coranexpln = quescoransexpln(1)
            procto_checkforexpln(coranexpln)


        End If
        queslen = Len(ques)

        lblques = New Label
        lblques.Location = New Point(23, 12)
        ' AutoSize replaces this initial size with one that fits the text. The MaximumSize set
        ' after the label is added makes the text wrap at the panel width minus 50.
        lblques.Size = New Size(queslen, queslen)
        lblques.AutoSize = True
        ' The label's starting top is recorded in intLblsTops(0) before any text is set.
        intLblsTops(0) = lblques.Top
        lblques.Font = New Font("Microsoft Sans Serif", 10, System.Drawing.FontStyle.Regular)
        lblques.Text = ""
        lblques.Text = ques
        panelques.Controls.Add(lblques)
        lblques.MaximumSize = New Size(panelques.Width - 50, 0)
        lblques.Visible = True
        panelques.Visible = True
        setthe_deftablepanellayout()
        dispdragmatchtype1ques()
        dispdragmatchtype1ans()
        dispdragmatchtype1answer_selected()
        assignwidthandheight_todragtype2ctls()
        quescoransexpln.Close()
    End Sub
    ''' <summary>
    ''' Runs fetch_ansfromfile_dragndropmatchtype1 first and then reads AnsSel in AnsInd order. Row
    ''' j maps to answer label j.
    ''' </summary>
    Private Sub dispdragmatchtype1answer_selected()
        Dim strselans As String = ""
        Dim coransselect As OleDbCommand
        Dim crans As OleDbDataReader
        Dim j As Integer

        fetch_ansfromfile_dragndropmatchtype1()
        coransselect = New OleDbCommand("select AnsSel from DragNDrop_matchtype1 where Qid=" & lab_ind & " order by AnsInd", con)
        crans = coransselect.ExecuteReader
        j = 0
        While crans.Read()
            ' A null or empty AnsSel leaves label j as it was drawn. j still advances, so the rows
            ' after it stay matched to their labels.
            strselans = IIf(IsDBNull(crans("AnsSel")), "", (crans("AnsSel")))
            If strselans <> "" Then
                lbldragtype2ans(j).Text = IIf(IsDBNull(crans("AnsSel")), "", (crans("AnsSel")))
                lbldragtype2ans(j).BackColor = Color.AliceBlue
            End If
            j += 1
        End While
        crans.Close()

    End Sub
End Class
