' Stand-in for the gCursorLib drag-cursor component (a third-party control that is not
' available here). It has only the members frmlabsimulator uses, and makes a real cursor
' that shows the dragged text in a box.
Namespace Global.gCursorLib
    Public Class gCursor
        Inherits System.ComponentModel.Component

        Public Enum eType
            NoBorder
            Border
        End Enum
        Public Enum eTextFade
            NoFade
            Fade
        End Enum
        Public Enum eTextAutoFit
            NoScaling
            FitText
        End Enum
        Public Enum eEffect
            None
            Copy
            Move
        End Enum

        ''' <summary>The settings of the text's shadow.</summary>
        Public Class TextShadower
            Public Font As Font
            Public Blur As Single
            Public ShadowTransp As Integer
            Public Offset As Single
            Public Sub OffsetXY(ByVal value As Single)
                Offset = value
            End Sub
        End Class

        Public gText As String = ""
        Public gHotSpot As ContentAlignment = ContentAlignment.MiddleCenter
        Public gTextAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public gTTransp, gITransp, gTBTransp As Integer
        Public gTextColor As Color = Color.Black
        Public gTextShadowColor As Color = Color.Black
        Public gTextShadower As New TextShadower
        Public gTextBoxColor As Color = Color.LightGray
        Public gTextBorderColor As Color = Color.Black
        Public gShowTextBox, gBlackBitBack, gBoxShadow, gTextShadow, gTextMultiline As Boolean
        Public gTextFade As eTextFade
        Public gFont As Font = New Font("Microsoft Sans Serif", 8)
        Public gEffect As eEffect
        Private made As Cursor

        ''' <summary>Draws the text in its box into a bitmap and makes the cursor from it.</summary>
        Public Sub MakeCursor(ByVal fade As Boolean)
            Dim size As Size = TextRenderer.MeasureText(If(gText, ""), gFont)
            Using bmp As New Bitmap(Math.Max(size.Width + 4, 8), Math.Max(size.Height + 4, 8))
                Using g As Graphics = Graphics.FromImage(bmp)
                    If gShowTextBox Then
                        g.Clear(gTextBoxColor)
                        g.DrawRectangle(New Pen(gTextBorderColor), 0, 0, bmp.Width - 1, bmp.Height - 1)
                    End If
                    TextRenderer.DrawText(g, If(gText, ""), gFont, New Point(2, 2), gTextColor)
                End Using
                made = New Cursor(bmp.GetHicon())
            End Using
        End Sub

        ''' <summary>The cursor made last; the default one while none is made.</summary>
        Public ReadOnly Property gCursor As Cursor
            Get
                Return If(made, Cursors.Default)
            End Get
        End Property
    End Class
End Namespace
