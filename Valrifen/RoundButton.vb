Imports System.Drawing.Drawing2D

''' <summary>A Button drawn as a circle (frmlabsimmain's RoundButton1).</summary>
Public Class RoundButton
    Inherits Button

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Using path As New GraphicsPath
            path.AddEllipse(0, 0, Width - 1, Height - 1)
            Region = New Region(path)
        End Using
        MyBase.OnPaint(e)
    End Sub
End Class
