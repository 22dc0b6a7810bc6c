Imports System.Data.OleDb

''' <summary>
''' The exam mode window: lists the sim questions of tbl_sim1quesans and opens them, their
''' correct answers and, with rdoprevreport, the previous report. Rows under a lab's index
''' (labex_expln.labind) hold the answers of Valrifen's CP labs, not questions: both leave them out.
''' </summary>
Public Class frmmode
    ' The qid and subqtype of each listed question, in the order of lstques.
    Dim qids As New List(Of Integer)
    Dim subqtypes As New List(Of String)

    Private Sub frmmode_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lbluser.Text = "User: " & gstrsuser
        Dim cmd As New OleDbCommand("select qid, subqtype from tbl_sim1quesans where qid not in (select labind from labex_expln) order by qid", con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        While dr.Read()
            qids.Add(CInt(dr(0)))
            subqtypes.Add(dr(1).ToString)
            lstques.Items.Add("Question " & dr(0) & " (" & dr(1) & ")")
        End While
        dr.Close()
        If lstques.Items.Count > 0 Then lstques.SelectedIndex = 0
    End Sub

    Private Sub butstart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butstart.Click
        If lstques.SelectedIndex < 0 Then Exit Sub
        If gblnsim3clk Then
            MsgBox("Close the open question first", vbInformation, "Exam")
            Exit Sub
        End If
        gintqid = qids(lstques.SelectedIndex)
        ' The previous report opens a question read-only: the forms then check and store nothing.
        gblnResOpen = rdoprevreport.Checked
        gblnrevbutclk = False
        Dim frm As Form
        Select Case subqtypes(lstques.SelectedIndex)
            Case "alc"
                frm = New frmaccountlockoutpolicy
            Case "mapp"
                frm = New frmmobiledevicelab
            Case Else
                frm = New frmwindows10labs
        End Select
        gblnsim3clk = True
        frm.Show()
    End Sub

    Private Sub butshowans_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butshowans.Click
        If lstques.SelectedIndex < 0 Or blnsim3showansclk Then Exit Sub
        gintqid = qids(lstques.SelectedIndex)
        blnsim3showansclk = True
        Dim frm As New frmsim3showcorans
        frm.Show()
    End Sub

    Private Sub rdoprevreport_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdoprevreport.CheckedChanged
        txtreport.Visible = rdoprevreport.Checked
        If rdoprevreport.Checked Then txtreport.Text = previous_report()
    End Sub

    ''' <summary>Each question's stored answer against the correct one.</summary>
    Private Function previous_report() As String
        Dim strreport As String = ""
        Dim cmd As New OleDbCommand("select * from tbl_sim1quesans where qid not in (select labind from labex_expln) order by qid", con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        While dr.Read()
            Dim strresult As String = "Correct"
            If dr(4).ToString = "NA" Then
                strresult = "Not answered"
            ElseIf dr(4).ToString <> dr(3).ToString Then
                strresult = "Wrong"
            End If
            strreport = strreport & "Question " & dr(0) & " (" & dr(2) & "): " & strresult &
                " - your answer: " & dr(4) & ", correct answer: " & dr(3) & vbCrLf
        End While
        dr.Close()
        Return strreport
    End Function

    Private Sub butback_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butback.Click
        Dim frm As New frmexnetsim
        frm.Show()
        Me.Hide()
    End Sub

    Private Sub butexit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butexit.Click
        Application.Exit()
    End Sub

    Private Sub frmmode_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' frmmain is never closed, so closing this window ends the program.
        If e.CloseReason = CloseReason.UserClosing Then Application.Exit()
    End Sub
End Class
