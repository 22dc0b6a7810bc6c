Imports System.IO
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Management
Imports System.Data.Odbc
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Threading.Thread
Imports System.Drawing.Image
Imports Microsoft.VisualBasic.FileIO.FileSystem
Partial Public Class frmwindows10labs
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmwindows10labs))
        Me.picwupdate = New System.Windows.Forms.PictureBox()
        Me.popupmenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnudisable = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchOnlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.popupmenu2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuenable = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileLocationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchOnlineToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblendisable = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.butapply = New System.Windows.Forms.Button()
        Me.cborefreshrate = New System.Windows.Forms.ComboBox()
        Me.cboscreen1 = New System.Windows.Forms.ComboBox()
        Me.cboscreen2 = New System.Windows.Forms.ComboBox()
        Me.cbosleep1 = New System.Windows.Forms.ComboBox()
        Me.cbosleep2 = New System.Windows.Forms.ComboBox()
        Me.txtusername = New System.Windows.Forms.TextBox()
        Me.txtpassword = New System.Windows.Forms.TextBox()
        Me.txtrpassword = New System.Windows.Forms.TextBox()
        Me.picuac = New System.Windows.Forms.PictureBox()
        Me.butuac = New System.Windows.Forms.Button()
        Me.butchangeacttype = New System.Windows.Forms.Button()
        Me.butremove = New System.Windows.Forms.Button()
        Me.cboacctype = New System.Windows.Forms.ComboBox()
        Me.lbltest = New System.Windows.Forms.Label()
        Me.lblacctype = New System.Windows.Forms.Label()
        Me.cbodrive = New System.Windows.Forms.ComboBox()
        Me.lbldrive = New System.Windows.Forms.Label()
        Me.popupmenu3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnushare = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuonedrivepaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlwaysKeepOnThisDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreeUpSpaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.butnext = New System.Windows.Forms.Button()
        Me.rdobitlocker1 = New System.Windows.Forms.RadioButton()
        Me.rdobitlocker2 = New System.Windows.Forms.RadioButton()
        Me.chkuserpass = New System.Windows.Forms.CheckBox()
        Me.butnext1 = New System.Windows.Forms.Button()
        Me.lblbitlocker1 = New System.Windows.Forms.Label()
        Me.lblbitlocker2 = New System.Windows.Forms.Label()
        Me.lblbitlocker3 = New System.Windows.Forms.Label()
        Me.popupmenu4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExploreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MarkPartitionAsActiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeDriveLetterAndPathsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuformat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtendVolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShrinkVolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMirrorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteVolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.butok = New System.Windows.Forms.Button()
        Me.popupmenu5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuupdatedriver = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UninstallDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ScanForHardwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropertiesToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.popupmenu6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuonedrivecopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreateShortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtnewvlume = New System.Windows.Forms.TextBox()
        Me.lblteam1 = New System.Windows.Forms.Label()
        Me.lblteam2 = New System.Windows.Forms.Label()
        Me.panellocationservice = New System.Windows.Forms.Panel()
        Me.lbllocserv2 = New System.Windows.Forms.Label()
        Me.lbllocserv1 = New System.Windows.Forms.Label()
        Me.piclocserv = New System.Windows.Forms.PictureBox()
        Me.lbllocationservice = New System.Windows.Forms.Label()
        Me.panelscreenlock = New System.Windows.Forms.Panel()
        Me.lblthreshold = New System.Windows.Forms.Label()
        Me.butdown = New System.Windows.Forms.Button()
        Me.butup = New System.Windows.Forms.Button()
        Me.panelsceenrsaver = New System.Windows.Forms.Panel()
        Me.chkscrsaver = New System.Windows.Forms.CheckBox()
        Me.lblminutes = New System.Windows.Forms.Label()
        Me.lblwait = New System.Windows.Forms.Label()
        Me.paneluninstall = New System.Windows.Forms.Panel()
        Me.butuninstall = New System.Windows.Forms.Button()
        Me.lbluninstall = New System.Windows.Forms.Label()
        Me.cboautoupdate = New System.Windows.Forms.ComboBox()
        Me.txtpasswordhint = New System.Windows.Forms.TextBox()
        CType(Me.picwupdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popupmenu1.SuspendLayout()
        Me.popupmenu2.SuspendLayout()
        CType(Me.picuac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popupmenu3.SuspendLayout()
        Me.popupmenu4.SuspendLayout()
        Me.popupmenu5.SuspendLayout()
        Me.popupmenu6.SuspendLayout()
        Me.panellocationservice.SuspendLayout()
        CType(Me.piclocserv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelscreenlock.SuspendLayout()
        Me.panelsceenrsaver.SuspendLayout()
        Me.paneluninstall.SuspendLayout()
        Me.SuspendLayout()
        '
        'picwupdate
        '
        Me.picwupdate.Location = New System.Drawing.Point(-2, 3)
        Me.picwupdate.Name = "picwupdate"
        Me.picwupdate.Size = New System.Drawing.Size(399, 494)
        Me.picwupdate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picwupdate.TabIndex = 0
        Me.picwupdate.TabStop = False
        '
        'popupmenu1
        '
        Me.popupmenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnudisable, Me.OpenFileLocationToolStripMenuItem, Me.SearchOnlineToolStripMenuItem, Me.PropertiesToolStripMenuItem})
        Me.popupmenu1.Name = "ContextMenuStrip1"
        Me.popupmenu1.Size = New System.Drawing.Size(169, 92)
        '
        'mnudisable
        '
        Me.mnudisable.Name = "mnudisable"
        Me.mnudisable.Size = New System.Drawing.Size(168, 22)
        Me.mnudisable.Text = "Disable"
        '
        'OpenFileLocationToolStripMenuItem
        '
        Me.OpenFileLocationToolStripMenuItem.Name = "OpenFileLocationToolStripMenuItem"
        Me.OpenFileLocationToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.OpenFileLocationToolStripMenuItem.Text = "Open file location"
        '
        'SearchOnlineToolStripMenuItem
        '
        Me.SearchOnlineToolStripMenuItem.Name = "SearchOnlineToolStripMenuItem"
        Me.SearchOnlineToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.SearchOnlineToolStripMenuItem.Text = "Search online"
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        Me.PropertiesToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.PropertiesToolStripMenuItem.Text = "Properties"
        '
        'popupmenu2
        '
        Me.popupmenu2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuenable, Me.OpenFileLocationToolStripMenuItem1, Me.SearchOnlineToolStripMenuItem1, Me.PropertiesToolStripMenuItem1})
        Me.popupmenu2.Name = "popupmenu2"
        Me.popupmenu2.Size = New System.Drawing.Size(169, 92)
        '
        'mnuenable
        '
        Me.mnuenable.Name = "mnuenable"
        Me.mnuenable.Size = New System.Drawing.Size(168, 22)
        Me.mnuenable.Text = "Enable"
        '
        'OpenFileLocationToolStripMenuItem1
        '
        Me.OpenFileLocationToolStripMenuItem1.Name = "OpenFileLocationToolStripMenuItem1"
        Me.OpenFileLocationToolStripMenuItem1.Size = New System.Drawing.Size(168, 22)
        Me.OpenFileLocationToolStripMenuItem1.Text = "Open file location"
        '
        'SearchOnlineToolStripMenuItem1
        '
        Me.SearchOnlineToolStripMenuItem1.Name = "SearchOnlineToolStripMenuItem1"
        Me.SearchOnlineToolStripMenuItem1.Size = New System.Drawing.Size(168, 22)
        Me.SearchOnlineToolStripMenuItem1.Text = "Search online"
        '
        'PropertiesToolStripMenuItem1
        '
        Me.PropertiesToolStripMenuItem1.Name = "PropertiesToolStripMenuItem1"
        Me.PropertiesToolStripMenuItem1.Size = New System.Drawing.Size(168, 22)
        Me.PropertiesToolStripMenuItem1.Text = "Properties"
        '
        'lblendisable
        '
        Me.lblendisable.AutoSize = True
        Me.lblendisable.BackColor = System.Drawing.SystemColors.Window
        Me.lblendisable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblendisable.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblendisable.Location = New System.Drawing.Point(274, 258)
        Me.lblendisable.Name = "lblendisable"
        Me.lblendisable.Size = New System.Drawing.Size(42, 15)
        Me.lblendisable.TabIndex = 2
        Me.lblendisable.Text = "Label1"
        '
        'txtsearch
        '
        Me.txtsearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.Location = New System.Drawing.Point(388, 363)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(212, 21)
        Me.txtsearch.TabIndex = 3
        '
        'butapply
        '
        Me.butapply.Location = New System.Drawing.Point(83, 392)
        Me.butapply.Name = "butapply"
        Me.butapply.Size = New System.Drawing.Size(74, 23)
        Me.butapply.TabIndex = 4
        Me.butapply.Text = "Apply"
        Me.butapply.UseVisualStyleBackColor = True
        '
        'cborefreshrate
        '
        Me.cborefreshrate.FormattingEnabled = True
        Me.cborefreshrate.Items.AddRange(New Object() {"25 Hertz, Interlaced", "29 Hertz, Interlaced", "30 Hertz, Interlaced", "50 Hertz", "59 Hertz", "60 Hertz"})
        Me.cborefreshrate.Location = New System.Drawing.Point(331, 140)
        Me.cborefreshrate.Name = "cborefreshrate"
        Me.cborefreshrate.Size = New System.Drawing.Size(322, 21)
        Me.cborefreshrate.TabIndex = 5
        '
        'cboscreen1
        '
        Me.cboscreen1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboscreen1.FormattingEnabled = True
        Me.cboscreen1.Items.AddRange(New Object() {"1 minute", "2 minutes", "3 minutes", "4 minutes", "5 minutes", "10 minutes", "15 minutes", "20 minutes", "25 minutes", "30 minutes"})
        Me.cboscreen1.Location = New System.Drawing.Point(365, 305)
        Me.cboscreen1.Name = "cboscreen1"
        Me.cboscreen1.Size = New System.Drawing.Size(179, 28)
        Me.cboscreen1.TabIndex = 6
        '
        'cboscreen2
        '
        Me.cboscreen2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboscreen2.FormattingEnabled = True
        Me.cboscreen2.Items.AddRange(New Object() {"1 minute", "2 minutes", "3 minutes", "4 minutes", "5 minutes", "10 minutes", "15 minutes", "20 minutes", "25 minutes", "30 minutes"})
        Me.cboscreen2.Location = New System.Drawing.Point(365, 218)
        Me.cboscreen2.Name = "cboscreen2"
        Me.cboscreen2.Size = New System.Drawing.Size(179, 28)
        Me.cboscreen2.TabIndex = 7
        '
        'cbosleep1
        '
        Me.cbosleep1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbosleep1.FormattingEnabled = True
        Me.cbosleep1.Items.AddRange(New Object() {"25 minutes", "30 minutes", "45 minutes", "1 hour", "2 hours", "3 hours", "4 hours", "5 hours"})
        Me.cbosleep1.Location = New System.Drawing.Point(277, 389)
        Me.cbosleep1.Name = "cbosleep1"
        Me.cbosleep1.Size = New System.Drawing.Size(179, 28)
        Me.cbosleep1.TabIndex = 8
        '
        'cbosleep2
        '
        Me.cbosleep2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbosleep2.FormattingEnabled = True
        Me.cbosleep2.Items.AddRange(New Object() {"25 minutes", "30 minutes", "45 minutes", "1 hour", "2 hours", "3 hours", "4 hours", "5 hours"})
        Me.cbosleep2.Location = New System.Drawing.Point(481, 420)
        Me.cbosleep2.Name = "cbosleep2"
        Me.cbosleep2.Size = New System.Drawing.Size(179, 28)
        Me.cbosleep2.TabIndex = 9
        '
        'txtusername
        '
        Me.txtusername.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtusername.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtusername.Location = New System.Drawing.Point(305, 172)
        Me.txtusername.Name = "txtusername"
        Me.txtusername.Size = New System.Drawing.Size(376, 26)
        Me.txtusername.TabIndex = 10
        '
        'txtpassword
        '
        Me.txtpassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpassword.Location = New System.Drawing.Point(365, 273)
        Me.txtpassword.Name = "txtpassword"
        Me.txtpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpassword.Size = New System.Drawing.Size(376, 26)
        Me.txtpassword.TabIndex = 11
        '
        'txtrpassword
        '
        Me.txtrpassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtrpassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrpassword.Location = New System.Drawing.Point(351, 463)
        Me.txtrpassword.Name = "txtrpassword"
        Me.txtrpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtrpassword.Size = New System.Drawing.Size(376, 26)
        Me.txtrpassword.TabIndex = 12
        '
        'picuac
        '
        Me.picuac.BackColor = System.Drawing.SystemColors.Window
        Me.picuac.Location = New System.Drawing.Point(-2, 3)
        Me.picuac.Name = "picuac"
        Me.picuac.Size = New System.Drawing.Size(82, 28)
        Me.picuac.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picuac.TabIndex = 14
        Me.picuac.TabStop = False
        '
        'butuac
        '
        Me.butuac.Location = New System.Drawing.Point(331, 350)
        Me.butuac.Name = "butuac"
        Me.butuac.Size = New System.Drawing.Size(20, 12)
        Me.butuac.TabIndex = 13
        Me.butuac.UseVisualStyleBackColor = True
        '
        'butchangeacttype
        '
        Me.butchangeacttype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butchangeacttype.Location = New System.Drawing.Point(256, 85)
        Me.butchangeacttype.Name = "butchangeacttype"
        Me.butchangeacttype.Size = New System.Drawing.Size(138, 27)
        Me.butchangeacttype.TabIndex = 15
        Me.butchangeacttype.Text = "Change account type"
        Me.butchangeacttype.UseVisualStyleBackColor = True
        '
        'butremove
        '
        Me.butremove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butremove.Location = New System.Drawing.Point(156, 308)
        Me.butremove.Name = "butremove"
        Me.butremove.Size = New System.Drawing.Size(82, 27)
        Me.butremove.TabIndex = 16
        Me.butremove.Text = "Remove"
        Me.butremove.UseVisualStyleBackColor = True
        '
        'cboacctype
        '
        Me.cboacctype.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboacctype.FormattingEnabled = True
        Me.cboacctype.Items.AddRange(New Object() {"Standard User", "Administrator"})
        Me.cboacctype.Location = New System.Drawing.Point(277, 13)
        Me.cboacctype.Name = "cboacctype"
        Me.cboacctype.Size = New System.Drawing.Size(313, 28)
        Me.cboacctype.TabIndex = 17
        '
        'lbltest
        '
        Me.lbltest.AutoSize = True
        Me.lbltest.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltest.Location = New System.Drawing.Point(648, 345)
        Me.lbltest.Name = "lbltest"
        Me.lbltest.Size = New System.Drawing.Size(33, 17)
        Me.lbltest.TabIndex = 18
        Me.lbltest.Text = "Test"
        '
        'lblacctype
        '
        Me.lblacctype.AutoSize = True
        Me.lblacctype.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblacctype.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblacctype.Location = New System.Drawing.Point(633, 389)
        Me.lblacctype.Name = "lblacctype"
        Me.lblacctype.Size = New System.Drawing.Size(94, 19)
        Me.lblacctype.TabIndex = 19
        Me.lblacctype.Text = "Local account"
        '
        'cbodrive
        '
        Me.cbodrive.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbodrive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbodrive.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbodrive.FormattingEnabled = True
        Me.cbodrive.Items.AddRange(New Object() {"New Volume (D:) 89.56 GB free", "New Volume (E:) 90.77 GB free", "New Volume (F:) 190 GB free"})
        Me.cbodrive.Location = New System.Drawing.Point(331, 57)
        Me.cbodrive.Name = "cbodrive"
        Me.cbodrive.Size = New System.Drawing.Size(287, 22)
        Me.cbodrive.TabIndex = 20
        '
        'lbldrive
        '
        Me.lbldrive.AutoSize = True
        Me.lbldrive.BackColor = System.Drawing.SystemColors.Window
        Me.lbldrive.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldrive.Location = New System.Drawing.Point(153, 139)
        Me.lbldrive.Name = "lbldrive"
        Me.lbldrive.Size = New System.Drawing.Size(27, 15)
        Me.lbldrive.TabIndex = 21
        Me.lbldrive.Text = "(D:)"
        '
        'popupmenu3
        '
        Me.popupmenu3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.EditToolStripMenuItem, Me.NewToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ToolStripMenuItem1, Me.mnushare, Me.mnuonedrivepaste, Me.VersionHistoryToolStripMenuItem, Me.AlwaysKeepOnThisDeviceToolStripMenuItem, Me.FreeUpSpaceToolStripMenuItem, Me.NewToolStripMenuItem1, Me.PropertiesToolStripMenuItem5})
        Me.popupmenu3.Name = "popupmenu3"
        Me.popupmenu3.Size = New System.Drawing.Size(187, 252)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.OpenToolStripMenuItem.Text = "View"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.EditToolStripMenuItem.Text = "Sort by"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.NewToolStripMenuItem.Text = "Group by"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.PrintToolStripMenuItem.Text = "Refresh"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(183, 6)
        '
        'mnushare
        '
        Me.mnushare.Name = "mnushare"
        Me.mnushare.Size = New System.Drawing.Size(186, 22)
        Me.mnushare.Text = "Customize this folder"
        '
        'mnuonedrivepaste
        '
        Me.mnuonedrivepaste.Enabled = False
        Me.mnuonedrivepaste.Name = "mnuonedrivepaste"
        Me.mnuonedrivepaste.Size = New System.Drawing.Size(186, 22)
        Me.mnuonedrivepaste.Text = "Paste"
        '
        'VersionHistoryToolStripMenuItem
        '
        Me.VersionHistoryToolStripMenuItem.Name = "VersionHistoryToolStripMenuItem"
        Me.VersionHistoryToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.VersionHistoryToolStripMenuItem.Text = "Paste shortcut"
        '
        'AlwaysKeepOnThisDeviceToolStripMenuItem
        '
        Me.AlwaysKeepOnThisDeviceToolStripMenuItem.Name = "AlwaysKeepOnThisDeviceToolStripMenuItem"
        Me.AlwaysKeepOnThisDeviceToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.AlwaysKeepOnThisDeviceToolStripMenuItem.Text = "Undo Rename"
        '
        'FreeUpSpaceToolStripMenuItem
        '
        Me.FreeUpSpaceToolStripMenuItem.Name = "FreeUpSpaceToolStripMenuItem"
        Me.FreeUpSpaceToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.FreeUpSpaceToolStripMenuItem.Text = "Share with"
        '
        'NewToolStripMenuItem1
        '
        Me.NewToolStripMenuItem1.Name = "NewToolStripMenuItem1"
        Me.NewToolStripMenuItem1.Size = New System.Drawing.Size(186, 22)
        Me.NewToolStripMenuItem1.Text = "New"
        '
        'PropertiesToolStripMenuItem5
        '
        Me.PropertiesToolStripMenuItem5.Name = "PropertiesToolStripMenuItem5"
        Me.PropertiesToolStripMenuItem5.Size = New System.Drawing.Size(186, 22)
        Me.PropertiesToolStripMenuItem5.Text = "Properties"
        '
        'butnext
        '
        Me.butnext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butnext.Location = New System.Drawing.Point(134, 264)
        Me.butnext.Name = "butnext"
        Me.butnext.Size = New System.Drawing.Size(69, 22)
        Me.butnext.TabIndex = 22
        Me.butnext.Text = "Next"
        Me.butnext.UseVisualStyleBackColor = True
        '
        'rdobitlocker1
        '
        Me.rdobitlocker1.AutoSize = True
        Me.rdobitlocker1.Location = New System.Drawing.Point(166, 435)
        Me.rdobitlocker1.Name = "rdobitlocker1"
        Me.rdobitlocker1.Size = New System.Drawing.Size(14, 13)
        Me.rdobitlocker1.TabIndex = 23
        Me.rdobitlocker1.TabStop = True
        Me.rdobitlocker1.UseVisualStyleBackColor = True
        '
        'rdobitlocker2
        '
        Me.rdobitlocker2.AutoSize = True
        Me.rdobitlocker2.Location = New System.Drawing.Point(198, 435)
        Me.rdobitlocker2.Name = "rdobitlocker2"
        Me.rdobitlocker2.Size = New System.Drawing.Size(14, 13)
        Me.rdobitlocker2.TabIndex = 24
        Me.rdobitlocker2.TabStop = True
        Me.rdobitlocker2.UseVisualStyleBackColor = True
        '
        'chkuserpass
        '
        Me.chkuserpass.AutoSize = True
        Me.chkuserpass.Location = New System.Drawing.Point(116, 218)
        Me.chkuserpass.Name = "chkuserpass"
        Me.chkuserpass.Size = New System.Drawing.Size(15, 14)
        Me.chkuserpass.TabIndex = 25
        Me.chkuserpass.UseVisualStyleBackColor = True
        '
        'butnext1
        '
        Me.butnext1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butnext1.Location = New System.Drawing.Point(62, 308)
        Me.butnext1.Name = "butnext1"
        Me.butnext1.Size = New System.Drawing.Size(69, 22)
        Me.butnext1.TabIndex = 26
        Me.butnext1.Text = "Next"
        Me.butnext1.UseVisualStyleBackColor = True
        '
        'lblbitlocker1
        '
        Me.lblbitlocker1.AutoSize = True
        Me.lblbitlocker1.BackColor = System.Drawing.SystemColors.Window
        Me.lblbitlocker1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblbitlocker1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbitlocker1.Location = New System.Drawing.Point(594, 91)
        Me.lblbitlocker1.Name = "lblbitlocker1"
        Me.lblbitlocker1.Size = New System.Drawing.Size(59, 15)
        Me.lblbitlocker1.TabIndex = 27
        Me.lblbitlocker1.Text = "bitlocker1"
        '
        'lblbitlocker2
        '
        Me.lblbitlocker2.AutoSize = True
        Me.lblbitlocker2.BackColor = System.Drawing.SystemColors.Window
        Me.lblbitlocker2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblbitlocker2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbitlocker2.Location = New System.Drawing.Point(659, 91)
        Me.lblbitlocker2.Name = "lblbitlocker2"
        Me.lblbitlocker2.Size = New System.Drawing.Size(59, 15)
        Me.lblbitlocker2.TabIndex = 28
        Me.lblbitlocker2.Text = "bitlocker2"
        '
        'lblbitlocker3
        '
        Me.lblbitlocker3.AutoSize = True
        Me.lblbitlocker3.BackColor = System.Drawing.SystemColors.Window
        Me.lblbitlocker3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblbitlocker3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbitlocker3.Location = New System.Drawing.Point(648, 117)
        Me.lblbitlocker3.Name = "lblbitlocker3"
        Me.lblbitlocker3.Size = New System.Drawing.Size(59, 15)
        Me.lblbitlocker3.TabIndex = 29
        Me.lblbitlocker3.Text = "bitlocker3"
        '
        'popupmenu4
        '
        Me.popupmenu4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem1, Me.ExploreToolStripMenuItem, Me.ToolStripMenuItem2, Me.MarkPartitionAsActiveToolStripMenuItem, Me.ChangeDriveLetterAndPathsToolStripMenuItem, Me.mnuformat, Me.ExtendVolumeToolStripMenuItem, Me.ShrinkVolumeToolStripMenuItem, Me.AddMirrorToolStripMenuItem, Me.DeleteVolumeToolStripMenuItem, Me.PropertiesToolStripMenuItem2})
        Me.popupmenu4.Name = "popupmenu4"
        Me.popupmenu4.Size = New System.Drawing.Size(243, 230)
        '
        'OpenToolStripMenuItem1
        '
        Me.OpenToolStripMenuItem1.Name = "OpenToolStripMenuItem1"
        Me.OpenToolStripMenuItem1.Size = New System.Drawing.Size(242, 22)
        Me.OpenToolStripMenuItem1.Text = "Open"
        '
        'ExploreToolStripMenuItem
        '
        Me.ExploreToolStripMenuItem.Name = "ExploreToolStripMenuItem"
        Me.ExploreToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ExploreToolStripMenuItem.Text = "Explore"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(239, 6)
        '
        'MarkPartitionAsActiveToolStripMenuItem
        '
        Me.MarkPartitionAsActiveToolStripMenuItem.Name = "MarkPartitionAsActiveToolStripMenuItem"
        Me.MarkPartitionAsActiveToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.MarkPartitionAsActiveToolStripMenuItem.Text = "Mark Partition as Active"
        '
        'ChangeDriveLetterAndPathsToolStripMenuItem
        '
        Me.ChangeDriveLetterAndPathsToolStripMenuItem.Name = "ChangeDriveLetterAndPathsToolStripMenuItem"
        Me.ChangeDriveLetterAndPathsToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ChangeDriveLetterAndPathsToolStripMenuItem.Text = "Change Drive Letter and Paths .."
        '
        'mnuformat
        '
        Me.mnuformat.Name = "mnuformat"
        Me.mnuformat.Size = New System.Drawing.Size(242, 22)
        Me.mnuformat.Text = "Format.."
        '
        'ExtendVolumeToolStripMenuItem
        '
        Me.ExtendVolumeToolStripMenuItem.Enabled = False
        Me.ExtendVolumeToolStripMenuItem.Name = "ExtendVolumeToolStripMenuItem"
        Me.ExtendVolumeToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ExtendVolumeToolStripMenuItem.Text = "Extend Volume"
        '
        'ShrinkVolumeToolStripMenuItem
        '
        Me.ShrinkVolumeToolStripMenuItem.Name = "ShrinkVolumeToolStripMenuItem"
        Me.ShrinkVolumeToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ShrinkVolumeToolStripMenuItem.Text = "Shrink Volume"
        '
        'AddMirrorToolStripMenuItem
        '
        Me.AddMirrorToolStripMenuItem.Enabled = False
        Me.AddMirrorToolStripMenuItem.Name = "AddMirrorToolStripMenuItem"
        Me.AddMirrorToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.AddMirrorToolStripMenuItem.Text = "Add Mirror"
        '
        'DeleteVolumeToolStripMenuItem
        '
        Me.DeleteVolumeToolStripMenuItem.Name = "DeleteVolumeToolStripMenuItem"
        Me.DeleteVolumeToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.DeleteVolumeToolStripMenuItem.Text = "Delete Volume.."
        '
        'PropertiesToolStripMenuItem2
        '
        Me.PropertiesToolStripMenuItem2.Name = "PropertiesToolStripMenuItem2"
        Me.PropertiesToolStripMenuItem2.Size = New System.Drawing.Size(242, 22)
        Me.PropertiesToolStripMenuItem2.Text = "Properties"
        '
        'butok
        '
        Me.butok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butok.Location = New System.Drawing.Point(45, 258)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(86, 28)
        Me.butok.TabIndex = 30
        Me.butok.Text = "OK"
        Me.butok.UseVisualStyleBackColor = True
        '
        'popupmenu5
        '
        Me.popupmenu5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuupdatedriver, Me.DisableDeviceToolStripMenuItem, Me.UninstallDeviceToolStripMenuItem, Me.ToolStripMenuItem3, Me.ScanForHardwareToolStripMenuItem, Me.ToolStripMenuItem4, Me.PropertiesToolStripMenuItem3})
        Me.popupmenu5.Name = "popupmenu5"
        Me.popupmenu5.Size = New System.Drawing.Size(220, 126)
        '
        'mnuupdatedriver
        '
        Me.mnuupdatedriver.Name = "mnuupdatedriver"
        Me.mnuupdatedriver.Size = New System.Drawing.Size(219, 22)
        Me.mnuupdatedriver.Text = "Update driver"
        '
        'DisableDeviceToolStripMenuItem
        '
        Me.DisableDeviceToolStripMenuItem.Name = "DisableDeviceToolStripMenuItem"
        Me.DisableDeviceToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.DisableDeviceToolStripMenuItem.Text = "Disable device"
        '
        'UninstallDeviceToolStripMenuItem
        '
        Me.UninstallDeviceToolStripMenuItem.Name = "UninstallDeviceToolStripMenuItem"
        Me.UninstallDeviceToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.UninstallDeviceToolStripMenuItem.Text = "Uninstall device"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(216, 6)
        '
        'ScanForHardwareToolStripMenuItem
        '
        Me.ScanForHardwareToolStripMenuItem.Name = "ScanForHardwareToolStripMenuItem"
        Me.ScanForHardwareToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ScanForHardwareToolStripMenuItem.Text = "Scan for hardware changes "
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(216, 6)
        '
        'PropertiesToolStripMenuItem3
        '
        Me.PropertiesToolStripMenuItem3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PropertiesToolStripMenuItem3.Name = "PropertiesToolStripMenuItem3"
        Me.PropertiesToolStripMenuItem3.Size = New System.Drawing.Size(219, 22)
        Me.PropertiesToolStripMenuItem3.Text = "Properties"
        '
        'popupmenu6
        '
        Me.popupmenu6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripSeparator1, Me.ToolStripMenuItem8, Me.ToolStripSeparator2, Me.ToolStripMenuItem9, Me.CutToolStripMenuItem, Me.mnuonedrivecopy, Me.ToolStripMenuItem10, Me.CreateShortToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.RenameToolStripMenuItem, Me.PropertiesToolStripMenuItem4})
        Me.popupmenu6.Name = "popupmenu5"
        Me.popupmenu6.Size = New System.Drawing.Size(202, 264)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(201, 22)
        Me.ToolStripMenuItem5.Text = "Open"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(201, 22)
        Me.ToolStripMenuItem6.Text = "Open in new window"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(201, 22)
        Me.ToolStripMenuItem7.Text = "Pin to Quick access"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(198, 6)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(201, 22)
        Me.ToolStripMenuItem8.Text = "Give access to               >"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(198, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(201, 22)
        Me.ToolStripMenuItem9.Text = "Send to"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'mnuonedrivecopy
        '
        Me.mnuonedrivecopy.Name = "mnuonedrivecopy"
        Me.mnuonedrivecopy.Size = New System.Drawing.Size(201, 22)
        Me.mnuonedrivecopy.Text = "Copy"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(198, 6)
        '
        'CreateShortToolStripMenuItem
        '
        Me.CreateShortToolStripMenuItem.Name = "CreateShortToolStripMenuItem"
        Me.CreateShortToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.CreateShortToolStripMenuItem.Text = "Create shortcut"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'RenameToolStripMenuItem
        '
        Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
        Me.RenameToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.RenameToolStripMenuItem.Text = "Rename"
        '
        'PropertiesToolStripMenuItem4
        '
        Me.PropertiesToolStripMenuItem4.Name = "PropertiesToolStripMenuItem4"
        Me.PropertiesToolStripMenuItem4.Size = New System.Drawing.Size(201, 22)
        Me.PropertiesToolStripMenuItem4.Text = "Properties"
        '
        'txtnewvlume
        '
        Me.txtnewvlume.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnewvlume.Location = New System.Drawing.Point(46, 59)
        Me.txtnewvlume.Name = "txtnewvlume"
        Me.txtnewvlume.Size = New System.Drawing.Size(166, 21)
        Me.txtnewvlume.TabIndex = 31
        Me.txtnewvlume.Text = "New Volume"
        '
        'lblteam1
        '
        Me.lblteam1.AutoSize = True
        Me.lblteam1.BackColor = System.Drawing.Color.Silver
        Me.lblteam1.Location = New System.Drawing.Point(725, 200)
        Me.lblteam1.Name = "lblteam1"
        Me.lblteam1.Size = New System.Drawing.Size(36, 13)
        Me.lblteam1.TabIndex = 32
        Me.lblteam1.Text = "team1"
        '
        'lblteam2
        '
        Me.lblteam2.AutoSize = True
        Me.lblteam2.BackColor = System.Drawing.SystemColors.Window
        Me.lblteam2.Location = New System.Drawing.Point(722, 229)
        Me.lblteam2.Name = "lblteam2"
        Me.lblteam2.Size = New System.Drawing.Size(36, 13)
        Me.lblteam2.TabIndex = 33
        Me.lblteam2.Text = "team2"
        '
        'panellocationservice
        '
        Me.panellocationservice.BackColor = System.Drawing.SystemColors.Window
        Me.panellocationservice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panellocationservice.Controls.Add(Me.lbllocserv2)
        Me.panellocationservice.Controls.Add(Me.lbllocserv1)
        Me.panellocationservice.Controls.Add(Me.piclocserv)
        Me.panellocationservice.Location = New System.Drawing.Point(73, 454)
        Me.panellocationservice.Name = "panellocationservice"
        Me.panellocationservice.Size = New System.Drawing.Size(217, 87)
        Me.panellocationservice.TabIndex = 34
        '
        'lbllocserv2
        '
        Me.lbllocserv2.AutoSize = True
        Me.lbllocserv2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllocserv2.Location = New System.Drawing.Point(77, 49)
        Me.lbllocserv2.Name = "lbllocserv2"
        Me.lbllocserv2.Size = New System.Drawing.Size(28, 16)
        Me.lbllocserv2.TabIndex = 2
        Me.lbllocserv2.Text = "ON"
        '
        'lbllocserv1
        '
        Me.lbllocserv1.AutoSize = True
        Me.lbllocserv1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllocserv1.Location = New System.Drawing.Point(19, 16)
        Me.lbllocserv1.Name = "lbllocserv1"
        Me.lbllocserv1.Size = New System.Drawing.Size(191, 16)
        Me.lbllocserv1.TabIndex = 1
        Me.lbllocserv1.Text = "Location access for this device"
        '
        'piclocserv
        '
        Me.piclocserv.Image = CType(resources.GetObject("piclocserv.Image"), System.Drawing.Image)
        Me.piclocserv.Location = New System.Drawing.Point(22, 43)
        Me.piclocserv.Name = "piclocserv"
        Me.piclocserv.Size = New System.Drawing.Size(51, 29)
        Me.piclocserv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.piclocserv.TabIndex = 0
        Me.piclocserv.TabStop = False
        '
        'lbllocationservice
        '
        Me.lbllocationservice.AutoSize = True
        Me.lbllocationservice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllocationservice.Location = New System.Drawing.Point(31, 426)
        Me.lbllocationservice.Name = "lbllocationservice"
        Me.lbllocationservice.Size = New System.Drawing.Size(49, 16)
        Me.lbllocationservice.TabIndex = 35
        Me.lbllocationservice.Text = "Label1"
        '
        'panelscreenlock
        '
        Me.panelscreenlock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelscreenlock.Controls.Add(Me.lblthreshold)
        Me.panelscreenlock.Controls.Add(Me.butdown)
        Me.panelscreenlock.Controls.Add(Me.butup)
        Me.panelscreenlock.Location = New System.Drawing.Point(54, 12)
        Me.panelscreenlock.Name = "panelscreenlock"
        Me.panelscreenlock.Size = New System.Drawing.Size(50, 25)
        Me.panelscreenlock.TabIndex = 36
        '
        'lblthreshold
        '
        Me.lblthreshold.AutoSize = True
        Me.lblthreshold.Location = New System.Drawing.Point(5, 4)
        Me.lblthreshold.Name = "lblthreshold"
        Me.lblthreshold.Size = New System.Drawing.Size(13, 13)
        Me.lblthreshold.TabIndex = 4
        Me.lblthreshold.Text = "1"
        '
        'butdown
        '
        Me.butdown.BackgroundImage = CType(resources.GetObject("butdown.BackgroundImage"), System.Drawing.Image)
        Me.butdown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.butdown.FlatAppearance.BorderSize = 0
        Me.butdown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butdown.Location = New System.Drawing.Point(32, 11)
        Me.butdown.Name = "butdown"
        Me.butdown.Size = New System.Drawing.Size(15, 12)
        Me.butdown.TabIndex = 4
        Me.butdown.UseVisualStyleBackColor = True
        '
        'butup
        '
        Me.butup.BackgroundImage = CType(resources.GetObject("butup.BackgroundImage"), System.Drawing.Image)
        Me.butup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.butup.FlatAppearance.BorderSize = 0
        Me.butup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butup.Location = New System.Drawing.Point(31, -1)
        Me.butup.Name = "butup"
        Me.butup.Size = New System.Drawing.Size(19, 13)
        Me.butup.TabIndex = 4
        Me.butup.UseVisualStyleBackColor = True
        '
        'panelsceenrsaver
        '
        Me.panelsceenrsaver.Controls.Add(Me.chkscrsaver)
        Me.panelsceenrsaver.Controls.Add(Me.lblminutes)
        Me.panelsceenrsaver.Controls.Add(Me.lblwait)
        Me.panelsceenrsaver.Controls.Add(Me.panelscreenlock)
        Me.panelsceenrsaver.Location = New System.Drawing.Point(356, 504)
        Me.panelsceenrsaver.Name = "panelsceenrsaver"
        Me.panelsceenrsaver.Size = New System.Drawing.Size(391, 48)
        Me.panelsceenrsaver.TabIndex = 37
        '
        'chkscrsaver
        '
        Me.chkscrsaver.AutoSize = True
        Me.chkscrsaver.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkscrsaver.Location = New System.Drawing.Point(176, 19)
        Me.chkscrsaver.Name = "chkscrsaver"
        Me.chkscrsaver.Size = New System.Drawing.Size(208, 19)
        Me.chkscrsaver.TabIndex = 38
        Me.chkscrsaver.Text = "On resume, display log on screen"
        Me.chkscrsaver.UseVisualStyleBackColor = True
        '
        'lblminutes
        '
        Me.lblminutes.AutoSize = True
        Me.lblminutes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblminutes.Location = New System.Drawing.Point(111, 17)
        Me.lblminutes.Name = "lblminutes"
        Me.lblminutes.Size = New System.Drawing.Size(54, 16)
        Me.lblminutes.TabIndex = 37
        Me.lblminutes.Text = "minutes"
        '
        'lblwait
        '
        Me.lblwait.AutoSize = True
        Me.lblwait.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwait.Location = New System.Drawing.Point(10, 17)
        Me.lblwait.Name = "lblwait"
        Me.lblwait.Size = New System.Drawing.Size(38, 16)
        Me.lblwait.TabIndex = 36
        Me.lblwait.Text = "Wait:"
        '
        'paneluninstall
        '
        Me.paneluninstall.BackColor = System.Drawing.SystemColors.ControlLight
        Me.paneluninstall.Controls.Add(Me.butuninstall)
        Me.paneluninstall.Controls.Add(Me.lbluninstall)
        Me.paneluninstall.Location = New System.Drawing.Point(96, 164)
        Me.paneluninstall.Name = "paneluninstall"
        Me.paneluninstall.Size = New System.Drawing.Size(277, 94)
        Me.paneluninstall.TabIndex = 38
        '
        'butuninstall
        '
        Me.butuninstall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butuninstall.Location = New System.Drawing.Point(181, 50)
        Me.butuninstall.Name = "butuninstall"
        Me.butuninstall.Size = New System.Drawing.Size(82, 27)
        Me.butuninstall.TabIndex = 17
        Me.butuninstall.Text = "Uninstall"
        Me.butuninstall.UseVisualStyleBackColor = True
        '
        'lbluninstall
        '
        Me.lbluninstall.AutoSize = True
        Me.lbluninstall.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbluninstall.Location = New System.Drawing.Point(19, 15)
        Me.lbluninstall.Name = "lbluninstall"
        Me.lbluninstall.Size = New System.Drawing.Size(209, 32)
        Me.lbluninstall.TabIndex = 2
        Me.lbluninstall.Text = "This app and its reated info will be" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "uninstalled"
        '
        'cboautoupdate
        '
        Me.cboautoupdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboautoupdate.FormattingEnabled = True
        Me.cboautoupdate.Items.AddRange(New Object() {"Manual", "Automatic (Delayed start)", "Automatic", "Disabled"})
        Me.cboautoupdate.Location = New System.Drawing.Point(583, 241)
        Me.cboautoupdate.Name = "cboautoupdate"
        Me.cboautoupdate.Size = New System.Drawing.Size(209, 24)
        Me.cboautoupdate.TabIndex = 39
        '
        'txtpasswordhint
        '
        Me.txtpasswordhint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpasswordhint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpasswordhint.Location = New System.Drawing.Point(220, 249)
        Me.txtpasswordhint.Name = "txtpasswordhint"
        Me.txtpasswordhint.Size = New System.Drawing.Size(376, 26)
        Me.txtpasswordhint.TabIndex = 42
        '
        'frmwindows10labs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(817, 525)
        Me.Controls.Add(Me.txtpasswordhint)
        Me.Controls.Add(Me.cboautoupdate)
        Me.Controls.Add(Me.paneluninstall)
        Me.Controls.Add(Me.panelsceenrsaver)
        Me.Controls.Add(Me.lbllocationservice)
        Me.Controls.Add(Me.panellocationservice)
        Me.Controls.Add(Me.lblteam2)
        Me.Controls.Add(Me.lblteam1)
        Me.Controls.Add(Me.txtnewvlume)
        Me.Controls.Add(Me.butok)
        Me.Controls.Add(Me.lblbitlocker3)
        Me.Controls.Add(Me.lblbitlocker2)
        Me.Controls.Add(Me.lblbitlocker1)
        Me.Controls.Add(Me.butnext1)
        Me.Controls.Add(Me.chkuserpass)
        Me.Controls.Add(Me.rdobitlocker2)
        Me.Controls.Add(Me.rdobitlocker1)
        Me.Controls.Add(Me.butnext)
        Me.Controls.Add(Me.lbldrive)
        Me.Controls.Add(Me.cbodrive)
        Me.Controls.Add(Me.lblacctype)
        Me.Controls.Add(Me.lbltest)
        Me.Controls.Add(Me.cboacctype)
        Me.Controls.Add(Me.butremove)
        Me.Controls.Add(Me.butchangeacttype)
        Me.Controls.Add(Me.picuac)
        Me.Controls.Add(Me.butuac)
        Me.Controls.Add(Me.txtrpassword)
        Me.Controls.Add(Me.txtpassword)
        Me.Controls.Add(Me.txtusername)
        Me.Controls.Add(Me.cbosleep2)
        Me.Controls.Add(Me.cbosleep1)
        Me.Controls.Add(Me.cboscreen2)
        Me.Controls.Add(Me.cboscreen1)
        Me.Controls.Add(Me.cborefreshrate)
        Me.Controls.Add(Me.butapply)
        Me.Controls.Add(Me.txtsearch)
        Me.Controls.Add(Me.lblendisable)
        Me.Controls.Add(Me.picwupdate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmwindows10labs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Windows 10 Labs"
        CType(Me.picwupdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popupmenu1.ResumeLayout(False)
        Me.popupmenu2.ResumeLayout(False)
        CType(Me.picuac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popupmenu3.ResumeLayout(False)
        Me.popupmenu4.ResumeLayout(False)
        Me.popupmenu5.ResumeLayout(False)
        Me.popupmenu6.ResumeLayout(False)
        Me.panellocationservice.ResumeLayout(False)
        Me.panellocationservice.PerformLayout()
        CType(Me.piclocserv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelscreenlock.ResumeLayout(False)
        Me.panelscreenlock.PerformLayout()
        Me.panelsceenrsaver.ResumeLayout(False)
        Me.panelsceenrsaver.PerformLayout()
        Me.paneluninstall.ResumeLayout(False)
        Me.paneluninstall.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
