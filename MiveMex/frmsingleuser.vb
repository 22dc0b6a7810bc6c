''' <summary>The screen before the launcher: shows the user and goes on to frmexnetsim.</summary>
Public Class frmsingleuser
    Private Sub frmsingleuser_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lbluser.Text = "Welcome, " & gstrsuser
    End Sub

    Private Sub butnext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butnext.Click
        Dim frm As New frmexnetsim
        frm.Show()
        Me.Hide()
    End Sub

    Private Sub frmsingleuser_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then Application.Exit()
    End Sub
End Class
