' Grades and redisplays drag-and-drop image questions and hotspot clicks in the lab simulator. The
' grading compares the dragged picture and the click marker with answer rows and rectangles stored
' for the current question (lab_ind) through the open connection con, and records the outcome in
' userans or AnsCor. State is shared through fields: intsubqid and cntsubqid track the current
' sub-question and how many remain, pictag is the 1-based number of the dragged picture, and
' picopt, picopt1, panelcorimg and lblimgdragques hold generated controls. Those arrays keep one
' empty slot at the end, so every loop stops at UBound - 1. butnext_Click checks the picture
' before its position, and showans_dragdropimagetype1 clears the editing controls before it builds
' the final view.
Imports System.Data.OleDb

Partial Public Class frmlabsimulator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scrolls the answer-option panel by 2 units per wheel notch and clamps at the ends. A
    ''' positive Delta scrolls up. For example, with Value 1 and Minimum 0, 1 - 2 = -1 is below the
    ''' minimum, so Value is set to 0 and no out-of-range value is assigned.
    ''' </summary>
    Private Sub panelimagedragansoption_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles panelimagedragansoption.MouseWheel
        If e.Delta > 0 Then
            If panelimagedragansoption.VerticalScroll.Value - 2 >= panelimagedragansoption.VerticalScroll.Minimum Then
                panelimagedragansoption.VerticalScroll.Value -= 2
            Else
                panelimagedragansoption.VerticalScroll.Value = panelimagedragansoption.VerticalScroll.Minimum
            End If
        Else
            If panelimagedragansoption.VerticalScroll.Value + 2 <= panelimagedragansoption.VerticalScroll.Maximum Then
                panelimagedragansoption.VerticalScroll.Value += 2
            Else
                panelimagedragansoption.VerticalScroll.Value = panelimagedragansoption.VerticalScroll.Maximum
            End If
        End If
    End Sub
    ''' <summary>
    ''' Advances only when both checks pass. A wrong picture or a wrong position leaves intsubqid
    ''' unchanged, so the same sub-question stays on screen and userans is reset to no.
    ''' </summary>
    Private Sub butnext_Click(sender As System.Object, e As System.EventArgs) Handles butnext.Click


        'to save the answer for Dragdrop answer type1

        If checkanscorfor_imagetype1() = True Then
            ' Runs only after the picture itself was found correct, so a failure here means the
            ' position was wrong.
            If checkimage_insertedincorrectslot() = True Then


                ' cntsubqid counts the sub-questions still unanswered. For example, starting from
                ' 3, the third correct answer brings it to 0 and completes the lab instead of
                ' showing another question.
                intsubqid = intsubqid + 1
                cntsubqid = cntsubqid - 1
                If cntsubqid <> 0 Then

                    display_imagetype1ques()
                Else
                    MsgBox("Answer is correct, Lab has been completed")
                    butnext.Enabled = False
                    frmlabsimulator1.update_labcompleted()
                    Dim cmd_update As OleDbCommand

                    ' Marks every row of this question as answered correctly before the drag-drop
                    ' answer is saved.
                    cmd_update = New OleDbCommand("update DragNDrop_Imagetype1qus set userans = yes where qid=" & lab_ind, con)
                    cmd_update.ExecuteNonQuery()
                    save_dragdropimagetype1ans()


                End If
            Else
                MsgBox("Please insert the component in correct slot")
                Dim cmd_update As OleDbCommand

                ' A correct picture in the wrong slot still counts as a wrong answer for the whole
                ' question.
                cmd_update = New OleDbCommand("update DragNDrop_Imagetype1qus set userans=no where qid=" & lab_ind, con)
                cmd_update.ExecuteNonQuery()
            End If


        Else
            MsgBox("Answer is wrong please choose the correct image")
            Dim cmd_update As OleDbCommand

            cmd_update = New OleDbCommand("update DragNDrop_Imagetype1qus set userans=no where qid=" & lab_ind, con)
            cmd_update.ExecuteNonQuery()
        End If

    End Sub
    ''' <summary>
    ''' Reads the target rectangle for the current sub-question from columns 2 to 5 as top, left,
    ''' right and bottom. It tests only the dragged picture's top-left corner, inclusively, and the
    ''' picture's size does not take part. Example: with top 40, left 100, right 220 and bottom 160,
    ''' a picture at left 150 and top 170 fails because 170 &gt; 160. With no coordinate row, all
    ''' bounds stay 0, so only a corner at exactly (0,0) passes.
    ''' </summary>
    Private Function checkimage_insertedincorrectslot() As Boolean

        Dim cmd_coord As OleDbCommand
        Dim dr_coord As OleDbDataReader
        Dim ctlwidth As Single = Nothing
        Dim ctlheight As Single = Nothing
        Dim ctlleft As Single = Nothing
        Dim ctltop As Single = Nothing
        Dim ctlleftPicture As Single = Nothing
        Dim ctltopPicture As Single = Nothing
        Dim ctlRightPicture As Single = Nothing
        Dim ctlbottomPicture As Single = Nothing

        cmd_coord = New OleDbCommand("select * from DragNDrop_Imagetype1coord where Qid=" & lab_ind & " and SubQid=" & intsubqid, con)
        dr_coord = cmd_coord.ExecuteReader
        If dr_coord.HasRows Then

            dr_coord.Read()
            ctltopPicture = dr_coord(2)
            ctlleftPicture = dr_coord(3)
            ctlRightPicture = dr_coord(4)
            ctlbottomPicture = dr_coord(5)
        End If
        dr_coord.Close()

        ' pictag is 1-based while picopt is 0-based, hence the -1.
        ctlleft = picopt(pictag - 1).Left
        ctltop = picopt(pictag - 1).Top
        ctlheight = picopt(pictag - 1).Height
        ctlwidth = picopt(pictag - 1).Width
        If (ctlleft >= ctlleftPicture And ctlleft <= ctlRightPicture) And (ctltop >= ctltopPicture And ctltop <= ctlbottomPicture) Then

            Return True
        Else

            Return False

        End If

    End Function
    ''' <summary>
    ''' Clears the drag-drop editing view before the final answers are shown. Each option picture is
    ''' reparented to panelimgoptions before it is removed from panelques. Label arrays are hidden
    ''' and emptied, but the controls are kept.
    ''' </summary>
    Private Sub removeimagecontrols()
        Dim i As Integer = 0


        picdragdrop.Image = Nothing

        For i = 0 To UBound(picopt) - 1
            picopt(i).Parent = panelimgoptions

            Me.panelques.Controls.Remove(picopt(i))
        Next

        For i = 0 To UBound(lblopt) - 1
            lblopt(i).Visible = False
        Next

        ' Leaves lblopt with a single empty slot, which matches the spare-slot convention used by
        ' the loops.
        ReDim lblopt(0)
        lblques2.Visible = False
        lblques1.Visible = False

        If Not IsNothing(picopt1) Then

            For i = 0 To UBound(picopt1) - 1
                picopt1(i).Visible = False
            Next
        End If

        For i = 0 To UBound(lblimgdragques) - 1
            lblimgdragques(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
            lblimgdragques(i).Text = ""
            lblimgdragques(i).Visible = False
        Next
        ' Restores the coordinate panel to its fixed default size and position.
        panelimgcoord.Size() = New Point(303, 132)
        panelimgcoord.Location() = New Point(47, 38)
        picdragdrop.Visible = False
    End Sub
    ''' <summary>
    ''' Reads the correct-image row of the current sub-question, takes column 0 as the correct
    ''' picture number and compares it with pictag. Example: if column 0 holds 3 and the user
    ''' dragged the picture tagged 3, the result is True. With no matching row, intcorimage stays 0,
    ''' so only a pictag of 0 would match.
    ''' </summary>
    Private Function checkanscorfor_imagetype1() As Boolean
        Dim cmd_check As OleDbCommand
        Dim dr_check As OleDbDataReader
        Dim intcorimage As Integer = 0

        checkanscorfor_imagetype1 = False
        cmd_check = New OleDbCommand("select * from DragNDrop_Imagetype1subqus where Qid=" & lab_ind & " and SubQid=" & intsubqid & " and corimage=Yes", con)
        dr_check = cmd_check.ExecuteReader
        If dr_check.HasRows Then

            dr_check.Read()
            intcorimage = dr_check(0)

        End If
        dr_check.Close()

        If intcorimage = pictag Then
            checkanscorfor_imagetype1 = True
        Else

        End If
    End Function
    ''' <summary>
    ''' Focuses the panel on hover, because WinForms delivers MouseWheel events to the focused
    ''' control and the wheel handler below would not fire otherwise.
    ''' </summary>
    Private Sub panelimgoptions_MouseEnter(sender As Object, e As EventArgs) Handles panelimgoptions.MouseEnter
        panelimgoptions.Focus()
    End Sub
    ''' <summary>
    ''' Same clamped 2-unit wheel scrolling as the answer-option panel, applied to the image option
    ''' panel.
    ''' </summary>
    Private Sub panelimgoptions_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles panelimgoptions.MouseWheel

        If e.Delta > 0 Then
            If panelimgoptions.VerticalScroll.Value - 2 >= panelimgoptions.VerticalScroll.Minimum Then
                panelimgoptions.VerticalScroll.Value -= 2
            Else
                panelimgoptions.VerticalScroll.Value = panelimgoptions.VerticalScroll.Minimum
            End If
        Else
            If panelimgoptions.VerticalScroll.Value + 2 <= panelimgoptions.VerticalScroll.Maximum Then
                panelimgoptions.VerticalScroll.Value += 2
            Else
                panelimgoptions.VerticalScroll.Value = panelimgoptions.VerticalScroll.Maximum
            End If
        End If

    End Sub
    ''' <summary>
    ''' Builds the answer view. It stacks every question image of lab_ind vertically in SubQID order
    ''' under the last question label and overlays each one with its correct image. The pictures are
    ''' spaced 50 pixels apart. Example: a last label with top 100 and height 20 puts the first
    ''' image at top 170; if that image is 200 high, the second goes at 420.
    ''' </summary>
    Private Sub display_finalimages()

        panelimagedragansoption.Visible = False
        Dim i As Integer = 0
        Dim subqid As Integer = 0
        panelimgoptions.Visible = False
        panelimgcoord.Visible = False

        ' Runs first because the layout below anchors on the last entry of lblimgdragques, which
        ' must already hold the labels.
        proctofetch_subquestions()

        Dim lblimgdragquesctlcnt As Integer = UBound(lblimgdragques)
        Dim dr_fetch As OleDbDataReader

        ' Resets both picture arrays to one empty slot. Each loop pass fills index i and then
        ' grows the array, so a spare slot always stays at the end.
        ReDim picopt(0)
        ReDim picopt1(0)
        Dim cmd_fetch As OleDbCommand = New OleDbCommand("select  * from DragNDrop_Imagetype1qus where Qid=" & lab_ind & " order by SubQID", con)
        Dim dr_QFetch As OleDbDataReader = cmd_fetch.ExecuteReader()

        If dr_QFetch.HasRows Then
            Do While dr_QFetch.Read

                picopt(i) = New PictureBox

                picopt(i).SizeMode = PictureBoxSizeMode.AutoSize
                picopt(i).Visible = True
                Dim opt As String = dr_QFetch(0)

                ' Column 0 holds an image path relative to the application folder. AutoSize makes
                ' the Height used to stack the next image equal to the loaded image's height.
                picopt(i).Load(IO.Path.Combine(App_path(), dr_QFetch(0)))

                Me.panelques.Controls.Add(picopt(i))

                If i = 0 Then
                    picopt(i).Left = lblimgdragques(lblimgdragquesctlcnt - 1).Left

                    picopt(i).Top = lblimgdragques(lblimgdragquesctlcnt - 1).Top + lblimgdragques(lblimgdragquesctlcnt - 1).Height + 50
                Else
                    picopt(i).Left = lblimgdragques(lblimgdragquesctlcnt - 1).Left
                    picopt(i).Top = picopt(i - 1).Top + picopt(i - 1).Height + 50
                End If
                ' Column 4 is the sub-question id, which selects the coordinate row and the
                ' correct image placed over picopt(i).
                subqid = dr_QFetch(4)
                fetchimagecoordanddisplayimage(subqid, i)
                ReDim Preserve picopt(UBound(picopt) + 1)
                i = i + 1
            Loop
        End If
        dr_QFetch.Close()
    End Sub
    ''' <summary>
    ''' Places the correct image for sub-question k at the stored rectangle's top-left corner on
    ''' panelques, using the absolute panel coordinates. It stores the picture at picopt1(i), and
    ''' the array grows only when a coordinate row exists.
    ''' </summary>
    Private Sub fetchimagecoordanddisplayimage(ByVal k As Integer, ByVal i As Integer)


        Dim cmd_check As OleDbCommand
        Dim dr_check As OleDbDataReader
        Dim corimgpath As String = ""

        cmd_check = New OleDbCommand("select * from DragNDrop_Imagetype1coord where Qid=" & lab_ind & " and SubQid=" & k, con)
        dr_check = cmd_check.ExecuteReader
        If dr_check.HasRows Then

            dr_check.Read()
            picopt1(i) = New PictureBox

            picopt1(i).Visible = True
            picopt1(i).BackColor = Color.Transparent
            corimgpath = functoretcorimagepath(k)
            picopt1(i).Load(IO.Path.Combine(App_path(), corimgpath))
            picopt1(i).SizeMode = PictureBoxSizeMode.AutoSize

            picopt1(i).Top = dr_check(2)
            Dim corimgtop As Single = picopt1(i).Top
            ' The picture is shifted 9 pixels below the stored top. For example, a stored top of
            ' 40 gives Top 49.
            corimgtop = corimgtop + 9

            picopt1(i).Top = corimgtop

            picopt1(i).Left = dr_check(3)
            Dim corimgleft As Single = picopt1(i).Left

            Dim corimgwidth As Single = dr_check(4)
            corimgwidth = corimgwidth - corimgleft

            Dim corimgheight As Single = dr_check(5)
            corimgheight = corimgheight - corimgtop

            panelques.Controls.Add(picopt1(i))
            picopt1(i).Parent = panelques
            ' Draws the correct image above the stacked question images that were added to the
            ' same panel.
            picopt1(i).BringToFront()

            ReDim Preserve picopt1(UBound(picopt1) + 1)

        End If
        dr_check.Close()
    End Sub
    ''' <summary>
    ''' Panel variant of the overlay. It sizes a transparent panel to the stored rectangle and draws
    ''' the correct image unscaled from the panel's top-left, so anything larger than the rectangle
    ''' is clipped. Example: left 100, right 220, top 40 and bottom 160 give a 120 by 120 panel.
    ''' </summary>
    Private Sub fetchimagecoordanddisplayimage1(ByVal k As Integer, ByVal i As Integer)


        Dim cmd_check As OleDbCommand
        Dim dr_check As OleDbDataReader
        Dim corimgpath As String = ""

        cmd_check = New OleDbCommand("select * from DragNDrop_Imagetype1coord where Qid=" & lab_ind & " and SubQid=" & k, con)
        dr_check = cmd_check.ExecuteReader
        If dr_check.HasRows Then

            dr_check.Read()

            panelcorimg(i) = New Panel

            panelcorimg(i).Visible = True
            panelcorimg(i).BorderStyle = BorderStyle.None
            panelcorimg(i).BackColor = Color.Transparent
            corimgpath = functoretcorimagepath(k)
            panelcorimg(i).BackgroundImage = Image.FromFile(IO.Path.Combine(App_path(), corimgpath))
            panelcorimg(i).BackgroundImageLayout = ImageLayout.None
            Dim bmpcorimg = DirectCast(panelcorimg(i).BackgroundImage, System.Drawing.Bitmap)
            If bmpcorimg IsNot Nothing Then
                panelcorimg(i).BackgroundImage = (bmpcorimg)

            End If

            panelcorimg(i).Top = dr_check(2)
            Dim corimgtop As Single = panelcorimg(i).Top

            panelcorimg(i).Left = dr_check(3)
            Dim corimgleft As Single = panelcorimg(i).Left

            Dim corimgwidth As Single = dr_check(4)
            ' Column 4 holds the right edge, not the width, so the width is right minus left.
            corimgwidth = corimgwidth - corimgleft
            panelcorimg(i).Width = CInt(corimgwidth)

            Dim corimgheight As Single = dr_check(5)
            corimgheight = corimgheight - corimgtop
            panelcorimg(i).Height = CInt(corimgheight)


            panelques.Controls.Add(panelcorimg(i))
            panelcorimg(i).Parent = panelques
            ReDim Preserve panelcorimg(UBound(panelcorimg) + 1)
        End If
        dr_check.Close()
    End Sub
    ''' <summary>
    ''' Returns column 1 of the correct-image row for sub-question k as the image path. With no such
    ''' row, the function returns Nothing, the default for a String result.
    ''' </summary>
    Private Function functoretcorimagepath(ByVal k As Integer) As String
        Dim cmd_check As OleDbCommand
        Dim dr_check As OleDbDataReader
        cmd_check = New OleDbCommand("select * from DragNDrop_Imagetype1subqus where Qid=" & lab_ind & " and SubQid=" & k & " and corimage=Yes", con)
        dr_check = cmd_check.ExecuteReader

        If dr_check.HasRows Then

            dr_check.Read()
            functoretcorimagepath = dr_check(1)

        End If
        dr_check.Close()

    End Function
    ''' <summary>
    ''' Removes the final-view controls. panelcorimg is indexed with picopt's bounds, so it must
    ''' have at least as many filled slots as picopt.
    ''' </summary>
    Private Sub remove_finalimage()
        Dim i As Integer

        For i = 0 To UBound(picopt) - 1
            Me.panelques.Controls.Remove(picopt(i))
            Me.panelques.Controls.Remove(panelcorimg(i))
        Next
        For i = 0 To UBound(lblimgdragques) - 1
            lblimgdragques(i).Text = ""
            lblimgdragques(i).Visible = False
            Me.panelques.Controls.Remove(lblimgdragques(i))
        Next
    End Sub
    ''' <summary>
    ''' Gives row 2 99% and row 3 1% of the percent-sized space, and column 0 all the width while
    ''' column 1 collapses to 0. The question area therefore fills the layout.
    ''' </summary>
    Private Sub setthe_deftablepanellayout()
        TableLayoutPanel1.RowStyles(2).SizeType = SizeType.Percent
        TableLayoutPanel1.RowStyles(2).Height = 99
        TableLayoutPanel1.RowStyles(3).SizeType = SizeType.Percent
        TableLayoutPanel1.RowStyles(3).Height = 1

        TableLayoutPanel1.ColumnStyles(0).SizeType = SizeType.Percent
        TableLayoutPanel1.ColumnStyles(0).Width = 100
        TableLayoutPanel1.ColumnStyles(1).SizeType = SizeType.Percent
        TableLayoutPanel1.ColumnStyles(1).Width = 0


    End Sub
    ''' <summary>
    ''' Shows the model answer. The editing controls are cleared before display_finalimages builds
    ''' the final view, so the two sets do not share panelques. The user's answer is stored before
    ''' the question is marked as answered correctly.
    ''' </summary>
    Private Sub showans_dragdropimagetype1()

        removeimagecontrols()

        display_finalimages()
        Me.setthe_deftablepanellayout()
        proctoinsert_userans()
        Dim cmd_update = New OleDbCommand("update DragNDrop_Imagetype1qus set userans=yes where qid=" & lab_ind, con)
        cmd_update.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Resets the question to its unanswered state: it hides every generated control, marks userans
    ''' No, deletes the stored user answers for lab_ind, and shows the question again. The IsNothing
    ''' guards cover arrays that have not been created yet.
    ''' </summary>
    Private Sub dispdefansfor_dragdropimagetype1()

        If Not IsNothing(picopt) Then

            For i = 0 To UBound(picopt) - 1
                picopt(i).Visible = False
            Next
        End If
        If Not IsNothing(picopt1) Then

            For i = 0 To UBound(picopt1) - 1
                picopt1(i).Visible = False
            Next
        End If
        If Not IsNothing(lblopt) Then

            For i = 0 To UBound(lblopt) - 1
                lblopt(i).Visible = False
            Next
        End If

        picdragdrop.Visible = False

        If Not IsNothing(lblimgdragques) Then

            For i = 0 To UBound(lblimgdragques) - 1
                lblimgdragques(i).Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
                lblimgdragques(i).Text = ""
                lblimgdragques(i).Visible = False
            Next
        End If

        Dim cmd_updatetb As OleDbCommand
        cmd_updatetb = New OleDbCommand("update DragNDrop_Imagetype1qus set userans=No where qid=" & lab_ind, con)
        cmd_updatetb.ExecuteNonQuery()

        cmd_updatetb = New OleDbCommand("delete * from DragNDrop_Imagetype1userans where Qid=" & lab_ind, con)
        cmd_updatetb.ExecuteNonQuery()


        proctodisp_dragdropimagetype1ques()
    End Sub
    Private Sub picdragdrop_DoubleClick(sender As Object, e As System.EventArgs) Handles picdragdrop.DoubleClick
        ' DTI opens the hotspot image in the resize dialog and may verify afterwards, DTI1 shows
        ' the enlarged original image, and any other lab type ignores the double-click.
        If lab_type = "DTI" Then
            picdragdropcorans.Visible = False
            pichsclk.Visible = False
            Dim frmimgresize = New frmimageresize(strdrhsimagepath)

            frmimgresize.ShowDialog()
            frmimgresize.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
            ' Verification runs only after the modal dialog has closed, so it sees whatever the
            ' dialog changed.
            If gblnverify = True Then
                saveandverifylab()
            End If
        Else
            If lab_type = "DTI1" Then
                display_enlargedimage()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up the original image path of the current sub-question and shows it in the resize
    ''' dialog. The path is passed as stored, without App_path.
    ''' </summary>
    Private Sub display_enlargedimage()
        Dim imgpath As String = ""
        Dim cmd_fetch As OleDbCommand
        Dim dr_fetch As OleDbDataReader

        cmd_fetch = New OleDbCommand("select imgpathoriginal from DragNDrop_Imagetype1qus where Qid=" & lab_ind & " and SubQid=" & intsubqid, con)
        dr_fetch = cmd_fetch.ExecuteReader
        If dr_fetch.HasRows Then

            dr_fetch.Read()
            imgpath = dr_fetch(0)
        End If
        dr_fetch.Close()

        Dim frmimgresize = New frmimageresize(imgpath)

        frmimgresize.ShowDialog()
        frmimgresize.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
    End Sub
    ''' <summary>
    ''' Hotspot labs only. A left click places the marker and grades it at once. A right click opens
    ''' the enlarged image, may verify, and shows the selected answer if picdragdropcorans1 is
    ''' hidden.
    ''' </summary>
    Private Sub picdragdrop_MouseDown(sender As Object, e As MouseEventArgs) Handles picdragdrop.MouseDown
        If lab_type = "HS" Then
            If e.Button = MouseButtons.Left Then
                pichsclk.Visible = True


                ' e.X and e.Y are relative to picdragdrop, so the marker is parented to
                ' picdragdrop to make these become its coordinates within that picture.
                pichsclk.Left = e.X
                pichsclk.Top = e.Y
                pichsclk.Parent = picdragdrop
                pichsclk.BringToFront()


                pichsclk.Image = Image.FromFile(IO.Path.Combine(App_path(), "hsicon.jpg"))
                pichsclk.SizeMode = PictureBoxSizeMode.AutoSize

                ' The marker must already be visible and positioned, because save_hotspotcoord
                ' reads its Left and Top and writes its correct or incorrect image.
                save_hotspotcoord()
            Else
                If e.Button = MouseButtons.Right Then
                    picdragdropcorans.Visible = False
                    pichsclk.Visible = False
                    Dim frmimgresize = New frmimageresize(strdrhsimagepath)

                    frmimgresize.ShowDialog()
                    frmimgresize.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
                    If gblnverify = True Then
                        saveandverifylab()
                    End If
                    If picdragdropcorans1.Visible = False Then

                        display_hotspot_ansselected1()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' size is used as a pair of scale factors, not as a pixel size. Example: a 200 by 100 image
    ''' with size (2,3) becomes a 400 by 300 bitmap.
    ''' </summary>
    Private Function PictureBoxZoom(ByVal img As Image, ByVal size As Size) As Image
        Dim bm As Bitmap = New Bitmap(img, Convert.ToInt32((img.Width * size.Width)), Convert.ToInt32((img.Height * size.Height)))


        Dim gr As Graphics = Graphics.FromImage(bm)
        gr.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        Return (bm)
    End Function
    ''' <summary>
    ''' Same grading as save_hotspotcoord, applied to the picdragdropcorans marker instead of
    ''' pichsclk.
    ''' </summary>
    Private Sub save_hotspotcoord1()

        Dim cmd_delmarkspot As OleDbCommand
        Dim cmd_insert As OleDbCommand
        Dim cmd_readmarkspot As OleDbCommand
        Dim dr_readmarkspot As OleDbDataReader
        Dim ctlwidth As Single = Nothing
        Dim ctlheight As Single = Nothing
        Dim ctlleft As Single = Nothing
        Dim ctltop As Single = Nothing
        Dim ctlleftpanel As Single = Nothing
        Dim ctltoppanel As Single = Nothing
        Dim ctlrightpanel As Single = Nothing
        Dim ctlbottompanel As Single = Nothing

        Dim ansstatushsclickslot As Boolean


        ' Deleting before inserting keeps at most one marker row per question in HsIconCoord.
        cmd_delmarkspot = New OleDbCommand("delete from HsIconCoord where QID=" & lab_ind, con)
        cmd_delmarkspot.ExecuteNonQuery()

        If picdragdropcorans.Visible = True Then
            ctltop = picdragdropcorans.Top
            ctlleft = picdragdropcorans.Left
            ctlwidth = picdragdropcorans.Width
            ctlheight = picdragdropcorans.Height
            Dim ctlpath As String = "hsicon.jpg"
            Dim ctlname As String = "picdragdropcorans"
            Dim ctltype As String = "PictureBox"

            cmd_insert = New OleDbCommand("insert into HsIconCoord(CtlName,CtlType,Ctltop,CtlLeft,CtlWidth,CtlHeight,QID,CtlPath)values('" & ctlname & "','" & ctltype & "'," & ctltop & "," & ctlleft & "," & ctlwidth & "," & ctlheight & "," & lab_ind & ",'" & ctlpath & "')", con)
            cmd_insert.ExecuteNonQuery()
        End If
        cmd_readmarkspot = New OleDbCommand("select * from HSImgCoord where QID=" & lab_ind & "and CtlType='Panel'", con)
        dr_readmarkspot = cmd_readmarkspot.ExecuteReader()
        If dr_readmarkspot.HasRows Then
            dr_readmarkspot.Read()
            ctlleftpanel = dr_readmarkspot("CtlLeft")
            ctltoppanel = dr_readmarkspot("CtlTop")
            ctlbottompanel = dr_readmarkspot("CtlHeight")
            ctlrightpanel = dr_readmarkspot("CtlWidth")

        End If
        If (ctlleft >= ctlleftpanel And ctlleft <= ctlrightpanel) And (ctltop >= ctltoppanel And ctltop <= ctlbottompanel) Then
            ansstatushsclickslot = True
            picdragdropcorans.Image = Image.FromFile(IO.Path.Combine(App_path(), "correct.gif"))

        Else
            ansstatushsclickslot = False
            picdragdropcorans.Image = Image.FromFile(IO.Path.Combine(App_path(), "incorrect.gif"))

        End If
        cmd_insert = New OleDbCommand("update HsIconCoord set AnsCor=" & ansstatushsclickslot & " where Qid =" & lab_ind, con)
        cmd_insert.ExecuteNonQuery()
        dr_readmarkspot.Close()

    End Sub
    ''' <summary>
    ''' Stores the click marker's position for lab_ind and grades it against the panel rectangle in
    ''' HSImgCoord. It then shows the correct or incorrect image on the marker and writes the result
    ''' to AnsCor. If the marker is hidden, no row is inserted and its position stays (0,0) for the
    ''' test.
    ''' </summary>
    Private Sub save_hotspotcoord()

        Dim cmd_delmarkspot As OleDbCommand
        Dim cmd_insert As OleDbCommand
        Dim cmd_readmarkspot As OleDbCommand
        Dim dr_readmarkspot As OleDbDataReader
        Dim ctlwidth As Single = Nothing
        Dim ctlheight As Single = Nothing
        Dim ctlleft As Single = Nothing
        Dim ctltop As Single = Nothing
        Dim ctlleftpanel As Single = Nothing
        Dim ctltoppanel As Single = Nothing
        Dim ctlrightpanel As Single = Nothing
        Dim ctlbottompanel As Single = Nothing

        Dim ansstatushsclickslot As Boolean


        cmd_delmarkspot = New OleDbCommand("delete from HsIconCoord where QID=" & lab_ind, con)
        cmd_delmarkspot.ExecuteNonQuery()

        If pichsclk.Visible = True Then
            ctltop = pichsclk.Top
            ctlleft = pichsclk.Left
            ctlwidth = pichsclk.Width
            ctlheight = pichsclk.Height
            Dim ctlpath As String = "hsicon.jpg"
            Dim ctlname As String = "pichsclk"
            Dim ctltype As String = "PictureBox"

            cmd_insert = New OleDbCommand("insert into HsIconCoord(CtlName,CtlType,Ctltop,CtlLeft,CtlWidth,CtlHeight,QID,CtlPath)values('" & ctlname & "','" & ctltype & "'," & ctltop & "," & ctlleft & "," & ctlwidth & "," & ctlheight & "," & lab_ind & ",'" & ctlpath & "')", con)
            cmd_insert.ExecuteNonQuery()
        End If
        cmd_readmarkspot = New OleDbCommand("select * from HSImgCoord where QID=" & lab_ind & "and CtlType='Panel'", con)
        dr_readmarkspot = cmd_readmarkspot.ExecuteReader()
        If dr_readmarkspot.HasRows Then
            dr_readmarkspot.Read()
            ctlleftpanel = dr_readmarkspot("CtlLeft")
            ctltoppanel = dr_readmarkspot("CtlTop")
            ' CtlHeight and CtlWidth are compared as the bottom and right edges. Example: CtlLeft
            ' 50, CtlTop 30, CtlWidth 150 and CtlHeight 90 accept a marker corner at (60,40) but
            ' reject one at (160,40).
            ctlbottompanel = dr_readmarkspot("CtlHeight")
            ctlrightpanel = dr_readmarkspot("CtlWidth")

        End If
        If (ctlleft >= ctlleftpanel And ctlleft <= ctlrightpanel) And (ctltop >= ctltoppanel And ctltop <= ctlbottompanel) Then
            ansstatushsclickslot = True
            pichsclk.Image = Image.FromFile(IO.Path.Combine(App_path(), "correct.gif"))

        Else
            ansstatushsclickslot = False
            pichsclk.Image = Image.FromFile(IO.Path.Combine(App_path(), "incorrect.gif"))

        End If
        ' The Boolean is concatenated as its text, True or False, and updates every marker row of
        ' this question, which is at most the one just inserted.
        cmd_insert = New OleDbCommand("update HsIconCoord set AnsCor=" & ansstatushsclickslot & " where Qid =" & lab_ind, con)
        cmd_insert.ExecuteNonQuery()
        dr_readmarkspot.Close()

    End Sub
End Class
