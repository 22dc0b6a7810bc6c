' Runs a step-by-step simulated screen sequence: each step shows an image, and rectangular hot
' spots stored as Panel rows in netdgm_devcoord react to clicks. A step is chosen by intsublabind,
' which is matched as subqid, together with gintqid, against tbl_sim1_expfilepath. Changing step
' always follows the same order: fetch_formsize sizes the form, fetchimage rebuilds
' netdgm_devcoord from that step's export file, and procto_loadimage loads the image named in the
' rebuilt table. Mouse handlers hit-test the cursor against the Panel rows and, by the matched
' devname, step forward or back, open a child dialog or close. lbllocalsec shows the stored answer
' from tbl_sim1quesans, placed on a panel's corner.
Imports System.Data.OleDb
Imports System.Threading
Imports System.IO

Public Class frmaccountlockoutpolicy

    ''' <summary>
    ''' Current step, used as subqid. It starts at 1 on Load, hot spots move it by one, and the
    ''' search paths set it to 5. If no row matches, fetch_formsize uses the default size and
    ''' fetchimage leaves the table as it is.
    ''' </summary>
    Dim intsublabind As Integer
    ''' <summary>
    ''' Point of the last MouseDown on the picture, kept for the DoubleClick handler, whose
    ''' EventArgs carry no coordinates.
    ''' </summary>
    Dim dbclickx, dbclicky As Integer
    ''' <summary>
    ''' Set once the stsearch2 hot spot is used; alc8 and alc10 then step back instead of closing
    ''' the form.
    ''' </summary>
    Dim blncpcliked As Boolean
    Dim strlocpath As String

    ''' <summary>
    ''' Refreshes the answer label each time the form regains focus, e.g. after a dialog opened by
    ''' double-click closes, but only while the label is in use.
    ''' </summary>
    Private Sub frmaccountlockoutpolicy_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If lbllocalsec.Visible = True Then
            lbllocalsec.Text = ""
            fetch_ans_selected1()
            Me.TopMost = True
        End If
    End Sub

    Private Sub frmaccountlockoutpolicy_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' gblnsim3clk is reset only for a user close, while TopMost is dropped whatever the
        ' reason.
        If e.CloseReason = CloseReason.UserClosing Then
            gblnsim3clk = False
        End If
        Me.TopMost = False
    End Sub

    Private Sub check_ansfor_controlpanellabs()
    End Sub

    Private Sub save_cpanstofile()
    End Sub

    Private Sub savecpanstofile(sw As StreamWriter)
    End Sub

    Private Sub update_labanswerstable()
    End Sub

    Private Sub update_labanswerstable_notcompleted()
    End Sub

    Private Function fetch_profindex()
    End Function

    '//*********************************************************LAB TEMPLATE*************************************************************************************************

    Private Sub frmaccountlockoutpolicy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' strlocpath and intsublabind must be set before the calls below, which build the export
        ' and image paths and the step lookup from them.
        strlocpath = My.Application.Info.DirectoryPath
        blncpcliked = False
        lbllocalsec.Visible = False
        lsttext.Visible = False
        intsublabind = 1
        Me.TopMost = True
        fetch_formsize()
        ' fetchimage must come before procto_loadimage, because the image name is read from the
        ' table fetchimage has just replaced.
        fetchimage()
        procto_loadimage()
        fetch_txtsearch_coordinates()
        txtsearch.SelectionStart = 0
    End Sub

    Private Sub fetch_txtsearch_coordinates()

        ' Places the search box at the top-left of the stsearch1 panel; with no such row both stay
        ' 0 and the box goes to the corner.
        Dim cmd1 As New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='" & "stsearch1" & "'", con)
        Dim dr1 As OleDbDataReader = cmd1.ExecuteReader
        Dim prtx, prty, prth, prtw As Single
        If dr1.HasRows Then
            dr1.Read()
            prtx = dr1("CtlLeft")
            prty = dr1("CtlTop")
            prth = dr1("CtlHeight")
            prtw = dr1("CtlWidth")
        End If
        dr1.Close()
        txtsearch.Visible = True
        txtsearch.Left = prtx
        txtsearch.Top = prty
    End Sub

    ''' <summary>
    ''' Reads column 4 of the step's row, in the form "width#height", e.g. "800#600" gives an 800 by
    ''' 600 form. With no row or an empty value the form becomes 773 by 550. A non-empty value needs
    ''' at least two parts around '#'.
    ''' </summary>
    Private Sub fetch_formsize()
        Dim cmd1 As OleDbCommand
        Dim dr1 As OleDbDataReader
        Dim strsize As String = ""
        cmd1 = New OleDbCommand("select * from tbl_sim1_expfilepath where subqtype='alc' and qid=" & gintqid & " and subqid=" & intsublabind, con)
        dr1 = cmd1.ExecuteReader
        If dr1.HasRows Then
            dr1.Read()
            strsize = dr1(4)
        End If
        dr1.Close()
        If strsize <> "" Then
            Dim strarrsize() As String = Split(strsize, "#")
            Dim intframewidth, intframeheight As Integer
            intframewidth = strarrsize(0)
            intframeheight = strarrsize(1)
            Me.Size = New Size(intframewidth, intframeheight)
        Else
            Me.Size = New Size(773, 550)
        End If
    End Sub

    ''' <summary>
    ''' Takes column 7 of whichever row the unordered select returns first as an image file name
    ''' relative to the application folder. It depends on fetchimage having filled the table for the
    ''' current step.
    ''' </summary>
    Private Sub procto_loadimage()
        Dim cmd1 As OleDbCommand
        Dim dr1 As OleDbDataReader
        Dim fname As String = ""
        cmd1 = New OleDbCommand("select * from netdgm_devcoord", con)
        dr1 = cmd1.ExecuteReader
        If dr1.HasRows Then
            dr1.Read()
            fname = dr1(7)
        End If
        dr1.Close()
        picacclockpolicy.Load(IO.Path.Combine(strlocpath, fname))

    End Sub

    ''' <summary>
    ''' Replaces netdgm_devcoord with the records in the step's export file. Lines are skipped up to
    ''' "&lt;img_coordinates&gt;". After that, each trimmed line is one field value in the table's
    ''' column order, a line starting "EOR" ends a record, and a blank line or end of file stops
    ''' reading. If the file is missing, the table is left unchanged.
    ''' </summary>
    Private Sub fetchimage()

        Dim strfields As String = ""
        Dim strvalues As String = ""

        Dim intctr As Integer
        Dim stringarr() As String
        Dim fieldtype As String
        Dim strfldvals As String
        Dim intidx As Integer
        Dim cmd1 As OleDbCommand
        Dim dr1 As OleDbDataReader
        Dim strexpfilepath As String = fetch_expfilename()
        Dim pathStr As String = strlocpath & "\" & strexpfilepath

        If System.IO.File.Exists(pathStr) = True Then
            Dim fs As FileStream = New FileStream(pathStr, FileMode.Open, FileAccess.Read)
            Dim sr As StreamReader = New StreamReader(fs)
            Dim strval As String

            Do While sr.Peek() <> -1

                strval = sr.ReadLine
                strval = Trim(strval)
                If strval = "<img_coordinates>" Then Exit Do
            Loop
            cmd1 = New OleDbCommand("select * from netdgm_devcoord", con)
            cmd1.ExecuteNonQuery()
            dr1 = cmd1.ExecuteReader
            dr1.Read()
            ' Column names and type names (e.g. "System.String") are taken from the table's schema
            ' before its rows are deleted, so the file must list values in this column order.
            ReDim stringarr(dr1.FieldCount - 1)
            For intctr = 0 To dr1.FieldCount - 1
                strfields = strfields & dr1.GetName(intctr) & ","
                stringarr(intctr) = dr1.GetFieldType(intctr).ToString
            Next
            ' Drops the trailing comma, e.g. "A,B," becomes "A,B".
            strfields = Microsoft.VisualBasic.Left(strfields, Len(strfields) - 1)
            dr1.Close()
            intidx = 0

            ' Every existing row is removed, so if no records follow the marker, the table ends up
            ' empty.
            cmd1 = New OleDbCommand("delete * from netdgm_devcoord", con)
            cmd1.ExecuteNonQuery()

            Do While sr.Peek() <> -1
                strval = sr.ReadLine
                strval = Trim(strval)
                If strval = "" Then Exit Do

                ' For columns A,B, the lines "1", "x", "EOR" insert one row whose values are
                ' configstr's results for "1" and "x" with the types of A and B.
                If InStr(strval, "EOR") = 1 Then
                    strvalues = Microsoft.VisualBasic.Left(strvalues, Len(strvalues) - 1)
                    cmd1 = New OleDbCommand("insert into netdgm_devcoord(" & strfields & ") values(" & strvalues & ")", con)
                    cmd1.ExecuteNonQuery()
                    strvalues = ""
                    ' Resets the column index so that the next record's first line maps to the
                    ' first column again.
                    intidx = 0
                Else
                    fieldtype = stringarr(intidx)
                    strfldvals = configstr(strval, fieldtype)
                    strvalues = strvalues & strfldvals & ","
                    intidx = intidx + 1
                End If
            Loop
            sr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Column 3 of the same row fetch_formsize reads holds the export file name. With no row the
    ''' name is empty, and the resulting folder path fails File.Exists in fetchimage.
    ''' </summary>
    Private Function fetch_expfilename() As String
        Dim cmd1 As OleDbCommand
        Dim dr1 As OleDbDataReader
        Dim strexpfilepath As String = ""
        cmd1 = New OleDbCommand("select * from tbl_sim1_expfilepath where subqtype='alc' and qid=" & gintqid & " and subqid=" & intsublabind, con)
        dr1 = cmd1.ExecuteReader
        If dr1.HasRows Then
            dr1.Read()
            strexpfilepath = dr1(3)
        End If
        dr1.Close()
        Return strexpfilepath
    End Function

    ''' <summary>
    ''' Opens a modal dialog for the alc5 or alc9 panel, using the point stored by the MouseDown
    ''' that precedes the double-click. The first Panel row whose rectangle contains the point wins,
    ''' with edges inclusive: x=100 and width=50 match 100 to 150.
    ''' </summary>
    Private Sub picacclockpolicy_DoubleClick(sender As Object, e As EventArgs) Handles picacclockpolicy.DoubleClick
        Dim devname As String = ""
        Dim cmd4 As New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'", con)
        Dim dr4 As OleDbDataReader = cmd4.ExecuteReader
        Dim x, y, width, height As Single
        While dr4.Read
            x = dr4("CtlLeft")
            y = dr4("CtlTop")
            height = dr4("CtlHeight")
            width = dr4("CtlWidth")
            If ((dbclickx >= x) And (dbclickx <= (x + width))) And ((dbclicky >= y) And (dbclicky <= (y + height))) Then
                devname = dr4(6)
                Exit While
            End If
        End While
        dr4.Close()
        If devname <> "" Then
            lsttext.Visible = False
            If devname = "alc5" Then
                Thread.Sleep(1000)
                Dim newprt As New frmlockoutthreshold
                newprt.ShowDialog()
                newprt.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
            End If
            If devname = "alc9" Then
                Thread.Sleep(1000)
                Dim newprt As New frmpasswordpolicy
                newprt.ShowDialog()
                newprt.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
            End If

        End If
    End Sub

    ''' <summary>
    ''' Moves the answer label to the named panel's top-left corner and then fills its text. With no
    ''' matching row the label lands at 0,0.
    ''' </summary>
    Private Sub fetch_textboxcoordinates(strdevname As String)
        Dim cmd1 As New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname=?", con)
        cmd1.Parameters.AddWithValue("@devname", strdevname)
        Dim dr1 As OleDbDataReader = cmd1.ExecuteReader
        Dim prtx, prty, prth, prtw As Single
        If dr1.HasRows Then
            dr1.Read()
            prtx = dr1("CtlLeft")
            prty = dr1("CtlTop")
            prth = dr1("CtlHeight")
            prtw = dr1("CtlWidth")
        End If
        dr1.Close()
        lbllocalsec.Left = prtx
        lbllocalsec.Top = prty
        fetch_ans_selected()
    End Sub

    ''' <summary>
    ''' Fills the label from column 4 of the question's answer row, where "NA" means no value. For
    ''' subqtype1 "alcpw" it shows Enabled or Disabled, matching "ENABLED" case-insensitively. For
    ''' "alc" a value like "3" becomes "3 invalid logon attempts". Other combinations, or no row,
    ''' leave the label unchanged, which is empty after Activated cleared it.
    ''' </summary>
    Private Sub fetch_ans_selected1()

        Dim cmd1 As OleDbCommand
        Dim dr1 As OleDbDataReader
        Dim strquesstr As String = ""

        cmd1 = New OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='alc'", con)
        dr1 = cmd1.ExecuteReader
        If dr1.HasRows Then
            dr1.Read()
            strquesstr = dr1(4)

        End If
        dr1.Close()

        Dim strsubqtype1 As String = functoret_subqtype1()
        If strquesstr <> "NA" Then
            If strsubqtype1 = "alcpw" Then
                If UCase(strquesstr) = "ENABLED" Then
                    lbllocalsec.Text = "Enabled"
                Else
                    lbllocalsec.Text = "Disabled"
                End If
            ElseIf strsubqtype1 = "alc" Then
                lbllocalsec.Text = strquesstr & " " & "invalid logon attempts"
            End If
        ElseIf strquesstr = "NA" Then
            If strsubqtype1 = "alcpw" Then
                lbllocalsec.Text = "Disabled"
            Else
                lbllocalsec.Text = "0 invalid logon attempts"
            End If
        End If


    End Sub

    ''' <summary>
    ''' Returns the subqtype1 column of the same answer row, or an empty string if there is no row.
    ''' </summary>
    Private Function functoret_subqtype1() As String
        Dim cmd1 As OleDbCommand
        Dim dr1 As OleDbDataReader
        Dim strsubqtype1 As String = ""

        cmd1 = New OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='alc'", con)
        dr1 = cmd1.ExecuteReader
        If dr1.HasRows Then
            dr1.Read()
            Dim strquesstr As String = dr1(4)
            strsubqtype1 = dr1("subqtype1")
        End If
        dr1.Close()
        Return strsubqtype1
    End Function

    ''' <summary>
    ''' Unlike fetch_ans_selected1, a value other than "NA" is shown without consulting subqtype1:
    ''' "ENABLED" in any case shows Enabled, and anything else gets the logon-attempts suffix.
    ''' subqtype1 only decides the "NA" text.
    ''' </summary>
    Private Sub fetch_ans_selected()

        Dim cmd1 As OleDbCommand
        Dim dr1 As OleDbDataReader
        Dim strquesstr As String = ""
        Dim strsubqtype1 As String = ""

        cmd1 = New OleDbCommand("select * from tbl_sim1quesans where qid=" & gintqid & " and subqtype='alc'", con)
        dr1 = cmd1.ExecuteReader
        If dr1.HasRows Then
            dr1.Read()
            strquesstr = dr1(4)
            strsubqtype1 = dr1("subqtype1")
        End If
        dr1.Close()
        If strquesstr <> "NA" Then
            If UCase(strquesstr) = "ENABLED" Then
                lbllocalsec.Text = "Enabled"
            Else
                lbllocalsec.Text = strquesstr & " " & "invalid logon attempts"
            End If

        ElseIf strquesstr = "NA" Then
            If strsubqtype1 = "alcpw" Then
                lbllocalsec.Text = "Disabled"
            Else
                lbllocalsec.Text = "0 invalid logon attempts"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the point for DoubleClick, finds the panel under it, and acts on its devname. Each
    ''' transition first blocks the UI thread for one second. subqtype1 is read before hit-testing
    ''' because the alc3 branch needs it.
    ''' </summary>
    Private Sub picacclockpolicy_MouseDown(sender As Object, e As MouseEventArgs) Handles picacclockpolicy.MouseDown
        Dim devname As String = ""
        Dim cmd4 As OleDbCommand
        Dim dr4 As OleDbDataReader
        Dim xpos, ypos As Single
        xpos = e.X
        ypos = e.Y
        dbclickx = e.X
        dbclicky = e.Y
        Dim x, y, width, height As Single
        Dim strsubqtype1 As String
        strsubqtype1 = functoret_subqtype1()
        cmd4 = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'", con)
        dr4 = cmd4.ExecuteReader
        While dr4.Read
            x = dr4("CtlLeft")
            y = dr4("CtlTop")
            height = dr4("CtlHeight")
            width = dr4("CtlWidth")
            If ((xpos >= x) And (xpos <= (x + width))) And ((ypos >= y) And (ypos <= (y + height))) Then
                devname = dr4(6)
                Exit While
            End If
        End While
        dr4.Close()
        ' Goes forward one step, hides the search UI, and records this path so that alc8 and alc10
        ' later step back rather than close.
        If devname = "stsearch2" Then
            Thread.Sleep(1000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            ' Forward transitions hide the title-bar buttons; the alcb back steps leave ControlBox
            ' as it is.
            ControlBox = False
            fetchimage()
            procto_loadimage()
            lsttext.Visible = False
            txtsearch.Visible = False
            blncpcliked = True
        End If
        If devname = "alc1" Then
            Thread.Sleep(1000)
            intsublabind = intsublabind + 1
            fetch_formsize()
            ControlBox = False
            fetchimage()
            procto_loadimage()
        ElseIf devname = "alc2" Then
            Thread.Sleep(1000)
            Me.Close()
        End If

        ' alcb2, alcb4 and alcb10 each go back one step; alcb10 also hides the answer label.
        If devname = "alcb2" Then
            Thread.Sleep(1000)
            intsublabind = intsublabind - 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        End If
        If devname = "alcb4" Then
            Thread.Sleep(1000)
            intsublabind = intsublabind - 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        End If
        If devname = "alcb10" Then
            Thread.Sleep(1000)
            lbllocalsec.Visible = False
            intsublabind = intsublabind - 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
        End If
        ' The label stays hidden while the next step loads, then is shown and placed on the alc7
        ' or alc11 panel according to subqtype1. For any other subqtype1 it reappears at its old
        ' position with its old text.
        If devname = "alc3" Then
            Thread.Sleep(1000)
            lbllocalsec.Visible = False
            intsublabind = intsublabind + 1
            fetch_formsize()
            fetchimage()
            procto_loadimage()
            lbllocalsec.Visible = True
            If strsubqtype1 = "alc" Then
                fetch_textboxcoordinates("alc7")
            ElseIf strsubqtype1 = "alcpw" Then
                fetch_textboxcoordinates("alc11")
            End If
        ElseIf devname = "alc4" Then
            Thread.Sleep(1000)
            Me.Close()
        End If
        If devname = "alc6" Then
            Thread.Sleep(1000)
            Me.Close()
        End If
        ' alc8 and alc10 go back one step only after stsearch2 was used; otherwise they close the
        ' form.
        If devname = "alc8" Then
            Thread.Sleep(1000)
            lbllocalsec.Visible = False
            If blncpcliked = True Then
                intsublabind = intsublabind - 1
                fetch_formsize()
                ControlBox = False
                fetchimage()
                procto_loadimage()
            Else
                Me.Close()
            End If
        End If
        If devname = "alc10" Then
            Thread.Sleep(1000)
            lbllocalsec.Visible = False
            If blncpcliked = True Then
                intsublabind = intsublabind - 1
                fetch_formsize()
                ControlBox = False
                fetchimage()
                procto_loadimage()
            Else
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Queries the Panel rows on every move and shows a hand cursor over any panel except alc5,
    ''' alc7 and alc9. Rows that miss reset the cursor to Default, so the last state comes from the
    ''' matching row, or Default when none matches.
    ''' </summary>
    Private Sub picacclockpolicy_MouseMove(sender As Object, e As MouseEventArgs) Handles picacclockpolicy.MouseMove
        Dim cmd4 As OleDbCommand
        Dim dr4 As OleDbDataReader
        Dim xpos, ypos As Single
        xpos = e.X
        ypos = e.Y
        cmd4 = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel'", con)
        dr4 = cmd4.ExecuteReader
        While dr4.Read
            Dim x, y, width, height As Single
            x = dr4("CtlLeft")
            y = dr4("CtlTop")
            height = dr4("CtlHeight")
            width = dr4("CtlWidth")
            If ((xpos >= x) And (xpos <= (x + width))) And ((ypos >= y) And (ypos <= (y + height))) Then
                Dim devname1 As String = dr4(6)
                If devname1 = "alc5" Or devname1 = "alc7" Or devname1 = "alc9" Then
                    picacclockpolicy.Cursor = System.Windows.Forms.Cursors.Default
                Else
                    picacclockpolicy.Cursor = System.Windows.Forms.Cursors.Hand
                End If
                Exit While
            Else
                picacclockpolicy.Cursor = System.Windows.Forms.Cursors.Default
            End If
        End While
        dr4.Close()
    End Sub

    Private Sub txtsearch_Click(sender As Object, e As EventArgs) Handles txtsearch.Click
        ' Clears the placeholder text on the first click so that typing starts in an empty box.
        If txtsearch.Text = "Search progarms and files" Then
            txtsearch.Text = ""
            txtsearch.Focus()
        End If
    End Sub

    ''' <summary>
    ''' KeyDown comes before KeyPress, so the placeholder is cleared and the normal font restored
    ''' before the typed character is inserted.
    ''' </summary>
    Private Sub txtsearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtsearch.KeyDown
        If txtsearch.Text = "Search progarms and files" Then
            txtsearch.Text = ""
            txtsearch.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
            txtsearch.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End If
    End Sub


    Private Sub txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        Dim KeyAscii As Int32 = Convert.ToInt32(e.KeyChar)
        Dim strsearchstr As String
        txtsearch.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        ' On Enter, text containing SEC, POLICY or LOCAL anywhere, in any case, jumps straight to
        ' step 5 with the label on the alc11 panel.
        If KeyAscii = 13 Then
            If InStr(UCase(txtsearch.Text), "SEC") > 0 Or InStr(UCase(txtsearch.Text), "POLICY") > 0 Or InStr(UCase(txtsearch.Text), "LOCAL") > 0 Then
                Thread.Sleep(1000)
                intsublabind = 5
                fetch_formsize()
                ControlBox = False
                fetchimage()
                procto_loadimage()
                txtsearch.Visible = False
                lsttext.Visible = False
                lbllocalsec.Visible = True
                fetch_textboxcoordinates("alc11")
                Exit Sub
            End If
        ElseIf KeyAscii = 32 Then
            strsearchstr = Trim(txtsearch.Text)
            If UCase(strsearchstr) = "LOCAL" Or UCase(strsearchstr) = "POLICY" Or UCase(strsearchstr) = "SECURITY" Then
                Thread.Sleep(1000)
                lsttext.Visible = True
                lsttext.Left = 8
                lsttext.Top = 35
                If checkitemexistsinlist("Local Security Policy") = False Then
                    lsttext.Items.Add("Local Security Policy")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Case-insensitive linear scan of the list items, stopping at the first match.
    ''' </summary>
    Private Function checkitemexistsinlist(strlstname As String) As Boolean
        Dim itemexists As Boolean = False
        Dim intidx As Integer
        For intidx = 0 To lsttext.Items.Count - 1
            Dim strlstitm As String
            strlstitm = lsttext.Items(intidx)
            If UCase(strlstitm) = UCase(strlstname) Then
                itemexists = True
                Exit For
            End If
        Next
        Return itemexists
    End Function

    Private Sub lsttext_Click(sender As Object, e As EventArgs) Handles lsttext.Click
        ' With no selection, SelectedItem is Nothing, which compares equal to "", so only a click
        ' on an entry does the same step-5 jump as pressing Enter in the search box.
        If lsttext.SelectedItem <> "" Then
            Thread.Sleep(1000)
            intsublabind = 5
            fetch_formsize()
            ControlBox = False
            fetchimage()
            procto_loadimage()
            lbllocalsec.Visible = True
            fetch_textboxcoordinates("alc11")
            txtsearch.Visible = False
            lsttext.Visible = False
        End If
    End Sub
End Class
