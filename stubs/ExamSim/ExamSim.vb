' Stand-in for the Core 2 exam simulator (apluspractapp-Examsim-Demo.exe), a separate program
' that is not part of this code. MiveMex's launcher starts it with the user name as its command
' line; this plain window only shows that name, and closing it ends the program.
Public Module ExamSim
    Public Sub Main()
        Dim user As String = Command()
        Dim frm As New Form With {.Text = "Exam Sim for A+ Core 2 - " & user, .ClientSize = New Size(320, 80)}
        frm.Controls.Add(New Label With {.Text = "Exam simulator stand-in" & vbCrLf & "User: " & user,
                                         .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
        Application.Run(frm)
    End Sub
End Module
