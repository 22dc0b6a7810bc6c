''' <summary>
''' The console of the WAP1 labs: frmconsole under the name that the lab windows' close loops
''' look for.
''' </summary>
Public Class frmconsole1
    Inherits frmconsole

    Public Sub New()
        Name = "frmconsole1"
    End Sub
End Class
