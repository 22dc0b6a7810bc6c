' TEMPORARY: declarations that let Valrifen compile while the issues that own these classes
' and members write them. Each helper removes its part when it writes the real one.
' This file must be gone before any issue is resolved.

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

' --- issue 4 (help) ---
Public Class frmhelpregister
    Inherits Form
End Class
