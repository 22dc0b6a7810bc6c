' TEMPORARY: declarations that let Valrifen compile while the issues that own these classes
' and members write them. Each helper removes its part when it writes the real one.
' This file must be gone before any issue is resolved.

' --- issue 6 (frmlabsimulator, frmimageresize, frmhtmlflashcard) ---
Partial Public Class frmlabsimulator
    Dim lbldragtype2qus(), lbldragtype2qusrev(), lbldragtype2ansrev(), lbldragansopt(), lblimagecorans() As Label
    Dim lblcoransrev, lblques As Label
    Dim picopt(), picopt1() As PictureBox
    Dim panelcorimg() As Panel
    Private Sub InitializeComponent()
    End Sub
    Sub saveandverifylab() : End Sub
    Sub display_imagetype1ques() : End Sub
    Sub proctofind_numsubqus() : End Sub
    Sub update_labcompleted() : End Sub
    Sub save_dragdropimagetype1ans() : End Sub
    Sub proctoinsert_userans() : End Sub
    Sub proctofetch_subquestions() : End Sub
    Sub proctodisphotspotques() : End Sub
    Sub fetch_ansfromfile_dragndropmatchtype1() : End Sub
    Sub disply_hotspotincorimage1() : End Sub
    Sub display_hotspotcorimage1() : End Sub
    Sub display_hotspotcorimage() : End Sub
    Sub display_ansselected_fordragdropimagetype1qus() : End Sub
    Sub dispdragmatchtype1ques() : End Sub
    Sub dispdragmatchtype1ans() : End Sub
End Class
Public Class frmimageresize
    Inherits Form
    Public Sub New(ByVal path As String)
    End Sub
End Class
Public Class frmhtmlflashcard
    Inherits Form
    Public Sub New(ByVal subqid As Integer)
    End Sub
End Class

' --- issue 7 (network labs) ---
Partial Public Class frmconsole
    Dim prompt, prompt1 As String
    Dim startpmt As Boolean
End Class
Public Class frmaccesspoint
    Inherits Form
End Class
Public Class frmipv4properties
    Inherits Form
End Class
Public Class frmdhcpserver
    Inherits Form
End Class
Public Class frmconsole1
    Inherits Form
End Class
Public Class Frmcmdprompt
    Inherits Form
End Class

' --- issue 8 (control-panel and Windows 7 labs) ---
Public Class frmwindows7features
    Inherits Form
End Class
Public Class frmremotedesktop
    Inherits Form
End Class
Public Class frmntfs1
    Inherits Form
End Class
Public Class frmwindowsupdates
    Inherits Form
End Class

' --- issue 9 (profiles) ---
Public Class frmuserlogin
    Inherits Form
    Public Sub New(ByVal mode As String)
    End Sub
End Class
Public Class frmselectprofiles
    Inherits Form
End Class
