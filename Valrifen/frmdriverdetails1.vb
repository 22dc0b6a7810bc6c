''' <summary>
''' Shows a form that simply closes itself when OK is clicked.
''' </summary>
Public Class frmdriverdetails1

    Private Sub butok_Click(sender As Object, e As EventArgs) Handles butok.Click
        Me.Close()


    End Sub
End Class
