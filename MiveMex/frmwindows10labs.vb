' Defines the designer half of a Windows Forms window: it declares the form's buttons, labels,
' panels, text boxes, combo box and context-menu items as fields, and it manages disposal of the
' designer's component container. Every control field is declared WithEvents, so event handlers
' elsewhere in the class can attach to it with Handles clauses. The constructor calls
' InitializeComponent before anything else. A few private fields keep state that the form's
' methods share between events.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmwindows10labs
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs when disposing the component
        ' container throws, so the form's own resources are always released.
        Try
            ' The container is disposed only when disposing is True, meaning an explicit Dispose
            ' call rather than finalization; the Nothing check covers a form that never created a
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new control to one of these fields moves any Handles-bound
    ''' handlers to the new instance.
    ''' </summary>
    Friend WithEvents MarkPartitionAsActiveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ChangeDriveLetterAndPathsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuformat As ToolStripMenuItem
    Friend WithEvents ExtendVolumeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShrinkVolumeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddMirrorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteVolumeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents butok As Button
    Friend WithEvents popupmenu5 As ContextMenuStrip
    Friend WithEvents mnuupdatedriver As ToolStripMenuItem
    Friend WithEvents DisableDeviceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UninstallDeviceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents ScanForHardwareToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents PropertiesToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents popupmenu6 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuonedrivecopy As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As ToolStripSeparator
    Friend WithEvents CreateShortToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RenameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents txtnewvlume As TextBox
    Friend WithEvents lblteam1 As Label
    Friend WithEvents lblteam2 As Label
    Friend WithEvents panellocationservice As Panel
    Friend WithEvents lbllocserv2 As Label
    Friend WithEvents lbllocserv1 As Label
    Friend WithEvents piclocserv As PictureBox
    Friend WithEvents lbllocationservice As Label
    Friend WithEvents panelscreenlock As Panel
    Friend WithEvents lblthreshold As Label
    Friend WithEvents butdown As Button
    Friend WithEvents butup As Button
    Friend WithEvents panelsceenrsaver As Panel
    Friend WithEvents lblminutes As Label
    Friend WithEvents lblwait As Label
    Friend WithEvents chkscrsaver As CheckBox
    Friend WithEvents paneluninstall As Panel
    Friend WithEvents butuninstall As Button
    Friend WithEvents lbluninstall As Label
    Friend WithEvents cboautoupdate As ComboBox
    Friend WithEvents txtpasswordhint As TextBox

    ''' <summary>
    ''' These fields hold state shared across the form's handlers. stractype and strselfilename
    ''' start as empty strings, while strteamname and strlocapath start as Nothing. The Integer
    ''' fields start at 0 and blncopy starts as False.
    ''' </summary>
    Dim intsublabind As Integer
    Dim stractype As String = ""
    Dim strselfilename As String = ""
    Dim blncopy As Boolean
    Dim strteamname As String
    Dim intthreshold As Integer
    Dim intprevthreshold As Integer
    Dim strlocapath As String

    ''' <summary>
    ''' InitializeComponent is called first, following the designer convention, so any setup added
    ''' later in this constructor should come after that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
