''' <summary>
''' Help > Register: tells how to register. Nothing in the program checks a key, so this window
''' only shows the steps and closes; it unlocks nothing.
''' </summary>
Public Class frmhelpregister
    Private Sub butok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butok.Click
        Me.Close()
    End Sub
End Class
