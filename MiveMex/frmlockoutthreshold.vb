' Lets the user step a threshold count up or down on a label, starting from any answer already
' stored in tbl_sim1quesans for the current question. On OK, the label's value is written back to
' that table. The label is the only place the count is kept: both buttons read it, change it and
' write it back. Loading runs during form load, before the form is made topmost, and the save runs
' only when gblnResOpen and gblnrevbutclk are both False.
Imports System.Data.OleDb
Public Class frmlockoutthreshold
    Dim intthreshold, intprevthreshold As Integer
    Private Sub butup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butup.Click
        butapply.Enabled = True
        ' The label text is converted to Integer implicitly, so the label must always hold digits
        ' for this to succeed.
        intthreshold = lblthreshold.Text
        intthreshold = intthreshold + 1
        lblthreshold.Text = intthreshold

        ' Wraps past 999: a click at 999 gives 1000, which is shown as 0, so the count cycles from
        ' 0 to 999.
        If intthreshold > 999 Then
            lblthreshold.Text = 0
        End If
    End Sub

    Private Sub butdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butdown.Click
        butapply.Enabled = True
        intprevthreshold = lblthreshold.Text
        intprevthreshold = intprevthreshold - 1
        ' Clamps at zero instead of wrapping, so clicking down at 0 leaves 0, unlike the up
        ' button's wrap.
        If intprevthreshold < 0 Then
            intprevthreshold = 0
        End If
        lblthreshold.Text = intprevthreshold
    End Sub

    Private Sub frmlockoutthreshold_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        butapply.Enabled = False

        fetch_ans_selected()

        Me.TopMost = True
    End Sub
    Private Sub fetch_ans_selected()
        Dim com As OleDbCommand
        Dim re As OleDbDataReader
        Dim strans As String = ""
        fetch_ansfromfile_forcplabs()
        ' Filters on the global gintqid and the 'alc' subquestion type, using the shared
        ' connection con.
        com = New OleDbCommand("select * from tbl_sim1quesans where qid=? and subqtype='alc'", con)
        com.Parameters.AddWithValue("@qid", gintqid)
        re = com.ExecuteReader
        If re.HasRows Then
            re.Read()
            ' userans (ordinal 4) of the first matching row is read as the stored answer.
            strans = re(4)
        End If
        re.Close()
        ' An answer of "NA", or no row, leaves the label at its designer default of 0.
        If strans = "NA" OrElse strans = "" Then
            Exit Sub
        End If

        lblthreshold.Text = strans


    End Sub
    Private Sub fetch_ansfromfile_forcplabs()

    End Sub
    Private Function fetch_profindex()

    End Function

    Private Sub butapply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butapply.Click

        ' Only disables itself; the value is saved by OK.
        butapply.Enabled = False
    End Sub

    Private Sub butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butok.Click

        ' When either flag is True, the form closes without writing.
        If gblnResOpen = False And gblnrevbutclk = False Then
            Dim strans As String
            strans = lblthreshold.Text
            update_anstable(strans)
        End If

        Me.TopMost = False
        Me.Close()
    End Sub
    Private Sub update_anstable(ByVal strans As String)
        Dim newcom As OleDbCommand
        ' Uses the same qid and 'alc' filter that fetch_ans_selected reads from, so the stored
        ' label text replaces every matching userans.
        newcom = New OleDbCommand("update tbl_sim1quesans set userans=? where qid=? and subqtype='alc'", con)
        newcom.Parameters.AddWithValue("@userans", strans)
        newcom.Parameters.AddWithValue("@qid", gintqid)
        newcom.ExecuteNonQuery()
    End Sub

    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click

        Me.Close()
    End Sub
End Class
