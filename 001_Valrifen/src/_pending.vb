' TEMPORARY: declarations that let Valrifen compile while the issues that own these classes
' and members write them. Each helper removes its part when it writes the real one.
' This file must be gone before any issue is resolved.

' --- issue 4 (help) ---
Public Class frmhelpregister
    Inherits Form
End Class
