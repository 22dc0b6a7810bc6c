''' <summary>
''' The command prompt of the WAP2 labs: frmconsole under the name that the lab windows' close
''' loops look for.
''' </summary>
Public Class Frmcmdprompt
    Inherits frmconsole

    Public Sub New()
        Name = "Frmcmdprompt"
    End Sub
End Class
