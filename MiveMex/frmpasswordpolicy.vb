' Lets the user choose whether a password policy is enabled or disabled, storing the choice as the
' text "enabled" or "disabled" in table tbl_sim1quesans. The table row used is the one for the
' current gintqid with subqtype "alc". On load the form reads the stored value through the shared
' connection con and selects the matching radio button. The OK button writes the selection back
' only when gblnResOpen and gblnrevbutclk are both False. The Apply button only turns itself on
' and off and saves nothing.
Imports System.Data.OleDb
Public Class frmpasswordpolicy

    Private Sub butapply_Click(sender As Object, e As EventArgs) Handles butapply.Click
        butapply.Enabled = False
    End Sub

    Private Sub frmpasswordpolicy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        butapply.Enabled = False
        rdppassdisabled.Checked = True
        fetch_ans_selected()
        TopMost = True
    End Sub
    Private Sub fetch_ans_selected()
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        ' Starting empty means that when no row is found, the Disabled option is selected.
        Dim strhide As String = ""
        fetch_ansfromfile_forcplabs()
        cmd = New OleDbCommand("select * from tbl_sim1quesans where qid=? and subqtype='" & "alc" & "'", con)
        cmd.Parameters.AddWithValue("@qid", gintqid)
        dr = cmd.ExecuteReader
        Try
            If dr.HasRows = True Then
                dr.Read()
                ' Reads the fifth column by position, so changing the table's column order would
                ' change what is read here.
                strhide = dr(4)
            End If
        Finally
            dr.Close()
        End Try
        ' The comparison is case-sensitive, so any other stored text selects Disabled.
        If strhide = "enabled" Then
            rdopassenabled.Checked = True
        Else
            rdppassdisabled.Checked = True
        End If
    End Sub
    Private Sub fetch_ansfromfile_forcplabs()
    End Sub
    Private Function fetch_profindex()

    End Function

    Private Sub rdopassenabled_Click(sender As Object, e As EventArgs) Handles rdopassenabled.Click
        butapply.Enabled = True
    End Sub

    Private Sub rdppassdisabled_Click(sender As Object, e As EventArgs) Handles rdppassdisabled.Click
        butapply.Enabled = True
    End Sub

    Private Sub butok_Click(sender As Object, e As EventArgs) Handles butok.Click
        Dim strans As String
        ' When either flag is True the form closes without writing anything.
        If gblnResOpen = False And gblnrevbutclk = False Then
            If rdopassenabled.Checked = True Then
                strans = "enabled"
                update_anstable(strans)
            Else
                strans = "disabled"
                update_anstable(strans)
            End If
        End If
        TopMost = False
        Me.Close()
    End Sub
    Private Sub update_anstable(ByVal strans As String)
        Dim cmd As OleDbCommand
        ' The update affects every row matching this qid and subqtype.
        cmd = New OleDbCommand("update tbl_sim1quesans set userans=? where qid=? and subqtype='" & "alc" & "'", con)
        cmd.Parameters.AddWithValue("@userans", strans)
        cmd.Parameters.AddWithValue("@qid", gintqid)
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub butcancel_Click(sender As Object, e As EventArgs) Handles butcancel.Click
        TopMost = False
        Me.Close()
    End Sub
End Class
