Imports System.Drawing
Imports System.Reflection
Imports MiveMex
Imports Valrifen

''' <summary>
''' The drag-and-drop and hotspot labs (frmlabsimulator: DTM, DTM1, DTI, DTI1, HS, DTMI;
''' frmlabsimulator1: DTI2), opened as the labs window's Load Lab opens them. Drags are raised
''' through the events the controls get (DragDrop, MouseDown/Move/Up).
''' </summary>
Public Class DragDropLabTests
    ''' <summary>
    ''' Includes Public as well as NonPublic so that Field reaches a form's fields whatever their
    ''' access. Static members are left out, so only per-instance fields match.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public

    ' --- helpers ---------------------------------------------------------------------------

    ''' <summary>Opens lab ind as frmlabs.procto_loadform does, after lab_ind and lab_type are set.</summary>
    Private Shared Function OpenLab(ByVal ind As Integer, ByVal typ As String) As Form
        ' Both globals are assigned before the form is built or shown. The window that opens
        ' therefore takes this lab's index and type, not the values left by an earlier test.
        lab_ind = ind
        lab_type = typ
        ' Only "DTI2" gets frmlabsimulator1, and every other type, such as "DTM" or "HS", gets
        ' frmlabsimulator. The CType gives both branches of If the common type Form.
        Dim f As Form = If(typ = "DTI2", CType(New frmlabsimulator1, Form), New frmlabsimulator)
        f.Show()
        Ui.Pump(100)
        Return f
    End Function

    ''' <summary>
    ''' Reads a field by reflection, mostly control arrays such as Label() or PictureBox() that
    ''' Controls.Find cannot reach by name. If no field has that name, GetField returns Nothing and
    ''' GetValue throws NullReferenceException. If the value is not a T, the CType throws.
    ''' </summary>
    Private Shared Function Field(Of T)(ByVal f As Object, ByVal name As String) As T
        Return CType(f.GetType().GetField(name, Flags).GetValue(f), T)
    End Function

    Private Shared Function Ctl(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        ' The True searches child containers recursively, and (0) takes the first match. An
        ' unknown name throws IndexOutOfRangeException because Find returns an empty array.
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Sub Raise(ByVal c As Control, ByVal onevent As String, ByVal e As EventArgs)
        ' Invokes Control's protected On<event> method by name, for example "OnDragDrop" or
        ' "OnMouseDown". This raises the public event to the form's handlers just as a real user
        ' action would, without needing a real mouse or drag loop.
        GetType(Control).GetMethod(onevent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>What a drop of source on target hands the target's DragDrop handler.</summary>
    Private Shared Sub Drop(ByVal target As Control, ByVal source As Control)
        ' The DataObject wraps the source control itself, so the target's handler can pull the
        ' dragged control out of e.Data. Key state and drop position are zero, all effects are
        ' allowed and the current effect is Copy.
        Raise(target, "OnDragDrop", New DragEventArgs(New DataObject(source), 0, 0, 0, DragDropEffects.All, DragDropEffects.Copy))
    End Sub

    ''' <summary>Drags a picture with the left button so that its corner lands on (x, y).</summary>
    Private Shared Sub DragTo(ByVal pb As Control, ByVal x As Integer, ByVal y As Integer)
        ' Presses at (0, 0) in the picture's own coordinates, then moves by the offset from its
        ' current corner. A picture at Left 10, Top 20 dragged to (80, 140) gets move arguments
        ' (70, 120). A handler that adds that offset from the press point to the location puts the
        ' corner at (80, 140).
        Raise(pb, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Raise(pb, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x - pb.Left, y - pb.Top, 0))
        Raise(pb, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    ''' <summary>Runs open (which shows a modal T), hands the shown T to act, and closes it if act did not.</summary>
    Private Shared Function Modal(Of T As Form)(ByVal open As Action, Optional ByVal act As Action(Of T) = Nothing) As T
        ' Holds the T that the tick found, and stays Nothing if none ever became visible within
        ' the open call.
        Dim seen As T = Nothing
        ' open() blocks inside the modal dialog's message loop, so the timer is what runs the
        ' check and act while the dialog is up. It polls every 50 ms.
        Dim tm As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim frm = Ui.OpenForm(Of T)()
                                ' The form may exist but not yet be shown, so this tick gives up
                                ' and the next one tries again.
                                If frm Is Nothing OrElse Not frm.Visible Then Exit Sub
                                ' Stopped before act runs, so a tick that arrives while act is
                                ' still working cannot hand the same dialog to act a second time.
                                tm.Stop()
                                seen = frm
                                If act IsNot Nothing Then act(frm)
                                ' Closing the dialog ends its modal loop, and that lets open()
                                ' return. If act already closed or disposed it, nothing more is
                                ' done.
                                If Not frm.IsDisposed AndAlso frm.Visible Then frm.Close()
                            End Sub
        tm.Start()
        open()
        ' Also covers the case where no T ever appeared and the tick never stopped the timer.
        tm.Stop()
        Return seen
    End Function

    Private Shared Function AnswerFile(ByVal ind As Integer) As String
        ' The saved-answer file for a lab, App_path()\lab_conf\aplus_<ind>-def.con. For example,
        ' ind 4 reads aplus_4-def.con.
        Return IO.File.ReadAllText(IO.Path.Combine(App_path(), "lab_conf", "aplus_" & ind & "-def.con"))
    End Function

    ' --- DTM --------------------------------------------------------------------------------

    <Fact>
    Public Sub DtmRightMatchesVerifyGradeAndComeBack()
        ' Follows lab 1 from the labs window through correct matches, verification, the tree's
        ' colour and the saved state, then reopens the lab.
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Dim labs = OpenLabs()
                       ChooseLab(labs, "Install memory modules", "butloadlab")
                       ' Choosing the lab with butloadlab leaves a frmlabsimulator open, and the
                       ' test picks that instance up here.
                       Dim f As Form = Ui.OpenForm(Of frmlabsimulator)()
                       Assert.Equal("Install memory modules", Field(Of Label)(f, "lblques").Text)
                       ' The array may hold Nothing slots and hidden labels, and only the visible
                       ' ones are options. Lab 1 has three.
                       Dim qus = Field(Of Label())(f, "lbldragtype2qus").Where(Function(l) l IsNot Nothing AndAlso l.Visible).ToList()
                       Assert.Equal(3, qus.Count)
                       For Each q In qus
                           ' Each option's Tag is the 1-based number of its matching target. A Tag
                           ' of "2" is dropped on lbldragtype2ans(1), which gives every option its
                           ' correct place.
                           Drop(lbldragtype2ans(CInt(q.Tag) - 1), q)
                       Next
                       ' The pointer leaving a filled target keeps its colour.
                       Raise(lbldragtype2ans(0), "OnDragLeave", EventArgs.Empty)
                       Assert.Equal(Color.AliceBlue, lbldragtype2ans(0).BackColor)
                       Ctl(Of Button)(f, "butverify").PerformClick()
                       Assert.Equal("Answers are correct", Ui.Messages.Last())
                       ' The node is still Black while the lab window is open. It turns LightGreen
                       ' only after the labs window is activated again, which is why Activated
                       ' comes between the two checks.
                       Assert.Equal(Color.Black, Node(labs, "Install memory modules").ForeColor)
                       f.Close()
                       Activated(labs)
                       Assert.Equal(Color.LightGreen, Node(labs, "Install memory modules").ForeColor)
                       Assert.True(CBool(TestDb.Scalar("select lab_completed from labex_expln where labind=1")))
                       ' Closing the lab writes its answers to the lab's file, and the "dtm:" line
                       ' is checked there.
                       Assert.Contains("dtm: 2:2:", AnswerFile(1))
                       ' Reopening lab 1 restores the saved match, so target 1 again shows
                       ' "SO-DIMM".
                       f = OpenLab(1, "DTM")
                       Assert.Equal("SO-DIMM", lbldragtype2ans(1).Text)
                       f.Close()
                   Finally
                       ' Finally makes sure Finish runs even when an assertion above fails.
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub DtmShowAnswerShowsAndHides()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(1, "DTM")
                   Dim but = Ctl(Of Button)(f, "butshowans")
                   but.PerformClick()
                   ' The first click fills each target with its correct text on a PaleGreen
                   ' background. The second click puts back the target's own caption, "Desktop
                   ' memory module".
                   Assert.Equal("DIMM", lbldragtype2ans(0).Text)
                   Assert.Equal(Color.PaleGreen, lbldragtype2ans(0).BackColor)
                   but.PerformClick()
                   Assert.Equal("Desktop memory module", lbldragtype2ans(0).Text)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub DtmFlashCardShowsTheExplanation()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(1, "DTM")
                   ' The button opens frmflashcard modally. The act checks the card's text while
                   ' it is shown, and Modal then closes it.
                   Dim card = Modal(Of frmflashcard)(Sub() Ctl(Of Button)(f, "butflashcard").PerformClick(),
                                                     Sub(c) Assert.StartsWith("A DIMM", Ctl(Of TextBox)(c, "txtFlash").Text))
                   ' NotNull proves the card really became visible, because Modal returns Nothing
                   ' otherwise.
                   Assert.NotNull(card)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub LabManualKeepsTheOpenManualAndOpensOneWhenNoneIs()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Try
                       Dim labs = OpenLabs()
                       ChooseLab(labs, "Install memory modules", "butloadlab")
                       Dim f = Ui.OpenForm(Of frmlabsimulator)()
                       Ctl(Of Button)(f, "butlabmanual").PerformClick()
                       ' With the labs window already open, the manual is shown in that same
                       ' window, at the named destination "lab1" for lab 1.
                       Assert.Same(labs, Ui.OpenForm(Of frmlabs)())
                       Assert.Equal("lab1", labs.adobereader.NamedDest)
                       ' Closing a lab window clears blnlabmanual: the next lab's button opens the manual in a labs window of its own.
                       f.Close()
                       ChooseLab(labs, "Match the expansion cards", "butloadlab")
                       Ctl(Of Button)(Ui.OpenForm(Of frmlabsimulator)(), "butlabmanual").PerformClick()
                       Ui.Pump(200)
                       Dim manual = Ui.OpenForm(Of frmlabs)()
                       ' A second frmlabs must appear here, and its source must be the whole A+
                       ' Manual PDF rather than a jump inside the first window.
                       Assert.NotSame(labs, manual)
                       Assert.EndsWith("A+ Manual.pdf", manual.adobereader.src)
                   Finally
                       Finish()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub DtmLabelsHaveRoomForTheirTextUnderTheProgramsTextRendering()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   ' Valrifen's Main sets the default text rendering from My.MyApplication.
                   Dim app = GetType(frmlabs).Assembly.GetType("Valrifen.My.MyApplication")
                   ' FlattenHierarchy lets the static lookup reach a shared property declared on a
                   ' base class of MyApplication. This runs the layout under the same text
                   ' rendering the program would use.
                   Application.SetCompatibleTextRenderingDefault(CBool(app.GetProperty("UseCompatibleTextRendering", Flags Or BindingFlags.Static Or BindingFlags.FlattenHierarchy).GetValue(Nothing)))
                   Try
                       Dim f = OpenLab(1, "DTM")
                       Dim opt = Field(Of Label())(f, "lbldragtype2qus")(0)
                       ' The label must be at least one font line tall inside. On failure its Size
                       ' is printed as the message.
                       Assert.True(opt.ClientSize.Height >= opt.Font.Height, opt.Size.ToString())
                       f.Close()
                   Finally
                       ' Restores the True default for the tests that follow.
                       Application.SetCompatibleTextRenderingDefault(True)
                   End Try
               End Sub)
    End Sub

    ' --- DTM1 -------------------------------------------------------------------------------

    <Fact>
    Public Sub Dtm1WrongOrderIsMarkedAndNotCompleted()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(2, "DTM1")
                   Dim qus = Field(Of Label())(f, "lbldragtype2qus")
                   ' Lab 2's targets start empty, unlike lab 1's captioned ones.
                   Assert.Equal("", lbldragtype2ans(0).Text)
                   Drop(lbldragtype2ans(0), qus(0))  ' Sound card where the video card belongs
                   Ctl(Of Button)(f, "butverify").PerformClick()
                   ' The pink (255, 192, 192) background marks the wrong target, and lblcoransrev
                   ' becomes visible to show the correct order.
                   Assert.Equal(Color.FromArgb(255, 192, 192), lbldragtype2ans(0).BackColor)
                   Assert.True(Field(Of Label)(f, "lblcoransrev").Visible)
                   f.Close()
                   ' A wrong answer is saved but does not mark the lab completed.
                   Assert.False(CBool(TestDb.Scalar("select lab_completed from labex_expln where labind=2")))
                   Assert.Contains("dtm1: 1:Sound card", AnswerFile(2))
                   f = OpenLab(2, "DTM1")
                   ' The saved wrong answer comes back when the lab is reopened.
                   Assert.Equal("Sound card", lbldragtype2ans(0).Text)
                   f.Close()
               End Sub)
    End Sub

    ' --- DTI --------------------------------------------------------------------------------

    <Fact>
    Public Sub DtiResetAnswerDoesNotComeBack()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(3, "DTI")
                   Dim opts = Field(Of Label())(f, "lbldragansopt")
                   ' First throws if no visible option has the text "Keyboard".
                   Dim keyboard = opts.First(Function(l) l IsNot Nothing AndAlso l.Text = "Keyboard")
                   Drop(lbldragans(0), keyboard)
                   f.Close()
                   f = OpenLab(3, "DTI")
                   Assert.Equal("Keyboard", lbldragans(0).Text)
                   ' "Yes" is queued before butreset is clicked, and the test expects the reset to
                   ' go ahead.
                   Ui.Answers.Enqueue("Yes")
                   Ctl(Of Button)(f, "butreset").PerformClick()
                   ' Resetting also clears the saved answer, so a reopened lab still shows
                   ' "PlaceHolder" instead of "Keyboard".
                   Assert.Equal("PlaceHolder", lbldragans(0).Text)
                   f.Close()
                   f = OpenLab(3, "DTI")
                   Assert.Equal("PlaceHolder", lbldragans(0).Text)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub DragLabsShuffleOptionsNumberedFromAboveOneAndShowThirteen()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   ' Hides lab 1's first question row, so two of its three options should be
                   ' visible.
                   TestDb.Scalar("update DragNDrop_matchtype set Quesctlvisible=0 where QID=1 and AnsSrno=1")
                   ' Hides lab 3's first answer option, which leaves three. OrderBy makes the
                   ' check independent of the shuffled order.
                   TestDb.Scalar("update DragNDrop_ImageType set AnsCtlVisible=0 where QID=3 and AnsSrNo=1")
                   Dim f = OpenLab(1, "DTM")
                   Assert.Equal(2, Field(Of Label())(f, "lbldragtype2qus").Count(Function(l) l IsNot Nothing AndAlso l.Visible))
                   f.Close()
                   f = OpenLab(3, "DTI")
                   Assert.Equal({"Battery", "Optical drive", "Touchpad"}, Field(Of Label())(f, "lbldragansopt").Where(Function(l) l IsNot Nothing AndAlso l.Visible).Select(Function(l) l.Text).OrderBy(Function(s) s))
                   f.Close()
                   ' Fresh restores the four stock options, all visible. The loop then adds nine
                   ' (n = 5 to 13), for 4 + 9 = 13 visible options.
                   TestDb.Fresh()
                   For n = 5 To 13
                       TestDb.Scalar("insert into DragNDrop_ImageType (QID, AnsSrNo, Answer, AnsCtlVisible) values (3, " & n & ", 'Option " & n & "', 1)")
                   Next
                   f = OpenLab(3, "DTI")
                   Assert.Equal(13, Field(Of Label())(f, "lbldragansopt").Count(Function(l) l IsNot Nothing AndAlso l.Visible))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub DtiWrongAnswerVerifiedShowsTheCorrectCopy()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(3, "DTI")
                   Dim opts = Field(Of Label())(f, "lbldragansopt")
                   ' Battery is placed where Keyboard belongs, so verification must flag target 0.
                   Drop(lbldragans(0), opts.First(Function(l) l IsNot Nothing AndAlso l.Text = "Battery"))
                   Ctl(Of Button)(f, "butverify").PerformClick()
                   Assert.Equal(Color.Red, lbldragans(0).BackColor)
                   ' A wrong answer turns the target Red and shows the correct-answer picture. Its
                   ' first label carries the right text, "Keyboard".
                   Assert.True(Ctl(Of PictureBox)(f, "picdragdropcorans").Visible)
                   Assert.Equal("Keyboard", Field(Of Label())(f, "lblimagecorans")(0).Text)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub DtiExhibitEnlargesAndClosesOnDoubleClick()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(3, "DTI")
                   ' Double-clicking the exhibit opens frmimageresize modally. The act checks that
                   ' the enlarged image is 240 pixels wide, then double-clicks it to close it.
                   Dim big = Modal(Of frmimageresize)(Sub() Raise(Ctl(Of PictureBox)(f, "picdragdrop"), "OnDoubleClick", EventArgs.Empty),
                                                     Sub(r)
                                                         Dim pic = Ctl(Of PictureBox)(r, "picimage")
                                                         Assert.Equal(240, pic.Image.Width)
                                                         Raise(pic, "OnDoubleClick", EventArgs.Empty)
                                                     End Sub)
                   Assert.True(big.IsDisposed OrElse Not big.Visible)
                   f.Close()
               End Sub)
    End Sub

    ' --- DTI1 -------------------------------------------------------------------------------

    <Fact>
    Public Sub Dti1SubQuestionsInTurnCompleteTheLab()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(4, "DTI1")
                   Dim butnext = Ctl(Of Button)(f, "butnext")
                   ' butnext is visible because lab 4 has more than one sub-question.
                   Assert.True(butnext.Visible)
                   ' The right picture dropped at (80, 140) answers sub-question 1, and butnext
                   ' moves on to sub-question 2.
                   DragTo(Field(Of PictureBox())(f, "picopt")(0), 80, 140)
                   butnext.PerformClick()
                   ' the second sub-question: the same box, judged against its own rows
                   DragTo(Field(Of PictureBox())(f, "picopt")(1), 80, 140)
                   ' picopt(1) in the same box is wrong for sub-question 2, so the lab stays open.
                   ' Redoing it with picopt(0) then completes it.
                   butnext.PerformClick()
                   Assert.Equal("Answer is wrong please choose the correct image", Ui.Messages.Last())
                   DragTo(Field(Of PictureBox())(f, "picopt")(0), 80, 140)
                   butnext.PerformClick()
                   Assert.Equal("Answer is correct, Lab has been completed", Ui.Messages.Last())
                   f.Close()
                   Assert.True(CBool(TestDb.Scalar("select lab_completed from labex_expln where labind=4")))
                   Assert.Contains("imagetype1userans : True:4", AnswerFile(4))
                   f = OpenLab(4, "DTI1")
                   Dim saved = Field(Of PictureBox())(f, "picopt")(0)
                   ' The saved answer restores the picture's dragged position exactly.
                   Assert.Equal(New Point(80, 140), saved.Location)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Dti1EnlargedExhibitIsTheSubQuestions()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(4, "DTI1")
                   DragTo(Field(Of PictureBox())(f, "picopt")(0), 80, 140)
                   Ctl(Of Button)(f, "butnext").PerformClick()
                   Dim shown As Color
                   ' The act samples pixel (10, 10) of the enlarged image into shown, because
                   ' Modal closes the dialog before returning.
                   Modal(Of frmimageresize)(Sub() Raise(Ctl(Of PictureBox)(f, "picdragdrop"), "OnDoubleClick", EventArgs.Empty),
                                            Sub(r) shown = CType(Ctl(Of PictureBox)(r, "picimage").Image, Bitmap).GetPixel(10, 10))
                   ' dti1_exhibit2.png, sub-question 2's exhibit (the first one's is blue-grey)
                   Assert.Equal(Color.FromArgb(240, 220, 210), shown)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Dti1ShowAnswerThenResetStartsAgain()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(4, "DTI1")
                   Ctl(Of Button)(f, "butshowans").PerformClick()
                   ' Showing the answer writes userans for sub-question 1.
                   Assert.True(CBool(TestDb.Scalar("select userans from DragNDrop_Imagetype1qus where Qid=4 and SubQID=1")))
                   Ui.Answers.Enqueue("Yes")
                   Ctl(Of Button)(f, "butreset").PerformClick()
                   ' After the confirmed reset no user-answer rows remain for lab 4, and the first
                   ' option is visible again.
                   Assert.Equal(0L, CLng(TestDb.Scalar("select count(*) from DragNDrop_Imagetype1userans where Qid=4")))
                   Assert.True(Field(Of PictureBox())(f, "picopt")(0).Visible)
                   f.Close()
               End Sub)
    End Sub

    ' --- HS ---------------------------------------------------------------------------------

    <Fact>
    Public Sub HsClickInTheAreaIsRightAndComesBack()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(5, "HS")
                   Dim pic = Ctl(Of PictureBox)(f, "picdragdrop")
                   ' The hotspot exhibit is 200 pixels wide.
                   Assert.Equal(200, pic.Image.Width)
                   ' A click at (80, 50) inside the picture is judged at once, and AnsCor is set
                   ' before Verify is pressed.
                   Raise(pic, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 80, 50, 0))
                   Assert.True(CBool(TestDb.Scalar("select AnsCor from HsIconCoord where QID=5")))
                   Ctl(Of Button)(f, "butverify").PerformClick()
                   Assert.Equal("Answers are correct", Ui.Messages.Last())
                   f.Close()
                   ' The saved record gives the click's Y before its X, as 50:80. The reopened
                   ' mark still sits at (80, 50).
                   Assert.StartsWith("HS :pichsclk:PictureBox:50:80:", AnswerFile(5))
                   f = OpenLab(5, "HS")
                   Dim mark = Ctl(Of PictureBox)(f, "pichsclk")
                   Assert.Equal(New Point(80, 50), mark.Location)
                   ' The restored marker is the 16-pixel-wide click icon, not the exhibit.
                   Assert.Equal(16, mark.Image.Width)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub HsShownAnswerIsSavedAndReopens()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(5, "HS")
                   Ctl(Of Button)(f, "butshowans").PerformClick()
                   Assert.True(Ctl(Of PictureBox)(f, "picdragdropcorans1").Visible)
                   f.Close()
                   ' Showing the answer alone marks the lab completed, and the marker comes back
                   ' on reopening.
                   Assert.True(CBool(TestDb.Scalar("select lab_completed from labex_expln where labind=5")))
                   f = OpenLab(5, "HS")
                   Assert.True(Ctl(Of PictureBox)(f, "pichsclk").Visible)
                   f.Close()
               End Sub)
    End Sub

    ' --- DTMI -------------------------------------------------------------------------------

    <Fact>
    Public Sub DtmiPicturesDroppedInOrderCompleteTheLab()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(6, "DTMI")
                   Dim pics = Field(Of PictureBox())(f, "picopt1")
                   Dim area = Ctl(Of Panel)(f, "panelimgcoord")
                   Assert.True(area.Visible)
                   ' Each picture is found by its Tag path and dropped in the order b, c, a. That
                   ' order is the one verification accepts. First throws if a Tag is missing.
                   For Each name In {"b", "c", "a"}
                       Drop(area, pics.First(Function(p) p IsNot Nothing AndAlso CStr(p.Tag) = "labimages/dtmi_" & name & ".png"))
                   Next
                   ' Every drop adds a control to the panel, giving three.
                   Assert.Equal(3, area.Controls.Count)
                   Ctl(Of Button)(f, "butverify").PerformClick()
                   Assert.Equal("Answers are correct", Ui.Messages.Last())
                   f.Close()
                   Assert.True(CBool(TestDb.Scalar("select lab_completed from labex_expln where labind=6")))
                   f = OpenLab(6, "DTMI")
                   ' Reopening rebuilds the three dropped pictures, and the confirmed reset
                   ' removes them all.
                   Assert.Equal(3, Ctl(Of Panel)(f, "panelimgcoord").Controls.Count)
                   Ui.Answers.Enqueue("Yes")
                   Ctl(Of Button)(f, "butreset").PerformClick()
                   Assert.Equal(0, Ctl(Of Panel)(f, "panelimgcoord").Controls.Count)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub FeedbackLinkOpensTheFeedbackWindowAndExitCloses()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(6, "DTMI")
                   Dim subject As String = Nothing
                   Modal(Of frmsendfeedback)(Sub() Raise(Ctl(Of Label)(f, "lblfeedback"), "OnClick", EventArgs.Empty),
                                             Sub(fb) subject = Ctl(Of TextBox)(fb, "txtsubject").Text)
                   ' The feedback subject carries the lab index, 6.
                   Assert.Equal("SE-A+Labsim : 6", subject)
                   Ctl(Of Button)(f, "butexit").PerformClick()
                   ' butexit disposes the lab window and records the lab as last attempted.
                   Assert.True(f.IsDisposed)
                   Assert.True(CBool(TestDb.Scalar("select last_attempted from labex_expln where labind=6")))
               End Sub)
    End Sub

    ' --- DTI2 (frmlabsimulator1) ----------------------------------------------------------------

    <Fact>
    Public Sub Dti2FlashCardIsTheHtmlCardDisposedOnceClosed()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(7, "DTI2")
                   Dim but = Ctl(Of Button)(f, "butflashcard")
                   Assert.True(but.Visible)
                   ' With no act, Modal closes the card itself. Close alone only hides a modal
                   ' dialog, so IsDisposed being True means the card was disposed after it closed.
                   Assert.True(Modal(Of frmhtmlflashcard)(Sub() but.PerformClick()).IsDisposed)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Dti2CablesInPlaceCompleteTheLab()
        Ui.Run(Sub()
                   TestDb.Fresh()
                   Dim f = OpenLab(7, "DTI2")
                   ' Three cables are each dragged to their place, and a single butnext click then
                   ' judges them all.
                   DragTo(Field(Of PictureBox())(f, "picsubopt1")(0), 50, 120)
                   DragTo(Field(Of PictureBox())(f, "picsubopt3")(0), 120, 120)
                   DragTo(Field(Of PictureBox())(f, "picsubopt2")(0), 80, 180)
                   Ctl(Of Button)(f, "butnext").PerformClick()
                   Assert.Equal("Answer is correct, Lab has been completed", Ui.Messages.Last())
                   f.Close()
                   Assert.True(CBool(TestDb.Scalar("select lab_completed from labex_expln where labind=7")))
                   ' The saved file records the completed image-type-2 answer for lab 7.
                   Assert.Contains("imagetype2userans : True:7", AnswerFile(7))
               End Sub)
    End Sub
End Class
