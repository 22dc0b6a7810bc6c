Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlabs
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlabs))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnufile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuresetalllabs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuclearallbookmarks = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuviewbookmarklabs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexit = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadProfilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuselectprofiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuaddlabprof = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnueditlabprof = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucont = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnureg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudiscl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuabout = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.trlabexercise = New System.Windows.Forms.TreeView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.popupmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuresetlabs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuviewlab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuloadlab = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubookmarklab = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.popupmenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufile, Me.LoadProfilesToolStripMenuItem, Me.LabConfigurationToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(785, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnufile
        '
        Me.mnufile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuresetalllabs, Me.mnuclearallbookmarks, Me.mnuviewbookmarklabs, Me.mnuexit})
        Me.mnufile.Name = "mnufile"
        Me.mnufile.Size = New System.Drawing.Size(37, 20)
        Me.mnufile.Text = "File"
        '
        'mnuresetalllabs
        '
        Me.mnuresetalllabs.Name = "mnuresetalllabs"
        Me.mnuresetalllabs.Size = New System.Drawing.Size(219, 22)
        Me.mnuresetalllabs.Text = "Reset all Labs"
        '
        'mnuclearallbookmarks
        '
        Me.mnuclearallbookmarks.Name = "mnuclearallbookmarks"
        Me.mnuclearallbookmarks.Size = New System.Drawing.Size(219, 22)
        Me.mnuclearallbookmarks.Text = "Clear all bookmarks"
        '
        'mnuviewbookmarklabs
        '
        Me.mnuviewbookmarklabs.Name = "mnuviewbookmarklabs"
        Me.mnuviewbookmarklabs.Size = New System.Drawing.Size(219, 22)
        Me.mnuviewbookmarklabs.Text = "View bookmarked labs only"
        '
        'mnuexit
        '
        Me.mnuexit.Name = "mnuexit"
        Me.mnuexit.Size = New System.Drawing.Size(219, 22)
        Me.mnuexit.Text = "Exit"
        '
        'LoadProfilesToolStripMenuItem
        '
        Me.LoadProfilesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuselectprofiles})
        Me.LoadProfilesToolStripMenuItem.Name = "LoadProfilesToolStripMenuItem"
        Me.LoadProfilesToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.LoadProfilesToolStripMenuItem.Text = "Lab Profiles"
        '
        'mnuselectprofiles
        '
        Me.mnuselectprofiles.Name = "mnuselectprofiles"
        Me.mnuselectprofiles.Size = New System.Drawing.Size(147, 22)
        Me.mnuselectprofiles.Text = "Select Profiles"
        '
        'LabConfigurationToolStripMenuItem
        '
        Me.LabConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuaddlabprof, Me.mnueditlabprof})
        Me.LabConfigurationToolStripMenuItem.Name = "LabConfigurationToolStripMenuItem"
        Me.LabConfigurationToolStripMenuItem.Size = New System.Drawing.Size(115, 20)
        Me.LabConfigurationToolStripMenuItem.Text = "Lab Configuration"
        '
        'mnuaddlabprof
        '
        Me.mnuaddlabprof.Name = "mnuaddlabprof"
        Me.mnuaddlabprof.Size = New System.Drawing.Size(196, 22)
        Me.mnuaddlabprof.Text = "Add Lab Profiles"
        '
        'mnueditlabprof
        '
        Me.mnueditlabprof.Name = "mnueditlabprof"
        Me.mnueditlabprof.Size = New System.Drawing.Size(196, 22)
        Me.mnueditlabprof.Text = "Edit/Delete Lab Profiles"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucont, Me.mnureg, Me.mnudiscl, Me.mnuabout})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'mnucont
        '
        Me.mnucont.Name = "mnucont"
        Me.mnucont.Size = New System.Drawing.Size(129, 22)
        Me.mnucont.Text = "Contents"
        '
        'mnureg
        '
        Me.mnureg.Name = "mnureg"
        Me.mnureg.Size = New System.Drawing.Size(129, 22)
        Me.mnureg.Text = "Register"
        '
        'mnudiscl
        '
        Me.mnudiscl.Name = "mnudiscl"
        Me.mnudiscl.Size = New System.Drawing.Size(129, 22)
        Me.mnudiscl.Text = "Disclaimer"
        '
        'mnuabout
        '
        Me.mnuabout.Name = "mnuabout"
        Me.mnuabout.Size = New System.Drawing.Size(129, 22)
        Me.mnuabout.Text = "About"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.71338!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.28662!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(785, 659)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(761, 41)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.trlabexercise)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 81)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(188, 575)
        Me.Panel1.TabIndex = 2
        '
        'trlabexercise
        '
        Me.trlabexercise.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trlabexercise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trlabexercise.Location = New System.Drawing.Point(0, 0)
        Me.trlabexercise.Name = "trlabexercise"
        Me.trlabexercise.Size = New System.Drawing.Size(186, 573)
        Me.trlabexercise.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.trlabexercise, "Click on labs to view or load")
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Window
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(197, 81)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(585, 575)
        Me.Panel2.TabIndex = 3
        '
        'Panel3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel3, 2)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 44)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(779, 31)
        Me.Panel3.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(591, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(179, 15)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Labs bookmarked is in bold text"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label27.Location = New System.Drawing.Point(436, 10)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(130, 15)
        Me.Label27.TabIndex = 9
        Me.Label27.Text = "Labs not yet  attempted"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label29.Location = New System.Drawing.Point(402, 3)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(28, 26)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "--"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label26.Location = New System.Drawing.Point(217, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(179, 15)
        Me.Label26.TabIndex = 7
        Me.Label26.Text = "Lab attempted but not completed"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Orange
        Me.Label30.Location = New System.Drawing.Point(183, 2)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(28, 26)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "--"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label28.Location = New System.Drawing.Point(43, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(134, 15)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "Lab has been completed"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.LightGreen
        Me.Label31.Location = New System.Drawing.Point(9, 1)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(28, 26)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "--"
        '
        'popupmenu
        '
        Me.popupmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuresetlabs, Me.mnuviewlab, Me.mnuloadlab, Me.mnubookmarklab})
        Me.popupmenu.Name = "popupmenu"
        Me.popupmenu.Size = New System.Drawing.Size(232, 92)
        '
        'mnuresetlabs
        '
        Me.mnuresetlabs.Name = "mnuresetlabs"
        Me.mnuresetlabs.Size = New System.Drawing.Size(231, 22)
        Me.mnuresetlabs.Text = "Reset the lab to default values"
        '
        'mnuviewlab
        '
        Me.mnuviewlab.Name = "mnuviewlab"
        Me.mnuviewlab.Size = New System.Drawing.Size(231, 22)
        Me.mnuviewlab.Text = "View Lab"
        '
        'mnuloadlab
        '
        Me.mnuloadlab.Name = "mnuloadlab"
        Me.mnuloadlab.Size = New System.Drawing.Size(231, 22)
        Me.mnuloadlab.Text = "Load Lab"
        '
        'mnubookmarklab
        '
        Me.mnubookmarklab.Name = "mnubookmarklab"
        Me.mnubookmarklab.Size = New System.Drawing.Size(231, 22)
        Me.mnubookmarklab.Text = "Bookmark lab"
        '
        'frmlabs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 683)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(801, 721)
        Me.Name = "frmlabs"
        Me.Text = "Labs"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.popupmenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnufile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuexit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnucont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnureg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudiscl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuabout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents trlabexercise As System.Windows.Forms.TreeView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents mnuresetalllabs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuclearallbookmarks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuviewbookmarklabs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popupmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuresetlabs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuviewlab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuloadlab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnubookmarklab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuaddlabprof As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnueditlabprof As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadProfilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuselectprofiles As System.Windows.Forms.ToolStripMenuItem
End Class
