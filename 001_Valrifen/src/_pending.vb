' TEMPORARY: declarations that let Valrifen compile while the issues that own these classes
' and members write them. Each helper removes its part when it writes the real one.
' This file must be gone before any issue is resolved.

' --- issue 9 (profiles) ---
Public Class frmuserlogin
    Inherits Form
    Public Sub New(ByVal mode As String)
    End Sub
End Class
Public Class frmselectprofiles
    Inherits Form
End Class

' --- issue 4 (help) ---
Public Class frmhelpregister
    Inherits Form
End Class
