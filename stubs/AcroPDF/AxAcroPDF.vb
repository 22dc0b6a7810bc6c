' Stand-in for the Acrobat Reader ActiveX viewer (AxAcroPDFLib.AxAcroPDF), which does not
' exist here. It is a plain control with the members frmlabs calls: it shows which file it
' was asked to load and which named destination it was last asked to show.
Namespace Global.AxAcroPDFLib
    Public Class AxAcroPDF
        Inherits Label

        Public src As String = ""
        Public NamedDest As String = ""

        Public Sub New()
            TextAlign = ContentAlignment.TopLeft
            BackColor = Color.White
        End Sub

        Public Function LoadFile(ByVal path As String) As Boolean
            src = path
            ShowState()
            Return IO.File.Exists(path)
        End Function

        Public Sub gotoFirstPage()
            NamedDest = ""
            ShowState()
        End Sub

        Public Sub setNamedDest(ByVal dest As String)
            NamedDest = dest
            ShowState()
        End Sub

        Private Sub ShowState()
            Text = "Lab manual: " & src & vbCrLf & "Destination: " & NamedDest
        End Sub
    End Class
End Namespace
