' Declares the fields of a partial Windows Forms form class. A few private variables hold integer,
' string and Boolean state. Many Friend WithEvents fields refer to picture boxes, buttons, combo
' and text boxes, labels, panels and six context menus. Event procedures in the same class can
' bind to these fields through Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmwindows10labs
    Inherits System.Windows.Forms.Form

#Region "Variables"
    ''' <summary>
    ''' A Dim at class level is Private, so only code inside this class can read it; intsublabind
    ''' starts at 0 until assigned.
    ''' </summary>
    Dim intsublabind As Integer
    ''' <summary>
    ''' One Dim declares two Strings, and both start as Nothing rather than as text, so any reader
    ''' before the first assignment must allow for Nothing.
    ''' </summary>
    Dim stractype As String, strselfilename As String
    ''' <summary>
    ''' blncopy starts as False.
    ''' </summary>
    Dim blncopy As Boolean
    Dim strteamname As String
    ''' <summary>
    ''' intthreshold and intprevthreshold both start at 0, so they compare equal until code assigns
    ''' one of them.
    ''' </summary>
    Dim intthreshold As Integer
    Dim intprevthreshold As Integer
#End Region

#Region "generated file"
    ''' <summary>
    ''' An IContainer field that starts as Nothing; nothing in this class assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents means that assigning a new control to a field moves any Handles-clause event
    ''' procedures for that field onto the new control. Friend lets other code in the same assembly
    ''' reach each control directly.
    ''' </summary>
    Friend WithEvents picwupdate As PictureBox
    ''' <summary>
    ''' The menu items below are declared in groups after each ContextMenuStrip, but these
    ''' declarations alone do not attach any item to any menu.
    ''' </summary>
    Friend WithEvents popupmenu1 As ContextMenuStrip
    Friend WithEvents mnudisable As ToolStripMenuItem
    Friend WithEvents OpenFileLocationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchOnlineToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents popupmenu2 As ContextMenuStrip
    Friend WithEvents mnuenable As ToolStripMenuItem
    Friend WithEvents OpenFileLocationToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SearchOnlineToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents lblendisable As Label
    Friend WithEvents txtsearch As TextBox
    Friend WithEvents butapply As Button
    Friend WithEvents cborefreshrate As ComboBox
    Friend WithEvents cboscreen1 As ComboBox
    Friend WithEvents cboscreen2 As ComboBox
    Friend WithEvents cbosleep1 As ComboBox
    Friend WithEvents cbosleep2 As ComboBox
    Friend WithEvents txtusername As TextBox
    Friend WithEvents txtpassword As TextBox
    Friend WithEvents txtrpassword As TextBox
    Friend WithEvents picuac As PictureBox
    Friend WithEvents butuac As Button
    Friend WithEvents butchangeacttype As Button
    Friend WithEvents butremove As Button
    Friend WithEvents cboacctype As ComboBox
    Friend WithEvents lbltest As Label
    Friend WithEvents lblacctype As Label
    Friend WithEvents cbodrive As ComboBox
    Friend WithEvents lbldrive As Label
    Friend WithEvents popupmenu3 As ContextMenuStrip
    Friend WithEvents OpenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItem1 is typed as a ToolStripSeparator despite its name, so it has no menu
    ''' command of its own.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents mnushare As ToolStripMenuItem
    Friend WithEvents mnuonedrivepaste As ToolStripMenuItem
    Friend WithEvents VersionHistoryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AlwaysKeepOnThisDeviceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FreeUpSpaceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents butnext As Button
    Friend WithEvents rdobitlocker1 As RadioButton
    Friend WithEvents rdobitlocker2 As RadioButton
    Friend WithEvents chkuserpass As CheckBox
    Friend WithEvents butnext1 As Button
    Friend WithEvents lblbitlocker1 As Label
    Friend WithEvents lblbitlocker2 As Label
    Friend WithEvents lblbitlocker3 As Label
    Friend WithEvents popupmenu4 As ContextMenuStrip
    Friend WithEvents OpenToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ExploreToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItem2 is also a ToolStripSeparator, not a clickable item.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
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
    ''' <summary>
    ''' ToolStripMenuItem3 is a separator as well, as is ToolStripMenuItem4 below.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents ScanForHardwareToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents PropertiesToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents popupmenu6 As ContextMenuStrip
    ''' <summary>
    ''' ToolStripMenuItem5 through ToolStripMenuItem9 are real ToolStripMenuItem fields, unlike the
    ''' separators numbered 1 to 4 and 10.
    ''' </summary>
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
    ''' <summary>
    ''' ToolStripMenuItem10 is a separator, like items 1 to 4.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem10 As ToolStripSeparator
    Friend WithEvents CreateShortToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RenameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem4 As ToolStripMenuItem
    ''' <summary>
    ''' Event procedures must use the identifier txtnewvlume exactly as spelled for a Handles clause
    ''' to bind.
    ''' </summary>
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
    ''' <summary>
    ''' panelsceenrsaver is spelled this way in code, and handlers must match it exactly.
    ''' </summary>
    Friend WithEvents panelsceenrsaver As Panel
    Friend WithEvents lblminutes As Label
    Friend WithEvents lblwait As Label
    Friend WithEvents chkscrsaver As CheckBox
    Friend WithEvents paneluninstall As Panel
    Friend WithEvents butuninstall As Button
    Friend WithEvents lbluninstall As Label
    ''' <summary>
    ''' cboautoupdate and txtpasswordhint are declared last, and field order in the class has no
    ''' effect on tab order or layout.
    ''' </summary>
    Friend WithEvents cboautoupdate As ComboBox
    Friend WithEvents txtpasswordhint As TextBox
#End Region

End Class
