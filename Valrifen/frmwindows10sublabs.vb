''' <summary>
''' The remote-desktop (RD), disk-management (ntfs) and Windows Update (wu) labs are sub-labs of
''' MiveMex's frmwindows10labs: the lab's screens and answer (tbl_sim1_expfilepath and
''' tbl_sim1quesans under qid = lab_ind) select the sub-lab. These classes give it the names the
''' lab list opens and closes.
''' </summary>
Public Class frmremotedesktop
    Inherits frmwindows10labs
    Public Sub New()
        Name = "frmremotedesktop"
    End Sub
End Class

Public Class frmntfs1
    Inherits frmwindows10labs
    Public Sub New()
        Name = "frmntfs1"
    End Sub
End Class

Public Class frmwindowsupdates
    Inherits frmwindows10labs
    Public Sub New()
        Name = "frmwindowsupdates"
    End Sub
End Class
