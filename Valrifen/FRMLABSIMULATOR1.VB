Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.IO
Public Class frmlabsimulator1
    Dim intsubqid As Integer = 0
    Dim cntsubqid As Integer = 0
    Dim strhtmlpath As String
    Private picsubopt1() As PictureBox
    Private picsubopt3() As PictureBox
    Private picsubopt2() As PictureBox
    Private piccorimg() As PictureBox
    Dim pictag As Integer = 0
    Dim pictag1 As Integer = 0
    Dim pictag2 As Integer = 0
    Dim dragging As Boolean
    Dim beginX, beginY As Integer
    Dim lblenda() As Label
    Dim lblendb() As Label
    Dim lblopt() As Label
    Dim lblques1, lblques2, lblques3 As Label

    Const SC_RESTORE As Integer = 0
    Const WM_SIZE As Integer = 5
    Const SIZE_MINIMIZED As Integer = 1
    Const SIZE_MAXIMIZED As Integer = 2

    ''' <summary>
    ''' Processes Windows messages.
    ''' </summary>
    ''' <param name="m">Windows message.</param>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = WM_SIZE Then
            If m.WParam.ToInt64 = SIZE_MINIMIZED Then

            ElseIf m.WParam.ToInt64 = SIZE_MAXIMIZED Then
                setscreenfordraganddropques()
            ElseIf m.WParam.ToInt64 = 0 Then
                setscreenfordraganddropques()
            End If
        End If
        MyBase.WndProc(m)
    End Sub

    Private Sub setscreenfordraganddropques()
        If lblimgdragques IsNot Nothing Then lbltask1.Top = lblimgdragques(0).Top
        lbltask1.Left = picdragdrop.Left + picdragdrop.Width + 65

        lblques2.Top = lbltask1.Top + lbltask1.Height + 10
        lblques2.Left = lbltask1.Left


        labelenda.Left = lblques2.Left
        labelenda.Top = lblques2.Top + lblques2.Height + 15
        labelendb.Top = labelenda.Top
        labelendb.Left = labelenda.Left + 200
        Dim cnt As Integer
        If lblenda IsNot Nothing Then
            If pictag = 0 And pictag2 = 0 Then
                For i = 0 To UBound(lblenda) - 1
                    If i = 0 Then
                        lblenda(i).Left = labelenda.Left
                        lblenda(i).Top = labelenda.Top + labelenda.Height + 15
                        picsubopt1(i).Top = lblenda(i).Top
                        picsubopt1(i).Left = lblenda(i).Left + 30
                        lblendb(i).Top = labelendb.Top + labelendb.Height + 15
                        lblendb(i).Left = labelendb.Left
                        picsubopt3(i).Left = lblendb(i).Left + 30
                        picsubopt3(i).Top = lblendb(i).Top
                    Else
                        lblenda(i).Left = lblenda(i - 1).Left
                        lblenda(i).Top = picsubopt1(i - 1).Top + picsubopt1(i - 1).Height + 10
                        picsubopt1(i).Top = lblenda(i).Top
                        picsubopt1(i).Left = lblenda(i).Left + 30
                        lblendb(i).Top = picsubopt3(i - 1).Top + picsubopt3(i - 1).Height + 10
                        lblendb(i).Left = lblendb(i - 1).Left
                        picsubopt3(i).Left = lblendb(i).Left + 30
                        picsubopt3(i).Top = lblendb(i).Top
                    End If
                Next
            End If

        End If
        cnt = UBound(picsubopt1)
        lbltask2.Left = lbltask1.Left
        lbltask2.Top = picsubopt1(cnt - 1).Top + picsubopt1(cnt - 1).Height + 20

        lblques3.Left = lbltask2.Left
        lblques3.Top = lbltask2.Top + lbltask2.Height + 10

        If lblopt IsNot Nothing Then
            If pictag1 = 0 Then
                For i = 0 To UBound(lblopt) - 1
                    If i = 0 Then
                        lblopt(i).Left = lblques3.Left
                        lblopt(i).Top = lblques3.Top + lblques3.Height + 15
                        picsubopt2(i).Left = lblopt(i).Left + 30
                        picsubopt2(i).Top = lblopt(i).Top
                    Else
                        If i Mod 2 = 0 Then
                            lblopt(i).Left = lblopt(i - 2).Left
                            lblopt(i).Top = picsubopt2(i - 2).Top + picsubopt2(i - 2).Height + 10
                            picsubopt2(i).Top = lblopt(i).Top
                            picsubopt2(i).Left = lblopt(i).Left + 30
                        Else
                            lblopt(i).Left = labelendb.Left
                            lblopt(i).Top = lblopt(i - 1).Top
                            picsubopt2(i).Top = lblopt(i).Top
                            picsubopt2(i).Left = lblopt(i).Left + 30
                        End If

                    End If
                Next
            End If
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

    Private Sub butflashcard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butflashcard.Click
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

    Private Sub butverify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butverify.Click
        gblnverify = True
    End Sub
    Private Sub butshowans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butshowans.Click
        If butshowans.BackColor = Color.FromKnownColor(KnownColor.Control) Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Window)
            showcoransforqus()
        ElseIf butshowans.BackColor = Color.FromKnownColor(KnownColor.Window) Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
            dispdefansforqus()
        End If
    End Sub
    Private Sub showcoransforqus()

        removeimagecontrols()
        display_finalimages()
        setthe_deftablepanellayout()
        proctoinsert_userans()
        Dim skip_cmd As OleDbCommand
        skip_cmd = New OleDbCommand("update DragNDrop_Imagetype2qus set userans=yes where qid=" & lab_ind, con)
        skip_cmd.ExecuteNonQuery()
    End Sub

    Private Sub display_finalimages()

        Dim j As Integer = 0
        Dim cntout As Integer = 0
        panelimagedragansoption.Visible = False
        picdragdrop.Visible = True
        proctofetch_subquestions()
        Dim cntlblimgdrag As Integer = UBound(lblimgdragques)

        ReDim piccorimg(0)
        Dim cmd_displafirstimageinxtab, cmdtoreset, cmdtoruncheck As OleDbCommand

        cmd_displafirstimageinxtab = New OleDbCommand("select  * from DragNDrop_Imagetype2qus where Qid=" & _
                                      lab_ind, con)

        Dim objdatareaderdisplayfirstimage As OleDbDataReader
        objdatareaderdisplayfirstimage = cmd_displafirstimageinxtab.ExecuteReader()

        If objdatareaderdisplayfirstimage.HasRows Then
            objdatareaderdisplayfirstimage.Read()
            picdragdrop.SizeMode = PictureBoxSizeMode.AutoSize
            picdragdrop.Visible = True
            Dim strpath As String = objdatareaderdisplayfirstimage(0)
            picdragdrop.Load(IO.Path.Combine(App_path(), objdatareaderdisplayfirstimage(0)))

            picdragdrop.Left = lblimgdragques(cntlblimgdrag - 1).Left
            picdragdrop.Top = lblimgdragques(cntlblimgdrag - 1).Top + lblimgdragques(cntlblimgdrag - 1).Height + 10

        End If
        objdatareaderdisplayfirstimage.Close()

        fetchimagecoordanddisplayimage()
    End Sub

    Private Sub fetchimagecoordanddisplayimage()
        Dim cmdtodispcoords As OleDbCommand
        Dim objdatareaderdispcoords As OleDbDataReader
        Dim fx1, fy1, fheight, fwidth As Single
        Dim imgind, ctlind, Qid As Integer
        Dim strpath As String = ""
        cmdtodispcoords = New OleDbCommand("select * from DragNDrop_Imagetype2coord where Qid=" & lab_ind, con)
        objdatareaderdispcoords = cmdtodispcoords.ExecuteReader
        Dim i As Integer
        While objdatareaderdispcoords.Read()
            Qid = objdatareaderdispcoords("SubQid")
            ReDim Preserve piccorimg(i)
            piccorimg(i) = New PictureBox

            piccorimg(i).Visible = True

            piccorimg(i).BorderStyle = BorderStyle.None
            piccorimg(i).BackColor = Color.Transparent
            strpath = functoretcorimagepath(Qid)
            piccorimg(i).Load(IO.Path.Combine(App_path(), strpath))
            piccorimg(i).SizeMode = PictureBoxSizeMode.AutoSize

            Dim TempString1, TempString2 As String
            TempString1 = objdatareaderdispcoords(2)
            TempString2 = objdatareaderdispcoords(3)

            Dim result1() As String
            result1 = Split(TempString1, "#")

            Dim result2() As String
            result2 = Split(TempString2, "#")

            If UBound(result1) > 0 Then
                TempString1 = result1(0)
                fx1 = TempString1
            Else
                fx1 = TempString1
            End If

            If UBound(result2) > 0 Then
                TempString2 = result2(0)
                fy1 = TempString2
            Else
                fy1 = TempString2
            End If

            piccorimg(i).Top = fx1
            fx1 = piccorimg(i).Top
            piccorimg(i).Left = fy1
            panelques.Controls.Add(piccorimg(i))
            piccorimg(i).Parent = picdragdrop
            ReDim Preserve piccorimg(UBound(piccorimg) + 1)
            i += 1
        End While
        objdatareaderdispcoords.Close()


    End Sub

    Private Function functoretcorimagepath(ByVal k As Integer) As String
        Dim cmdtofetchcorimagepath As OleDbCommand
        Dim objdatareadercorimagepath As OleDbDataReader
        cmdtofetchcorimagepath = New OleDbCommand("select * from DragNDrop_Imagetype2subqus where Qid=" & lab_ind & _
                                                  " and SubQid=" & k & " and corimage=Yes", con)
        objdatareadercorimagepath = cmdtofetchcorimagepath.ExecuteReader
        If objdatareadercorimagepath.HasRows Then
            objdatareadercorimagepath.Read()
            functoretcorimagepath = objdatareadercorimagepath(1)

        End If
        objdatareadercorimagepath.Close()
    End Function

    Private Sub setthe_deftablepanellayout()
        TableLayoutPanel1.RowStyles.Item(2).SizeType = SizeType.Percent
        TableLayoutPanel1.RowStyles.Item(2).Height = 99

        TableLayoutPanel1.RowStyles.Item(3).SizeType = SizeType.Percent
        TableLayoutPanel1.RowStyles.Item(3).Height = 1

    End Sub

    Private Sub removeimagecontrols()
        Dim kc As Integer = 0
        picdragdrop.Image = Nothing


        For kc = 0 To UBound(picsubopt1) - 1
            picsubopt1(kc).Parent = panelques
            picsubopt3(kc).Parent = panelques
            panelques.Controls.Remove(picsubopt1(kc))
            panelques.Controls.Remove(picsubopt3(kc))
            panelques.Controls.Remove(lblenda(kc))
            panelques.Controls.Remove(lblendb(kc))

        Next

        For kc = 0 To UBound(picsubopt2) - 1
            picsubopt2(kc).Parent = panelques
            panelques.Controls.Remove(picsubopt2(kc))
            panelques.Controls.Remove(lblopt(kc))
        Next

        If piccorimg IsNot Nothing Then
            For kc = 0 To UBound(piccorimg) - 1
                piccorimg(kc).Visible = False
            Next
        End If

        lbltask1.Visible = False
        lbltask2.Visible = False
        lblques2.Visible = False
        lblques3.Visible = False
        labelenda.Visible = False
        labelendb.Visible = False

        For kc = 0 To UBound(lblenda) - 1
            lblenda(kc).Visible = False
            lblendb(kc).Visible = False

        Next
        For kc = 0 To UBound(lblopt) - 1
            lblopt(kc).Visible = False

        Next

        For kc = 0 To UBound(lblimgdragques) - 1
            lblimgdragques(kc).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            lblimgdragques(kc).Text = ""
            lblimgdragques(kc).Visible = False
        Next

        picdragdrop.Visible = False
    End Sub
    Private Sub dispdefansforqus()
        Dim i As Integer
        Dim skip_cmd As OleDbCommand
        For i = 0 To UBound(picsubopt1) - 1
            picsubopt1(i).Visible = False
        Next

        For i = 0 To UBound(piccorimg) - 1
            piccorimg(i).Visible = False
        Next

        picdragdrop.Visible = False
        For i = 0 To UBound(picsubopt2) - 1

            picsubopt2(i).Parent = panelques
            panelques.Controls.Remove(picsubopt2(i))
            panelques.Controls.Remove(lblopt(i))
        Next
        lbltask1.Visible = False
        lbltask2.Visible = False
        lblques2.Visible = False
        lblques3.Visible = False
        labelenda.Visible = False
        labelendb.Visible = False

        For i = 0 To UBound(lblenda) - 1
            lblenda(i).Visible = False
            lblendb(i).Visible = False
        Next
        For i = 0 To UBound(lblopt) - 1
            lblopt(i).Visible = False
        Next

        skip_cmd = New OleDbCommand("update DragNDrop_Imagetype2qus set userans=No where qid=" & lab_ind, con)
        skip_cmd.ExecuteNonQuery()

        skip_cmd = New OleDbCommand("delete from DragNDrop_Imagetype2userans where qid=" & lab_ind, con)
        skip_cmd.ExecuteNonQuery()
        proctodisp_dragdropimagetype2ques()
    End Sub

    Private Sub butnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butnext.Click
        panelques.VerticalScroll.Value = 0
        panelques.HorizontalScroll.Value = 0

        If checkanscorfor_imagetype1() Then
            If checkimage_insertedincorrectslot() Then
                MsgBox("Answer is correct, Lab has been completed")
                butnext.Enabled = False
                update_labcompleted()
                Dim skip_cmd As OleDbCommand
                skip_cmd = New OleDbCommand("update DragNDrop_Imagetype2qus set userans = yes where qid=" & lab_ind, con)
                skip_cmd.ExecuteNonQuery()
                save_userans()
            Else
                MsgBox("Please insert the component in correct slot")
                update_labincomplete()
            End If
        Else
            MsgBox("Answer is wrong please choose the correct image")
            update_labincomplete()
        End If
    End Sub

    Private Function checkimage_insertedincorrectslot() As Boolean
        Dim fx1, fy1, fx2, fy2, fht, fwt As Single
        Dim ctlind, Qid, imgind, subqid As Integer
        Dim strtp1, strlt1, strwt1, strht1 As String
        Dim result1() As String
        Dim blncorrectimginsertedincorrectslot1, blncorrectimginsertedincorrectslot2, blncorrectimginsertedincorrectslot3 As Boolean
        checkimage_insertedincorrectslot = False
        Dim cmdtocheckimagepositinorrect As OleDbCommand
        cmdtocheckimagepositinorrect = New OleDbCommand("select * from DragNDrop_Imagetype2coord where Qid=" & lab_ind, con)
        Dim objdatareadercheckimagepositon As OleDbDataReader
        objdatareadercheckimagepositon = cmdtocheckimagepositinorrect.ExecuteReader
        While objdatareadercheckimagepositon.Read()
            subqid = objdatareadercheckimagepositon("SubQid")
            ctlind = objdatareadercheckimagepositon("ctlind")

            strtp1 = objdatareadercheckimagepositon(2)
            strlt1 = objdatareadercheckimagepositon(3)
            strwt1 = objdatareadercheckimagepositon(4)
            strht1 = objdatareadercheckimagepositon(5)

            result1 = Split(strtp1, "#")


            If ctlind = 1 Then
                If pictag <> 0 Then
                    fx1 = picsubopt1(pictag - 1).Left
                    fy1 = picsubopt1(pictag - 1).Top
                    fht = picsubopt1(pictag - 1).Height
                    fwt = picsubopt1(pictag - 1).Width
                    If UBound(result1) > 0 Then
                        If checkimage_insertedincorrectslot1(strtp1, strlt1, strwt1, strht1, fx1, fy1, fht, fwt) Then
                            blncorrectimginsertedincorrectslot1 = True
                        Else
                            blncorrectimginsertedincorrectslot1 = False
                        End If
                    Else


                        fx2 = CSng(strlt1)
                        fy2 = CSng(strtp1)
                        fwt = CSng(strwt1)
                        fht = CSng(strht1)
                        If fx1 >= fx2 And fx1 <= fwt And fy1 >= fy2 And fy1 <= fht Then
                            blncorrectimginsertedincorrectslot1 = True
                        Else
                            blncorrectimginsertedincorrectslot1 = False
                        End If
                    End If
                End If

            ElseIf ctlind = 2 Then
                If pictag2 <> 0 Then
                    fx1 = picsubopt3(pictag2 - 1).Left
                    fy1 = picsubopt3(pictag2 - 1).Top
                    fht = picsubopt3(pictag2 - 1).Height
                    fwt = picsubopt3(pictag2 - 1).Width
                    If UBound(result1) > 0 Then
                        If checkimage_insertedincorrectslot1(strtp1, strlt1, strwt1, strht1, fx1, fy1, fht, fwt) Then
                            blncorrectimginsertedincorrectslot2 = True
                        Else
                            blncorrectimginsertedincorrectslot2 = False
                        End If

                    Else


                        fx2 = CSng(strlt1)
                        fy2 = CSng(strtp1)
                        fwt = CSng(strwt1)
                        fht = CSng(strht1)
                        If fx1 >= fx2 And fx1 <= fwt And fy1 >= fy2 And fy1 <= fht Then
                            blncorrectimginsertedincorrectslot2 = True
                        Else
                            blncorrectimginsertedincorrectslot2 = False
                        End If
                    End If
                End If

            ElseIf ctlind = 3 Then
                If pictag1 <> 0 Then
                    fx1 = picsubopt2(pictag1 - 1).Left
                    fy1 = picsubopt2(pictag1 - 1).Top
                    fht = picsubopt2(pictag1 - 1).Height
                    fwt = picsubopt2(pictag1 - 1).Width
                    If UBound(result1) > 0 Then
                        If checkimage_insertedincorrectslot1(strtp1, strlt1, strwt1, strht1, fx1, fy1, fht, fwt) Then
                            blncorrectimginsertedincorrectslot3 = True
                        Else
                            blncorrectimginsertedincorrectslot3 = False
                        End If
                    Else

                        fx2 = CSng(strlt1)
                        fy2 = CSng(strtp1)
                        fwt = CSng(strwt1)
                        fht = CSng(strht1)
                        If fx1 >= fx2 And fx1 <= fwt And fy1 >= fy2 And fy1 <= fht Then
                            blncorrectimginsertedincorrectslot3 = True
                        Else
                            blncorrectimginsertedincorrectslot3 = False
                        End If

                    End If
                End If

            End If

        End While
        objdatareadercheckimagepositon.Close()
        If blncorrectimginsertedincorrectslot1 And blncorrectimginsertedincorrectslot2 And blncorrectimginsertedincorrectslot3 Then
            checkimage_insertedincorrectslot = True
        Else
            checkimage_insertedincorrectslot = False
        End If


    End Function
    Private Sub save_userans()
        Dim cmdtosaveimageposition As OleDbCommand
        Dim fheight As Single = 0
        Dim fwidth As Single = 0
        Dim fx1 As Single = 0
        Dim fy1 As Single = 0
        Dim ctlind As Integer = 0
        cmdtosaveimageposition = New OleDbCommand("delete from DragNDrop_Imagetype2userans where Qid=" & lab_ind, con)
        cmdtosaveimageposition.ExecuteNonQuery()


        If pictag <> 0 Then

            fy1 = picsubopt1(pictag - 1).Left
            fx1 = picsubopt1(pictag - 1).Top
            fheight = picsubopt1(pictag - 1).Height
            fwidth = picsubopt1(pictag - 1).Width
            ctlind = 1
            intsubqid = 1

            cmdtosaveimageposition = New OleDbCommand("insert into DragNDrop_Imagetype2userans(Ctltop,Ctlleft," & _
                                                "Ctlwidth,Ctlheight,imgind,ctlind,Qid,subqid) values(" & fx1 & _
                                                "," & fy1 & "," & fwidth & "," & fheight & "," & pictag & "," & _
                                                ctlind & "," & lab_ind & "," & intsubqid & ")", con)

            cmdtosaveimageposition.ExecuteNonQuery()

        End If



        If pictag2 <> 0 Then

            fy1 = picsubopt3(pictag2 - 1).Left
            fx1 = picsubopt3(pictag2 - 1).Top
            fheight = picsubopt3(pictag2 - 1).Height
            fwidth = picsubopt3(pictag2 - 1).Width
            ctlind = 2

            intsubqid = 1
            cmdtosaveimageposition = New OleDbCommand("insert into DragNDrop_Imagetype2userans(Ctltop,Ctlleft," & _
                                                "Ctlwidth,Ctlheight,imgind,ctlind,Qid,subqid) values(" & fx1 & _
                                                "," & fy1 & "," & fwidth & "," & fheight & "," & pictag2 & "," & _
                                                ctlind & "," & lab_ind & "," & intsubqid & ")", con)
            cmdtosaveimageposition.ExecuteNonQuery()

        End If

        If pictag1 <> 0 Then

            fy1 = picsubopt2(pictag1 - 1).Left
            fx1 = picsubopt2(pictag1 - 1).Top
            fheight = picsubopt2(pictag1 - 1).Height
            fwidth = picsubopt2(pictag1 - 1).Width
            ctlind = 3
            intsubqid = 2

            cmdtosaveimageposition = New OleDbCommand("insert into DragNDrop_Imagetype2userans(Ctltop,Ctlleft," & _
                                                "Ctlwidth,Ctlheight,imgind,ctlind,Qid,subqid) values(" & fx1 & _
                                                "," & fy1 & "," & fwidth & "," & fheight & "," & pictag1 & "," & _
                                                ctlind & "," & lab_ind & "," & intsubqid & ")", con)
            cmdtosaveimageposition.ExecuteNonQuery()
        End If
    End Sub
    Private Sub proctoinsert_userans()
        Dim cmdtoinsertuserans As OleDbCommand
        cmdtoinsertuserans = New OleDbCommand("delete * from DragNDrop_Imagetype2userans where Qid=" & lab_ind, con)
        cmdtoinsertuserans.ExecuteNonQuery()

        cmdtoinsertuserans = New OleDbCommand("select * from DragNDrop_Imagetype2coord where Qid=" & lab_ind, con)

        Dim objdatareaderuserans As OleDbDataReader
        objdatareaderuserans = cmdtoinsertuserans.ExecuteReader
        While objdatareaderuserans.Read()
            Dim strctltop, strctlleft, strctlwidth, strctlheight As String
            strctltop = objdatareaderuserans("ctltop")
            strctlleft = objdatareaderuserans("ctlleft")
            strctlwidth = objdatareaderuserans("Ctlwidth")
            strctlheight = objdatareaderuserans("ctlheight")

            Dim subqid, ctlind, imgind As Integer
            Dim ctltop, ctlleft, ctlwidth, ctlheight As Single
            subqid = objdatareaderuserans("SubQid")
            ctlind = objdatareaderuserans("ctlind")
            imgind = functoretcorimageindex(subqid)

            Dim result1() As String
            result1 = Split(strctltop, "#")
            If UBound(result1) > 0 Then
                strctltop = result1(0)
                ctltop = strctltop
            Else
                ctltop = strctltop
            End If

            Dim result2() As String
            result2 = Split(strctlleft, "#")
            If UBound(result2) > 0 Then
                strctlleft = result2(0)
                ctlleft = strctlleft
            Else
                ctlleft = strctlleft
            End If

            Dim result3() As String
            result3 = Split(strctlwidth, "#")
            If UBound(result3) > 0 Then
                strctlwidth = result3(0)
                ctlwidth = strctlwidth
            Else
                ctlwidth = strctlwidth
            End If


            Dim result4() As String
            result4 = Split(strctlheight, "#")
            If UBound(result4) > 0 Then
                strctlheight = result4(0)
                ctlheight = strctlheight
            Else
                ctlheight = strctlheight
            End If


            ctltop = ctltop + 100
            ctlleft = ctlleft + 10
            cmdtoinsertuserans = New OleDbCommand("insert into DragNDrop_Imagetype2userans(Ctltop,Ctlleft," & _
                                                "Ctlwidth,Ctlheight,imgind,ctlind,Qid,subqid) values(" & ctltop & _
                                                "," & ctlleft & "," & ctlwidth & "," & ctlheight & "," & imgind & "," & _
                                                ctlind & "," & lab_ind & "," & subqid & ")", con)
            cmdtoinsertuserans.ExecuteNonQuery()

        End While
        objdatareaderuserans.Close()

    End Sub

    Private Function functoretcorimageindex(ByVal k As Integer) As Integer

        Dim cmdtofetchcorimagepath As OleDbCommand
        Dim objdatareadercorimagepath As OleDbDataReader
        cmdtofetchcorimagepath = New OleDbCommand("select * from DragNDrop_Imagetype2subqus where Qid=" & lab_ind & _
                                                  " and SubQid=" & k & " and corimage=Yes", con)
        objdatareadercorimagepath = cmdtofetchcorimagepath.ExecuteReader
        If objdatareadercorimagepath.HasRows Then
            objdatareadercorimagepath.Read()
            functoretcorimageindex = objdatareadercorimagepath(0)

        End If
        objdatareadercorimagepath.Close()
    End Function

    Private Function checkimage_insertedincorrectslot1(ByVal tp1 As String, ByVal lt1 As String, ByVal wt1 As String, ByVal ht1 As String, ByVal l As Single, ByVal t As Single, ByVal h As Single, ByVal w As Single) As Boolean
        checkimage_insertedincorrectslot1 = False
        Dim fmytp1, fmylt1, fmywt1, fmyht1 As Single
        Dim i As Integer
        Dim result1() As String
        Dim result2() As String
        Dim result3() As String
        Dim result4() As String
        result1 = Split(tp1, "#")
        result2 = Split(lt1, "#")
        result3 = Split(wt1, "#")
        result4 = Split(ht1, "#")
        For i = 0 To UBound(result1) - 1


            fmytp1 = CSng(result1(i))
            fmylt1 = CSng(result2(i))
            fmywt1 = CSng(result3(i))
            fmyht1 = CSng(result4(i))
            If l >= fmylt1 And l <= fmywt1 And t >= fmytp1 And t <= fmyht1 Then

                checkimage_insertedincorrectslot1 = True
                Exit For
            End If

        Next
    End Function

    Private Sub update_labincomplete()
        Dim skip_cmd As OleDbCommand
        If gstrlabprofile = "" Then

            skip_cmd = New OleDbCommand("update labex_expln set last_attempted=yes" & _
             " ,lab_completed = no where labind=" & lab_ind, con)
            skip_cmd.ExecuteNonQuery()
        ElseIf gstrlabprofile = "DefaultProfile" Then

            skip_cmd = New OleDbCommand("update labex_expln set last_attempted=yes" & _
             " ,lab_completed = no where labind=" & lab_ind, con)
            skip_cmd.ExecuteNonQuery()
        ElseIf gstrlabprofile <> "" Then

            Dim prof_ind As Integer
            prof_ind = fetch_profindex()
            skip_cmd = New OleDbCommand("update lab_conf set last_attempted=yes" & _
             " ,lab_completed = no where labind=" & lab_ind & _
             " and profind=" & prof_ind, con)
            skip_cmd.ExecuteNonQuery()

        End If

    End Sub

    Friend Shared Sub update_labcompleted()
        Dim skip_cmd As OleDbCommand
        If gstrlabprofile = "" Then

            skip_cmd = New OleDbCommand("update labex_expln set last_attempted=yes" & _
             " ,lab_completed = yes where labind=" & lab_ind, con)
            skip_cmd.ExecuteNonQuery()
        ElseIf gstrlabprofile = "DefaultProfile" Then

            skip_cmd = New OleDbCommand("update labex_expln set last_attempted=yes" & _
             " ,lab_completed = yes where labind=" & lab_ind, con)
            skip_cmd.ExecuteNonQuery()
        ElseIf gstrlabprofile <> "" Then

            Dim prof_ind As Integer
            prof_ind = fetch_profindex()
            skip_cmd = New OleDbCommand("update lab_conf set last_attempted=yes" & _
             " ,lab_completed = yes where labind=" & lab_ind & _
             " and profind=" & prof_ind, con)
            skip_cmd.ExecuteNonQuery()

        End If
    End Sub
    Private Shared Function fetch_profindex()
        Dim cmd_fetchprofindex As OleDbCommand
        cmd_fetchprofindex = New OleDbCommand("select * from lab_profconfig where profname=?", con)
        cmd_fetchprofindex.Parameters.AddWithValue("@profname", gstrlabprofile)
        Dim objdatareader_fetchprofindex As OleDbDataReader
        objdatareader_fetchprofindex = cmd_fetchprofindex.ExecuteReader()
        Dim intprofind As Integer
        If objdatareader_fetchprofindex.HasRows Then
            objdatareader_fetchprofindex.Read()
            intprofind = objdatareader_fetchprofindex("profind")
        End If
        objdatareader_fetchprofindex.Close()
        Return intprofind
    End Function

    Private Function checkanscorfor_imagetype1() As Boolean
        Dim cmdtofetchimagepath As OleDbCommand
        Dim objdatareadercheckans As OleDbDataReader
        Dim j As Integer = 0
        checkanscorfor_imagetype1 = False
        cmdtofetchimagepath = New OleDbCommand("select * from DragNDrop_Imagetype2subqus where Qid=" & lab_ind & _
                                                  " and corimage=Yes", con)

        objdatareadercheckans = cmdtofetchimagepath.ExecuteReader
        Dim blnflag As Boolean
        Dim subqid As Integer
        While objdatareadercheckans.Read()
            j = objdatareadercheckans(0)
            subqid = objdatareadercheckans("subqid")
            If subqid = 1 Then
                If j = pictag And j = pictag2 Then
                    blnflag = True
                Else
                    blnflag = False
                    Exit While
                End If

            ElseIf subqid = 2 Then
                If j = pictag1 Then
                    blnflag = True
                Else
                    blnflag = False
                    Exit While
                End If

            End If


        End While
        objdatareadercheckans.Close()
        If blnflag = True Then
            checkanscorfor_imagetype1 = True
        Else

        End If

    End Function

    Private Sub frmlabsimulator1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim reason As CloseReason = e.CloseReason
        Dim cancelflag As Boolean = e.Cancel
        If reason = CloseReason.UserClosing Then
            gblnverify = False
            blnlabmanual = False
            If check_userans() = False Then
                checkanscorrect()
                save_userans()
            End If
            save_labanswers()
            frm_load_labs = False

            e.Cancel = cancelflag
        End If
    End Sub

    Private Function check_userans() As Boolean
        Dim cmdtocheckuseransexist As OleDbCommand
        cmdtocheckuseransexist = New OleDbCommand("select * from DragNDrop_Imagetype2qus where Qid=" & lab_ind, con)
        Dim objdatareadercheckuserans As OleDbDataReader
        objdatareadercheckuserans = cmdtocheckuseransexist.ExecuteReader
        If objdatareadercheckuserans.HasRows Then
            objdatareadercheckuserans.Read()
            check_userans = objdatareadercheckuserans("userans")
        End If
        objdatareadercheckuserans.Close()
    End Function

    Private Sub checkanscorrect()
        panelques.VerticalScroll.Value = 0
        panelques.HorizontalScroll.Value = 0
        Dim skip_cmd As OleDbCommand
        If checkanscorfor_imagetype1() Then
            If checkimage_insertedincorrectslot() Then

                skip_cmd = New OleDbCommand("update DragNDrop_Imagetype2qus set userans = yes where qid=" & lab_ind, con)
                skip_cmd.ExecuteNonQuery()
                MsgBox("Lab has been completed")
            Else
                skip_cmd = New OleDbCommand("update DragNDrop_Imagetype2qus set userans = no where qid=" & lab_ind, con)
                skip_cmd.ExecuteNonQuery()
            End If
        Else
            skip_cmd = New OleDbCommand("update DragNDrop_Imagetype2qus set userans = no where qid=" & lab_ind, con)
            skip_cmd.ExecuteNonQuery()
        End If
    End Sub
    Private Sub frmlabsimulator1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        butverify.Enabled = False
        lbltask1.Text = "Task1: Identify the SATA data cable from the following and " & vbCrLf & _
           "Drag && Drop one end (End A) to the hard drive and other end (End B) to motherboard"
        lbltask2.Text = "Task2: Identify the SATA power cable from the following and " & vbCrLf & "Drag && Drop it to appropriate slot on the SATA hard drive"
        display_draganddropimagetypequesans()
        procto_endisshowansverifyansbut(butshowans, butverify, butnext)
        AddHandler Me.Resize, Sub() setscreenfordraganddropques()
    End Sub
    Private Sub display_draganddropimagetypequesans()

        proctofind_numsubqus()
        display_imagetype2ques()

        If check_anssel() Then
            display_ansselected()
        End If

    End Sub
    Friend Shared Sub procto_endisshowansverifyansbut(ByVal butshowans As Button, ByVal butverify As Button, ByVal butnext As Button)
        Dim blnshowans, blnverifyans As Boolean
        If gstrlabprofile <> "" Then
            If gstrlabprofile <> "DefaultProfile" Then
                Dim skip_cmd As OleDbCommand
                skip_cmd = New OleDbCommand("select * from lab_profconfig where profname=?", con)
                skip_cmd.Parameters.AddWithValue("@profname", gstrlabprofile)
                Dim objdatareaderlabconfig As OleDbDataReader
                objdatareaderlabconfig = skip_cmd.ExecuteReader()
                If objdatareaderlabconfig.HasRows Then
                    objdatareaderlabconfig.Read()
                    blnshowans = objdatareaderlabconfig("showanswer")
                    blnverifyans = objdatareaderlabconfig("verifyans")
                Else
                    blnshowans = True
                    blnverifyans = True
                End If
                objdatareaderlabconfig.Close()
            Else


                blnshowans = True
                blnverifyans = True
            End If
        Else


            blnshowans = True
            blnverifyans = True
        End If
        If blnshowans Then
            butshowans.Enabled = True
        Else
            butshowans.Enabled = False
        End If

        If blnverifyans Then
            butnext.Enabled = True
        Else
            butverify.Enabled = False
            butnext.Enabled = False
        End If
    End Sub
    Private Sub proctodisp_dragdropimagetype2ques()
        proctofind_numsubqus()
        display_imagetype2ques()
    End Sub
    Private Sub proctofind_numsubqus()
        Dim cmdtofetchnumsubqus As OleDbCommand
        cmdtofetchnumsubqus = New OleDbCommand("select count(SubQID) from DragNDrop_Imagetype2qus where QID=" & _
                                                  lab_ind, con)
        Dim objdatareader As OleDbDataReader
        objdatareader = cmdtofetchnumsubqus.ExecuteReader
        If objdatareader.HasRows Then
            objdatareader.Read()
            cntsubqid = CInt(objdatareader(0))

        End If
        objdatareader.Close()
        intsubqid = 1

    End Sub

    Private Sub display_imagetype2ques()
        Dim cmdtoproctoquestshowans As OleDbCommand
        Dim objdatareadershowans As OleDbDataReader
        Dim strexpln As String = ""


        proctofetch_subquestions()

        Dim nsubq As Integer
        nsubq = UBound(lblimgdragques)


        panelques.Visible = True
        picdragdrop.Visible = True
        create_lableforquesstatus(nsubq)
        butnext.Enabled = True
        cmdtoproctoquestshowans = New OleDbCommand("select * from DragNDrop_Imagetype2qus where Qid=" & _
                                              lab_ind & " and SubQid=" & intsubqid, con)
        objdatareadershowans = cmdtoproctoquestshowans.ExecuteReader
        If objdatareadershowans.HasRows Then
            objdatareadershowans.Read()
            strexpln = CStr(objdatareadershowans(1))
            strhtmlpath = CStr(objdatareadershowans(2))


            picdragdrop.Load(IO.Path.Combine(App_path(), objdatareadershowans(0)))


            picdragdrop.SizeMode = PictureBoxSizeMode.AutoSize


            picdragdrop.Left = lblques1.Left
            picdragdrop.Top = lblques1.Top + lblques1.Height + 10
        End If

        objdatareadershowans.Close()
        procto_checkexpln_forimagetype1(strexpln)

        fetch_imageansoptions()
        panelimagedragansoption.Visible = True
        butnext.Visible = True


        setthe_tablepanelleyoutfor_imagetype1ques()

    End Sub

    Private Sub create_lableforquesstatus(ByVal i As Integer)
        Dim strques As String = ""

        strques = "Double Click on the exhibit to enlarge (or to go back)"
        lbltask1.Visible = True
        lbltask2.Visible = True
        lbltask1.Text = "Task1: Identify the SATA data cable from the following and " & vbCrLf & _
                     vbCrLf & "Drag && Drop it one end (End A) to the hard drive and other end (End B) to motherboard"

        lbltask2.Text = "Task2: Identify the SATA power cable from the following and " & vbCrLf & vbCrLf & "Drag && Drop it to appropriate slot on the SATA hard drive"
        Dim str_length As Integer

        str_length = Len(strques)

        lblques1 = New Label

        lblques1.Size = New Size(str_length, str_length)
        lblques1.AutoSize = True
        lblques1.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Italic)
        lblques1.ForeColor = Color.FromKnownColor(KnownColor.ControlDarkDark)
        lblques1.Text = ""
        lblques1.Text = strques
        lblques1.Top = lblimgdragques(i - 1).Top + lblimgdragques(i - 1).Height + 10
        lblques1.Left = lblimgdragques(i - 2).Left
        panelques.Controls.Add(lblques1)

        lblques1.MaximumSize = New Size(panelques.Width - 50, 0)

        lblques1.Visible = True
        lbltask1.Top = lblimgdragques(i - 1).Top
        lbltask1.Left = picdragdrop.Left + picdragdrop.Width + 65
    End Sub


    Private Sub create_lableforansstatus()
        Dim strques As String = ""

        strques = "Double Click on the exhibit to enlarge (or to go back)"
        Dim str_length As Integer

        str_length = Len(strques)

        lblques2 = New Label

        lblques2.AutoSize = True
        lblques2.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Italic)
        lblques2.ForeColor = Color.FromKnownColor(KnownColor.ControlDarkDark)
        lblques2.Text = ""
        lblques2.Text = strques
        lblques2.Top = lbltask1.Top + lbltask1.Height + 10
        lblques2.Left = lbltask1.Left

        panelques.Controls.Add(lblques2)
        lblques2.Visible = True
    End Sub
    Private Sub create_lableforansstatus1()
        Dim strques As String = ""

        strques = "Double Click on the exhibit to enlarge (or to go back)"
        Dim str_length As Integer
        str_length = Len(strques)

        lblques3 = New Label

        lblques3.Size = New Size(str_length, str_length)
        lblques3.AutoSize = True
        lblques3.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Italic)
        lblques3.ForeColor = Color.FromKnownColor(KnownColor.ControlDarkDark)
        lblques3.Text = ""
        lblques3.Text = strques

        panelques.Controls.Add(lblques3)
        lblques3.Visible = True
    End Sub
    Private Sub setthe_tablepanelleyoutfor_imagetype1ques()
        TableLayoutPanel1.RowStyles.Item(2).SizeType = SizeType.Percent
        TableLayoutPanel1.RowStyles.Item(2).Height = 100

        TableLayoutPanel1.RowStyles.Item(3).SizeType = SizeType.Absolute
        TableLayoutPanel1.RowStyles.Item(3).Height = 40
    End Sub

    Private Sub fetch_imageansoptions()
        Dim cmdtofetchimgpath As OleDbCommand
        Dim objdatareaderimgpath As OleDbDataReader
        Dim subqid, xy, paneldis, imgindioffirstpnl As Integer
        Dim strimgpath, strsubqtype As String
        paneldis = 0
        xy = 65
        ReDim picsubopt1(0)
        ReDim picsubopt2(0)
        ReDim picsubopt3(0)
        ReDim lblenda(0)
        ReDim lblendb(0)
        ReDim lblopt(0)
        create_lableforansstatus()
        create_lableforansstatus1()

        For subqid = 1 To cntsubqid


            paneldis = 0
            xy = 65
            cmdtofetchimgpath = New OleDbCommand("select * from DragNDrop_Imagetype2subqus where Qid=" & _
                                         lab_ind & " and SubQid=" & subqid, con)
            objdatareaderimgpath = cmdtofetchimgpath.ExecuteReader

            While objdatareaderimgpath.Read()

                imgindioffirstpnl = objdatareaderimgpath(0)
                strimgpath = objdatareaderimgpath(1)
                strsubqtype = objdatareaderimgpath(4)

                If subqid = 1 Then
                    proctoadd_imageoptionsto_firstpanel(paneldis, strimgpath, imgindioffirstpnl, strsubqtype, xy)

                ElseIf subqid = 2 Then
                    proctoadd_imageoptionsto_secpanel(paneldis, strimgpath, imgindioffirstpnl, strsubqtype, xy)

                End If

                paneldis += 1
                xy += 1

            End While
            objdatareaderimgpath.Close()

        Next

    End Sub

    Private Sub proctoadd_imageoptionsto_firstpanel(ByVal i As Integer, ByVal strimgpath As String, ByVal intimgtag As Integer, ByVal strsubqtype As String, ByVal xy As Integer)

        Dim w1, h1 As Single
        w1 = 7
        h1 = 8

        picsubopt1(i) = New PictureBox
        picsubopt1(i).Name = "picsubopt1" & (i + 1)
        picsubopt1(i).SizeMode = PictureBoxSizeMode.AutoSize


        picsubopt3(i) = New PictureBox
        picsubopt3(i).Name = "picsubopt1" & (i + 1)
        picsubopt3(i).SizeMode = PictureBoxSizeMode.AutoSize
        lblenda(i) = New Label
        lblendb(i) = New Label
        If i = 0 Then
            labelenda.Left = lblques2.Left
            labelenda.Top = lblques2.Top + lblques2.Height + 15
            labelendb.Top = labelenda.Top
            labelendb.Left = labelenda.Left + 200
            lblenda(i).Left = labelenda.Left
            lblenda(i).Top = labelenda.Top + labelenda.Height + 15
            picsubopt1(i).Top = lblenda(i).Top
            picsubopt1(i).Left = lblenda(i).Left + 30
            lblendb(i).Top = labelendb.Top + labelendb.Height + 15
            lblendb(i).Left = labelendb.Left
            picsubopt3(i).Left = lblendb(i).Left + 30
            picsubopt3(i).Top = lblendb(i).Top
        Else
            lblenda(i).Left = lblenda(i - 1).Left
            lblenda(i).Top = picsubopt1(i - 1).Top + picsubopt1(i - 1).Height + 10
            picsubopt1(i).Top = lblenda(i).Top
            picsubopt1(i).Left = lblenda(i).Left + 30
            lblendb(i).Top = picsubopt3(i - 1).Top + picsubopt3(i - 1).Height + 10
            lblendb(i).Left = lblendb(i - 1).Left
            picsubopt3(i).Left = lblendb(i).Left + 30
            picsubopt3(i).Top = lblendb(i).Top

        End If


        Dim strq As String
        strq = System.Convert.ToString(ChrW(xy))
        strq = (strq.ToLower)

        picsubopt1(i).Visible = True

        picsubopt3(i).Visible = True
        lblenda(i).Visible = True
        lblenda(i).AutoSize = True
        lblenda(i).Text = strq + "1)"
        lblenda(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        lblendb(i).Visible = True
        lblendb(i).AutoSize = True
        lblendb(i).Text = strq + "2)"
        lblendb(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

        picsubopt1(i).Load(IO.Path.Combine(App_path(), strimgpath))
        picsubopt3(i).Load(IO.Path.Combine(App_path(), strimgpath))

        picsubopt1(i).Tag = intimgtag
        picsubopt3(i).Tag = intimgtag

        picsubopt1(i).ContextMenuStrip = Me.ContextMenuStrip1
        picsubopt3(i).ContextMenuStrip = Me.ContextMenuStrip1

        panelques.Controls.Add(picsubopt1(i))
        panelques.Controls.Add(picsubopt3(i))
        panelques.Controls.Add(lblenda(i))
        panelques.Controls.Add(lblendb(i))
        AddHandler picsubopt1(i).MouseDown, AddressOf picsubopt1_mousedown
        AddHandler picsubopt1(i).MouseMove, AddressOf picsubopt1_mousemove
        AddHandler picsubopt1(i).MouseUp, AddressOf picsubopt1_mouseup
        AddHandler picsubopt3(i).MouseDown, AddressOf picsubopt3_mousedown
        AddHandler picsubopt3(i).MouseMove, AddressOf picsubopt3_mousemove
        AddHandler picsubopt3(i).MouseUp, AddressOf picsubopt3_mouseup

        AddHandler picsubopt1(i).DoubleClick, AddressOf picsubopt1_doubleclick
        AddHandler picsubopt3(i).DoubleClick, AddressOf picsubopt3_doubleclick


        ReDim Preserve picsubopt1(UBound(picsubopt1) + 1)
        ReDim Preserve picsubopt3(UBound(picsubopt3) + 1)

        ReDim Preserve lblenda(UBound(lblenda) + 1)
        ReDim Preserve lblendb(UBound(lblendb) + 1)
    End Sub
    Private Sub picsubopt1_doubleclick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim PB1 As PictureBox = CType(sender, PictureBox)
        Dim itm_tag As Integer = CInt(PB1.Tag)
        Dim strimglistpath As String = ""
        Dim cmdtoshowzoomimg As OleDbCommand
        Dim rdbtoshowzoomimg As OleDbDataReader
        cmdtoshowzoomimg = New OleDbCommand("select * from DragNDrop_Imagetype2subqus where Qid=" & lab_ind & _
                                                       " and Subqid=" & 1 & " " & " and imgind=" & itm_tag, con)
        rdbtoshowzoomimg = cmdtoshowzoomimg.ExecuteReader()
        If rdbtoshowzoomimg.HasRows Then
            rdbtoshowzoomimg.Read()
            strimglistpath = rdbtoshowzoomimg("imgpathoriginal")
        End If
        rdbtoshowzoomimg.Close()

        Dim frm_img_res As frmimageresize
        frm_img_res = New frmimageresize(strimglistpath)
        frm_img_res.ShowDialog()
        frm_img_res.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
    End Sub
    Private Sub picsubopt3_doubleclick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim PB1 As PictureBox = CType(sender, PictureBox)
        Dim itm_tag As Integer = CInt(PB1.Tag)
        Dim strimglistpath As String = ""
        Dim cmdtoshowzoomimg As OleDbCommand
        Dim rdbtoshowzoomimg As OleDbDataReader
        cmdtoshowzoomimg = New OleDbCommand("select * from DragNDrop_Imagetype2subqus where Qid=" & lab_ind & _
                                                       " and Subqid=" & 1 & " " & " and imgind=" & itm_tag, con)
        rdbtoshowzoomimg = cmdtoshowzoomimg.ExecuteReader()
        If rdbtoshowzoomimg.HasRows Then
            rdbtoshowzoomimg.Read()
            strimglistpath = rdbtoshowzoomimg("imgpathoriginal")
        End If
        rdbtoshowzoomimg.Close()

        Dim frm_img_res As frmimageresize
        frm_img_res = New frmimageresize(strimglistpath)
        frm_img_res.ShowDialog()
        frm_img_res.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
    End Sub

    Private Sub proctoadd_imageoptionsto_secpanel(ByVal i As Integer, ByVal strimgpath As String, ByVal intimgtag As Integer, ByVal strsubqtype As String, ByVal xy As Integer)
        Dim cnt As Integer
        cnt = UBound(picsubopt1)
        lbltask2.Left = lbltask1.Left
        lbltask2.Top = picsubopt1(cnt - 1).Top + picsubopt1(cnt - 1).Height + 20

        lblques3.Left = lbltask2.Left
        lblques3.Top = lbltask2.Top + lbltask2.Height + 10


        picsubopt2(i) = New PictureBox
        picsubopt2(i).Name = "picsubopt1" & (i + 1)
        picsubopt2(i).SizeMode = PictureBoxSizeMode.AutoSize
        lblopt(i) = New Label

        If i = 0 Then
            lblopt(i).Left = lblques3.Left
            lblopt(i).Top = lblques3.Top + lblques3.Height + 15
            picsubopt2(i).Left = lblopt(i).Left + 30
            picsubopt2(i).Top = lblopt(i).Top
        Else
            If i Mod 2 = 0 Then
                lblopt(i).Left = lblopt(i - 2).Left
                lblopt(i).Top = picsubopt2(i - 2).Top + picsubopt2(i - 2).Height + 10
                picsubopt2(i).Top = lblopt(i).Top
                picsubopt2(i).Left = lblopt(i).Left + 30
            Else
                lblopt(i).Left = labelendb.Left
                lblopt(i).Top = lblopt(i - 1).Top
                picsubopt2(i).Top = lblopt(i).Top
                picsubopt2(i).Left = lblopt(i).Left + 30
            End If

        End If


        Dim strq As String
        strq = System.Convert.ToString(ChrW(xy))
        strq = (strq.ToLower)

        picsubopt2(i).Visible = True

        lblopt(i).AutoSize = True
        lblopt(i).Text = strq + ")"
        lblopt(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        lblopt(i).Visible = True
        picsubopt2(i).Load(IO.Path.Combine(App_path(), strimgpath))

        picsubopt2(i).Tag = intimgtag
        panelques.Controls.Add(picsubopt2(i))
        panelques.Controls.Add(lblopt(i))
        AddHandler picsubopt2(i).MouseDown, AddressOf picsubopt2_mousedown
        AddHandler picsubopt2(i).MouseMove, AddressOf picsubopt2_mousemove
        AddHandler picsubopt2(i).MouseUp, AddressOf picsubopt2_mouseup
        AddHandler picsubopt2(i).DoubleClick, AddressOf picsubopt2_doubleclick
        ReDim Preserve picsubopt2(UBound(picsubopt2) + 1)
        ReDim Preserve lblopt(UBound(lblopt) + 1)


    End Sub
    Private Sub picsubopt2_doubleclick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim PB1 As PictureBox = CType(sender, PictureBox)
        Dim itm_tag As Integer = CInt(PB1.Tag)
        Dim strimglistpath As String = ""
        Dim cmdtoshowzoomimg As OleDbCommand
        Dim rdbtoshowzoomimg As OleDbDataReader
        cmdtoshowzoomimg = New OleDbCommand("select * from DragNDrop_Imagetype2subqus where Qid=" & lab_ind & _
                                                       " and Subqid=" & 2 & " " & " and imgind=" & itm_tag, con)
        rdbtoshowzoomimg = cmdtoshowzoomimg.ExecuteReader()
        If rdbtoshowzoomimg.HasRows Then
            rdbtoshowzoomimg.Read()
            strimglistpath = rdbtoshowzoomimg("imgpathoriginal")
        End If
        rdbtoshowzoomimg.Close()

        Dim frm_img_res As frmimageresize
        frm_img_res = New frmimageresize(strimglistpath)
        frm_img_res.ShowDialog()
        frm_img_res.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
    End Sub
    Private Sub picsubopt1_mousedown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim pb As PictureBox = CType(sender, PictureBox)
        pictag = 0
        beginX = e.X
        beginY = e.Y
        dragging = True
    End Sub

    Private Sub picsubopt1_mousemove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim pb As PictureBox = CType(sender, PictureBox)

        If (dragging = True) Then
            sender.Location = New Point((sender.Location.X + e.X) - beginX, (sender.Location.Y + e.Y) - beginY)
            pb.Parent = panelques
            pb.BringToFront()
            Me.Refresh()
        End If
    End Sub
    Private Sub picsubopt1_mouseup(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim pb As PictureBox = CType(sender, PictureBox)

        pictag = pb.Tag
        dragging = False
    End Sub
    Private Sub picsubopt2_mousedown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim pb As PictureBox = CType(sender, PictureBox)

        pictag1 = 0
        beginX = e.X
        beginY = e.Y
        dragging = True
    End Sub

    Private Sub picsubopt2_mousemove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim pb As PictureBox = CType(sender, PictureBox)
        If (dragging = True) Then
            sender.Location = New Point((sender.Location.X + e.X) - beginX, (sender.Location.Y + e.Y) - beginY)
            pb.Parent = panelques
            pb.BringToFront()
            Me.Refresh()
        End If
    End Sub
    Private Sub picsubopt2_mouseup(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim pb As PictureBox = CType(sender, PictureBox)

        pictag1 = pb.Tag
        dragging = False
    End Sub

    Private Sub picsubopt3_mousedown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim pb As PictureBox = CType(sender, PictureBox)

        pictag2 = 0
        beginX = e.X
        beginY = e.Y
        dragging = True

    End Sub

    Private Sub picsubopt3_mousemove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim pb As PictureBox = CType(sender, PictureBox)
        If (dragging = True) Then
            sender.Location = New Point((sender.Location.X + e.X) - beginX, (sender.Location.Y + e.Y) - beginY)
            pb.Parent = panelques
            pb.BringToFront()
            Me.Refresh()
        End If
    End Sub
    Private Sub picsubopt3_mouseup(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim pb As PictureBox = CType(sender, PictureBox)
        pictag2 = pb.Tag
        dragging = False
    End Sub


    Private Sub procto_checkexpln_forimagetype1(ByVal strexpln As String)
        If strexpln <> "NA" Then
            butflashcard.Visible = True
        ElseIf strexpln = "NA" Then
            If strhtmlpath <> "" And strhtmlpath <> "NA" Then
                butflashcard.Visible = True
            Else
                butflashcard.Visible = False

            End If

        Else
            butflashcard.Visible = False
        End If
    End Sub

    Private Sub proctofetch_subquestions()
        ReDim lblimgdragques(0)
        Dim cmdtofetchsubquestions As OleDbCommand
        Dim objdatareadersubques As OleDbDataReader
        Dim cntsubques As Integer = 0
        cmdtofetchsubquestions = New OleDbCommand("select Subqus from DragNDrop_Imagetype2qus where Qid=" & _
                                                  lab_ind, con)
        objdatareadersubques = cmdtofetchsubquestions.ExecuteReader
        If objdatareadersubques.HasRows Then
            While objdatareadersubques.Read()
                lblimgdragques(cntsubques) = New Label
                lblimgdragques(cntsubques).Visible = True
                lblimgdragques(cntsubques).AutoSize = True
                lblimgdragques(cntsubques).Text = CStr(cntsubques + 1) & ". " & objdatareadersubques(0)
                lblimgdragques(cntsubques).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                panelques.Controls.Add(lblimgdragques(cntsubques))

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

        End If
        objdatareadersubques.Close()

    End Sub

    Private Sub butreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butreset.Click
        If MsgBox("Do you want to reset the answer?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        dispdefansfor_dragdropimagetype1()
    End Sub
    Private Sub dispdefansfor_dragdropimagetype1()
        Dim i As Integer
        Dim skip_cmd As OleDbCommand
        If butshowans.BackColor = Color.FromKnownColor(KnownColor.Window) Then
            butshowans.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If

        If Not (picsubopt1 Is Nothing) Then
            For i = 0 To UBound(picsubopt1) - 1
                picsubopt1(i).Visible = False
                picsubopt3(i).Visible = False
                lblenda(i).Visible = False
                lblendb(i).Visible = False
            Next
        End If

        If Not (picsubopt2 Is Nothing) Then
            For i = 0 To UBound(picsubopt2) - 1
                picsubopt2(i).Visible = False
                lblopt(i).Visible = False
            Next
        End If

        If Not (piccorimg Is Nothing) Then
            For i = 0 To UBound(piccorimg) - 1
                piccorimg(i).Visible = False
            Next
        End If

        picdragdrop.Visible = False
        lblques1.Visible = False
        lblques2.Visible = False
        lblques3.Visible = False
        skip_cmd = New OleDbCommand("update DragNDrop_Imagetype2qus set userans=No where qid=" & lab_ind, con)
        skip_cmd.ExecuteNonQuery()
        skip_cmd = New OleDbCommand("delete from DragNDrop_Imagetype2userans where qid=" & lab_ind, con)
        skip_cmd.ExecuteNonQuery()
        proctodisp_dragdropimagetype2ques()

    End Sub

    Private Sub picdragdrop_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picdragdrop.DoubleClick
        Dim strimglistpath As String = ""
        Dim skip_cmd As OleDbCommand
        Dim objdatareader As OleDbDataReader
        skip_cmd = New OleDbCommand("select Imgoriginalpath from DragNDrop_Imagetype2qus where Qid=" & lab_ind, con)
        objdatareader = skip_cmd.ExecuteReader()
        If objdatareader.HasRows Then
            objdatareader.Read()
            strimglistpath = objdatareader(0)
        End If
        objdatareader.Close()
        Dim frm_img_res As frmimageresize
        frm_img_res = New frmimageresize(strimglistpath)
        frm_img_res.ShowDialog()
        frm_img_res.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash

    End Sub

    Private Sub rot90horz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rot90horz.Click
        Dim ab As Bitmap
        ab = CType(ContextMenuStrip1.SourceControl, PictureBox).Image

        If (ab IsNot Nothing) Then
            ab.RotateFlip(RotateFlipType.Rotate90FlipX)
            CType(ContextMenuStrip1.SourceControl, PictureBox).Image = ab
        End If
    End Sub

    Private Sub rot90verthorz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rot90verthorz.Click
        Dim ab As Bitmap
        ab = CType(ContextMenuStrip1.SourceControl, PictureBox).Image

        If (ab IsNot Nothing) Then
            ab.RotateFlip(RotateFlipType.Rotate180FlipX)
            CType(ContextMenuStrip1.SourceControl, PictureBox).Image = ab
        End If
    End Sub

    Private Sub rot90vertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rot90vertical.Click
        Dim ab As Bitmap
        ab = CType(ContextMenuStrip1.SourceControl, PictureBox).Image

        If (ab IsNot Nothing) Then
            ab.RotateFlip(RotateFlipType.Rotate270FlipX)
            CType(ContextMenuStrip1.SourceControl, PictureBox).Image = ab
        End If
    End Sub


    Private Function check_anssel() As Boolean
        Dim skip_cmd As OleDbCommand
        Dim objdatareader_proflab As OleDbDataReader
        Dim strlabconffilename As String = ""
        Dim profind As Integer
        Dim strconfpath As String = ""
        Dim stransline As String = ""
        Dim ctltop, ctlleft, ctlwidth, ctlheight As Single
        Dim ctlind, imgind, subqid As Integer
        Dim result() As String
        Dim Str As String

        skip_cmd = New OleDbCommand("delete * from DragNDrop_Imagetype2userans where Qid=" & lab_ind, con)
        skip_cmd.ExecuteNonQuery()

        Dim blnuserans As Boolean
        skip_cmd = New OleDbCommand("update DragNDrop_Imagetype2qus set userans = " & blnuserans & " where qid=" & lab_ind, con)
        skip_cmd.ExecuteNonQuery()

        If gstrlabprofile = "" Then

            'lab info is coming from the labex_expln table
            skip_cmd = New OleDbCommand("select lab_conf_filename from labex_expln where labind=" & lab_ind, con)

            objdatareader_proflab = skip_cmd.ExecuteReader()
            If objdatareader_proflab.HasRows Then
                objdatareader_proflab.Read()
                strlabconffilename = objdatareader_proflab(0)

            End If
            objdatareader_proflab.Close()

        ElseIf gstrlabprofile = "DefaultProfile" Then

            'We get the lab info from labex_expln
            skip_cmd = New OleDbCommand("select lab_conf_filename from labex_expln where labind=" & lab_ind, con)

            objdatareader_proflab = skip_cmd.ExecuteReader()
            If objdatareader_proflab.HasRows Then
                objdatareader_proflab.Read()
                strlabconffilename = objdatareader_proflab(0)

            End If
            objdatareader_proflab.Close()
        ElseIf gstrlabprofile <> "" Then
            'we get the lab info from lab_conf table
            profind = fetch_profindex()
            skip_cmd = New OleDbCommand("select lab_conf_filename from lab_conf where labind=" & lab_ind & _
                 " and profind=" & profind, con)

            objdatareader_proflab = skip_cmd.ExecuteReader
            If objdatareader_proflab.HasRows Then
                objdatareader_proflab.Read()
                strlabconffilename = objdatareader_proflab(0)
            End If
            objdatareader_proflab.Close()
        End If

        If strlabconffilename <> "UA" Then
            strconfpath = App_path() & "\lab_conf\" & strlabconffilename
        End If
        If System.IO.File.Exists(strconfpath) = True Then
            Dim objTxtfile As New System.IO.FileStream(strconfpath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim objreader As New System.IO.StreamReader(objTxtfile)

            Do While objreader.Peek() <> -1
                stransline = objreader.ReadLine()
                stransline = Trim(stransline)
                If stransline <> "" Then
                    If InStr(stransline, "dti2") = 1 Then
                        result = Split(stransline, ":")
                        Str = result(1)
                        Str = Trim(Str)
                        ctltop = CSng(Str)
                        Str = result(2)
                        Str = Trim(Str)
                        ctlleft = CSng(Str)
                        Str = result(3)
                        Str = Trim(Str)
                        ctlwidth = CSng(Str)
                        Str = result(4)
                        Str = Trim(Str)
                        ctlheight = CSng(Str)
                        Str = result(5)
                        Str = Trim(Str)
                        imgind = CSng(Str)
                        Str = result(6)
                        Str = Trim(Str)
                        ctlind = CSng(Str)
                        Str = result(8)
                        Str = Trim(Str)
                        subqid = CSng(Str)
                        skip_cmd = New OleDbCommand("insert into DragNDrop_Imagetype2userans(Ctltop,Ctlleft," & _
                       "Ctlwidth,Ctlheight,imgind,ctlind,Qid,subqid) values(" & ctltop & _
                       "," & ctlleft & "," & ctlwidth & "," & ctlheight & "," & imgind & "," & _
                       ctlind & "," & lab_ind & "," & subqid & ")", con)
                        skip_cmd.ExecuteNonQuery()
                    ElseIf InStr(stransline, "imagetype2userans") <> 0 Then
                        result = Split(stransline, ":")
                        Str = result(1)
                        Str = Trim(Str)
                        blnuserans = Str


                        skip_cmd = New OleDbCommand("update DragNDrop_Imagetype2qus set userans = " & blnuserans & " where qid=" & lab_ind, con)
                        skip_cmd.ExecuteNonQuery()

                    End If
                End If

            Loop
            objreader.Close()
        End If
        Dim cmdtocheckuserans As OleDbCommand

        cmdtocheckuserans = New OleDbCommand("select * from DragNDrop_Imagetype2userans where Qid=" & lab_ind, con)
        Dim objdatareadercheckuserans As OleDbDataReader
        objdatareadercheckuserans = cmdtocheckuserans.ExecuteReader
        If objdatareadercheckuserans.HasRows Then
            check_anssel = True
        Else
            check_anssel = False
        End If
        objdatareadercheckuserans.Close()

    End Function

    Private Sub display_ansselected()
        removeimagecontrols()
        setthe_deftablepanellayout()

        Dim j As Integer = 0
        Dim cntout As Integer = 0
        panelimagedragansoption.Visible = False
        picdragdrop.Visible = True
        proctofetch_subquestions()
        Dim cntlblimgdrag As Integer = UBound(lblimgdragques)

        ReDim piccorimg(0)
        Dim cmd_displafirstimageinxtab, cmdtoreset, cmdtoruncheck As OleDbCommand

        cmd_displafirstimageinxtab = New OleDbCommand("select  * from DragNDrop_Imagetype2qus where Qid=" & _
                                      lab_ind, con)

        Dim objdatareaderdisplayfirstimage As OleDbDataReader
        objdatareaderdisplayfirstimage = cmd_displafirstimageinxtab.ExecuteReader()

        If objdatareaderdisplayfirstimage.HasRows Then
            objdatareaderdisplayfirstimage.Read()
            picdragdrop.SizeMode = PictureBoxSizeMode.AutoSize
            picdragdrop.Visible = True
            Dim strpath As String = objdatareaderdisplayfirstimage(0)
            picdragdrop.Load(IO.Path.Combine(App_path(), objdatareaderdisplayfirstimage(0)))

            picdragdrop.Left = lblimgdragques(cntlblimgdrag - 1).Left
            picdragdrop.Top = lblimgdragques(cntlblimgdrag - 1).Top + lblimgdragques(cntlblimgdrag - 1).Height + 10

        End If
        objdatareaderdisplayfirstimage.Close()

        display_ansselectedimages()
    End Sub
    Private Sub display_ansselectedimages()
        Dim cmdtofetchansselected As OleDbCommand
        Dim objdatareaderansselected As OleDbDataReader
        Dim imgind, ctlind, Qid, subqid As Integer
        Dim strpath As String = ""
        Dim fht1, fwt1, ftop, fleft As Single
        fht1 = 0
        fwt1 = 0
        ftop = 0
        fleft = 0
        cmdtofetchansselected = New OleDbCommand("select * from DragNDrop_Imagetype2userans where Qid=" & lab_ind, con)
        objdatareaderansselected = cmdtofetchansselected.ExecuteReader
        Dim i As Integer
        While objdatareaderansselected.Read()
            ftop = objdatareaderansselected("ctltop")
            fleft = objdatareaderansselected("Ctlleft")
            fwt1 = objdatareaderansselected("Ctlwidth")
            fht1 = objdatareaderansselected("Ctlheight")
            imgind = objdatareaderansselected("imgind")
            ctlind = objdatareaderansselected("ctlind")
            subqid = objdatareaderansselected("subqid")
            If imgind <> 0 Then
                strpath = fetch_ctlimage(imgind, subqid)

                If ctlind <> 0 Then
                    piccorimg(i) = New PictureBox

                    piccorimg(i).Visible = True

                    piccorimg(i).BorderStyle = BorderStyle.None
                    piccorimg(i).BackColor = Color.Transparent


                    piccorimg(i).Load(IO.Path.Combine(App_path(), strpath))
                    piccorimg(i).SizeMode = PictureBoxSizeMode.AutoSize

                    piccorimg(i).Top = ftop - 100

                    piccorimg(i).Left = fleft - 10

                    panelques.Controls.Add(piccorimg(i))
                    piccorimg(i).Parent = picdragdrop
                    ReDim Preserve piccorimg(UBound(piccorimg) + 1)
                    i += 1


                End If

            End If

        End While
        objdatareaderansselected.Close()

    End Sub
    Private Function fetch_ctlimage(ByVal intimgind As Integer, ByVal intsubqid As Integer)
        Dim cmdtofetch As OleDbCommand
        Dim objdatareaderfetch As OleDbDataReader
        Dim strimgpath As String = ""

        cmdtofetch = New OleDbCommand("select * from DragNDrop_Imagetype2subqus where ImgInd=" & intimgind & _
                                      " and Qid=" & lab_ind & " and subqid=" & intsubqid, con)
        objdatareaderfetch = cmdtofetch.ExecuteReader
        If objdatareaderfetch.HasRows Then
            objdatareaderfetch.Read()
            strimgpath = objdatareaderfetch("Imgpath")
        End If
        objdatareaderfetch.Close()
        Return strimgpath
    End Function
End Class
