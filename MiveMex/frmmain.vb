''' <summary>
''' Exits unless a command-line argument is given; otherwise it calls procto_accdatabase, stores the
''' argument in gstrsuser, shows frmmode and hides itself.
''' </summary>
Public Class frmmain
    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Trim(Command) = "" Then
            Application.Exit()
            Exit Sub
        End If


        procto_accdatabase()
        gstrsuser = Command()

        Dim obj As New frmmode
        obj.Show()
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Hide))
    End Sub
    Private Sub procto_calldll()

    End Sub
End Class
