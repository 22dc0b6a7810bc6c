' TEMPORARY: declarations that let Valrifen compile while the issues that own these classes
' and members write them. Each helper removes its part when it writes the real one.
' This file must be gone before any issue is resolved.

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
