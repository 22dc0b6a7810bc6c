' Declares a Windows Forms window whose constructor builds its controls through
' InitializeComponent and whose Dispose releases the component container. The Friend WithEvents
' fields hold those controls, so handlers can bind to them through Handles clauses. The Dim fields
' keep per-instance state such as string arrays, counters, a dragging flag, a start point and
' cursor styling defaults, each starting at its declared initial value for every new form.
Imports System.ComponentModel
Imports System.Security
Imports System.Security.Permissions
Imports System.Management
Imports System.Xml.XPath
Imports System.Drawing.Drawing2D
Imports AxAcroPDFLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmlabsimulator
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means any method with a Handles clause naming one of these fields is attached
    ''' automatically, and re-attached whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents butshowans As System.Windows.Forms.Button
    Friend WithEvents butreset As System.Windows.Forms.Button
    Friend WithEvents butflashcard As System.Windows.Forms.Button
    Friend WithEvents butverify As System.Windows.Forms.Button
    Friend WithEvents butlabmanual As System.Windows.Forms.Button
    Friend WithEvents butexit As System.Windows.Forms.Button
    Friend WithEvents panelques As System.Windows.Forms.Panel
    Friend WithEvents panelimagedragansoption As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Typed as the gCursor class from gCursorLib rather than a standard Forms control.
    ''' </summary>
    Friend WithEvents GCursorLabel As gCursorLib.gCursor
    Friend WithEvents picdragdropcorans As System.Windows.Forms.PictureBox
    Friend WithEvents picdragdrop As System.Windows.Forms.PictureBox
    Friend WithEvents butnext As System.Windows.Forms.Button
    Friend WithEvents panelimgoptions As System.Windows.Forms.Panel
    Friend WithEvents panelimgcoord As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents rot90vertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rot90horz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rot90verthorz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picdragdropcorans1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblfeedback As System.Windows.Forms.Label
    Friend WithEvents pichsclk As System.Windows.Forms.PictureBox

    Dim intLblsTops() As Short
    Dim mxquswt As Integer
    Dim mxqusht As Integer
    Dim mxanswt As Integer
    Dim mxansht As Integer
    Dim tmpmaxquslen As Integer = 0
    Dim tmpmaxanslen As Integer = 0
    Dim dragarrayname() As String
    Dim dragarray() As String
    Dim temp As String = ""

    Dim intsubqid As Integer = 0
    Dim cntsubqid As Integer = 0
    Dim pictag As Integer = 0
    Dim isDrag As Boolean = False
    Dim lastparent As String
    Dim strdrhsimagepath As String = ""
    Private lblques1, lblques2 As Label
    Private lastlocation As Point
    Private lblopt() As Label
    Const SC_RESTORE As Integer = 0
    ''' <summary>
    ''' The values 5, 1 and 2 match the Win32 WM_SIZE message and its wParam codes for minimized and
    ''' maximized.
    ''' </summary>
    Const WM_SIZE As Integer = 5
    Const SIZE_MINIMIZED As Integer = 1
    Const SIZE_MAXIMIZED As Integer = 2

    Dim Source As Control
    ''' <summary>
    ''' These defaults put the hotspot and text in the centre, keep text at its own size with no
    ''' border or fade, and draw black text and shadow on a light gray box beside a green image box
    ''' with a black border.
    ''' </summary>
    Dim HotSpot As ContentAlignment = ContentAlignment.MiddleCenter
    Dim TextAlign As ContentAlignment = ContentAlignment.MiddleCenter
    Dim TextAutoFit As gCursorLib.gCursor.eTextAutoFit = gCursorLib.gCursor.eTextAutoFit.NoScaling
    Dim TextType As gCursorLib.gCursor.eType = gCursorLib.gCursor.eType.NoBorder
    Dim TextFill As gCursorLib.gCursor.eTextFade = gCursorLib.gCursor.eTextFade.NoFade
    Dim TextColor As Color = Color.Black
    Dim TextShadowColor As Color = Color.Black
    Dim TextBoxColor As Color = Color.LightGray
    Dim TextBorderColor As Color = Color.Black
    Dim ImageBoxColor As Color = Color.Green
    Dim ImageBorderColor As Color = Color.Black
    ''' <summary>
    ''' A new 10-point font object is created for every form instance.
    ''' </summary>
    Dim TextFont As Font = New System.Drawing.Font("Microsoft Sans Serif", 10)

    Dim strhtmlpath As String

    Dim dragging As Boolean

    Dim beginX As Integer
    Dim beginY As Integer

    ''' <summary>
    ''' Public, so callers can change the dash pattern; it starts as DashDot.
    ''' </summary>
    Public cropDashStyle As DashStyle = Drawing2D.DashStyle.DashDot

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base Form is disposed even if disposing the container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed container
            ' is left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
