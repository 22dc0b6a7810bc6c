' Form whose only shown behavior is closing itself when OK is clicked.
Imports Microsoft.Win32

Public Class frmdriverdetails

    Private Sub butok_Click(sender As System.Object, e As System.EventArgs) Handles butok.Click
        Me.Close()
    End Sub
End Class
