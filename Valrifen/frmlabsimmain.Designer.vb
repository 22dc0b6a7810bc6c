<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlabsimmain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlabsimmain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnusimulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnulabexercises = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubackuplabs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnurestorelabs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuhelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucont = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnureg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudisclaimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucheckforupdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuabout = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.butexit = New System.Windows.Forms.Button()
        Me.butlabmanual = New System.Windows.Forms.Button()
        Me.panellbl = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RoundButton1 = New Valrifen.RoundButton()
        Me.lbllabsim = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.lbltime = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lblcopyright = New System.Windows.Forms.Label()
        Me.lblvers = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panellbl.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnusimulator, Me.mnuhelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(705, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnusimulator
        '
        Me.mnusimulator.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnulabexercises, Me.mnubackuplabs, Me.mnurestorelabs, Me.mnuexit})
        Me.mnusimulator.Name = "mnusimulator"
        Me.mnusimulator.Size = New System.Drawing.Size(70, 20)
        Me.mnusimulator.Text = "Simulator"
        '
        'mnulabexercises
        '
        Me.mnulabexercises.Name = "mnulabexercises"
        Me.mnulabexercises.Size = New System.Drawing.Size(207, 22)
        Me.mnulabexercises.Text = "Lab Exercises"
        '
        'mnubackuplabs
        '
        Me.mnubackuplabs.Name = "mnubackuplabs"
        Me.mnubackuplabs.Size = New System.Drawing.Size(207, 22)
        Me.mnubackuplabs.Text = "Backup Labconfiguration"
        '
        'mnurestorelabs
        '
        Me.mnurestorelabs.Name = "mnurestorelabs"
        Me.mnurestorelabs.Size = New System.Drawing.Size(207, 22)
        Me.mnurestorelabs.Text = "Restore Labconfiguration"
        '
        'mnuexit
        '
        Me.mnuexit.Name = "mnuexit"
        Me.mnuexit.Size = New System.Drawing.Size(207, 22)
        Me.mnuexit.Text = "Exit"
        '
        'mnuhelp
        '
        Me.mnuhelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucont, Me.mnureg, Me.mnudisclaimer, Me.mnucheckforupdates, Me.mnuabout})
        Me.mnuhelp.Name = "mnuhelp"
        Me.mnuhelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuhelp.Text = "Help"
        '
        'mnucont
        '
        Me.mnucont.Name = "mnucont"
        Me.mnucont.Size = New System.Drawing.Size(171, 22)
        Me.mnucont.Text = "Contents"
        '
        'mnureg
        '
        Me.mnureg.Name = "mnureg"
        Me.mnureg.Size = New System.Drawing.Size(171, 22)
        Me.mnureg.Text = "Register"
        '
        'mnudisclaimer
        '
        Me.mnudisclaimer.Name = "mnudisclaimer"
        Me.mnudisclaimer.Size = New System.Drawing.Size(171, 22)
        Me.mnudisclaimer.Text = "Disclaimer"
        '
        'mnucheckforupdates
        '
        Me.mnucheckforupdates.Name = "mnucheckforupdates"
        Me.mnucheckforupdates.Size = New System.Drawing.Size(171, 22)
        Me.mnucheckforupdates.Text = "Check for Updates"
        '
        'mnuabout
        '
        Me.mnuabout.Name = "mnuabout"
        Me.mnuabout.Size = New System.Drawing.Size(171, 22)
        Me.mnuabout.Text = "About"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(2, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(696, 90)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'butexit
        '
        Me.butexit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butexit.BackColor = System.Drawing.SystemColors.Control
        Me.butexit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butexit.Location = New System.Drawing.Point(569, 178)
        Me.butexit.Name = "butexit"
        Me.butexit.Size = New System.Drawing.Size(111, 29)
        Me.butexit.TabIndex = 3
        Me.butexit.Text = "Exit"
        Me.butexit.UseVisualStyleBackColor = False
        '
        'butlabmanual
        '
        Me.butlabmanual.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butlabmanual.BackColor = System.Drawing.SystemColors.Control
        Me.butlabmanual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butlabmanual.Location = New System.Drawing.Point(452, 178)
        Me.butlabmanual.Name = "butlabmanual"
        Me.butlabmanual.Size = New System.Drawing.Size(111, 29)
        Me.butlabmanual.TabIndex = 2
        Me.butlabmanual.Text = "Start Labsim"
        Me.butlabmanual.UseVisualStyleBackColor = False
        '
        'panellbl
        '
        Me.panellbl.BackColor = System.Drawing.SystemColors.Window
        Me.panellbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panellbl.Controls.Add(Me.Label1)
        Me.panellbl.Controls.Add(Me.RoundButton1)
        Me.panellbl.Controls.Add(Me.lbllabsim)
        Me.panellbl.Controls.Add(Me.butlabmanual)
        Me.panellbl.Controls.Add(Me.butexit)
        Me.panellbl.Location = New System.Drawing.Point(4, 150)
        Me.panellbl.Name = "panellbl"
        Me.panellbl.Size = New System.Drawing.Size(694, 217)
        Me.panellbl.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(36, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(287, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Sim-Ex™ Lab Simulator for A+ ® Features"
        '
        'RoundButton1
        '
        Me.RoundButton1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.RoundButton1.FlatAppearance.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.RoundButton1.FlatAppearance.BorderSize = 0
        Me.RoundButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RoundButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RoundButton1.Location = New System.Drawing.Point(578, 22)
        Me.RoundButton1.Name = "RoundButton1"
        Me.RoundButton1.Size = New System.Drawing.Size(51, 51)
        Me.RoundButton1.TabIndex = 6
        Me.RoundButton1.Text = "Start Labsim"
        Me.RoundButton1.UseVisualStyleBackColor = False
        Me.RoundButton1.Visible = False
        '
        'lbllabsim
        '
        Me.lbllabsim.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbllabsim.AutoSize = True
        Me.lbllabsim.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllabsim.Location = New System.Drawing.Point(28, 42)
        Me.lbllabsim.Name = "lbllabsim"
        Me.lbllabsim.Size = New System.Drawing.Size(469, 126)
        Me.lbllabsim.TabIndex = 4
        Me.lbllabsim.Text = resources.GetString("lbllabsim.Text")
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Window
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lbldate)
        Me.Panel3.Controls.Add(Me.lbltime)
        Me.Panel3.Location = New System.Drawing.Point(3, 115)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(695, 28)
        Me.Panel3.TabIndex = 4
        '
        'lbldate
        '
        Me.lbldate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbldate.AutoSize = True
        Me.lbldate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldate.Location = New System.Drawing.Point(369, 5)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(36, 18)
        Me.lbldate.TabIndex = 1
        Me.lbldate.Text = "date"
        '
        'lbltime
        '
        Me.lbltime.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbltime.AutoSize = True
        Me.lbltime.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltime.Location = New System.Drawing.Point(576, 5)
        Me.lbltime.Name = "lbltime"
        Me.lbltime.Size = New System.Drawing.Size(36, 18)
        Me.lbltime.TabIndex = 0
        Me.lbltime.Text = "time"
        '
        'Timer1
        '
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.lblcopyright)
        Me.Panel1.Controls.Add(Me.lblvers)
        Me.Panel1.Location = New System.Drawing.Point(4, 373)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(694, 105)
        Me.Panel1.TabIndex = 6
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(7, 49)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(673, 43)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'lblcopyright
        '
        Me.lblcopyright.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblcopyright.AutoSize = True
        Me.lblcopyright.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcopyright.Location = New System.Drawing.Point(346, 13)
        Me.lblcopyright.Name = "lblcopyright"
        Me.lblcopyright.Size = New System.Drawing.Size(334, 15)
        Me.lblcopyright.TabIndex = 7
        Me.lblcopyright.Text = "Copyright © 2023 QuadeRen.com. All rights reserved"
        '
        'lblvers
        '
        Me.lblvers.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblvers.AutoSize = True
        Me.lblvers.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvers.Location = New System.Drawing.Point(12, 13)
        Me.lblvers.Name = "lblvers"
        Me.lblvers.Size = New System.Drawing.Size(79, 15)
        Me.lblvers.TabIndex = 6
        Me.lblvers.Text = "Version 4.1.0"
        '
        'frmlabsimmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(705, 489)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.panellbl)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmlabsimmain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lab Simulator"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panellbl.ResumeLayout(False)
        Me.panellbl.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnusimulator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuexit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuhelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudisclaimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnucont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnureg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuabout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents butexit As System.Windows.Forms.Button
    Friend WithEvents butlabmanual As System.Windows.Forms.Button
    Friend WithEvents mnulabexercises As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panellbl As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lbltime As System.Windows.Forms.Label
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lbllabsim As System.Windows.Forms.Label
    Friend WithEvents RoundButton1 As RoundButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mnucheckforupdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnubackuplabs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnurestorelabs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lblcopyright As System.Windows.Forms.Label
    Friend WithEvents lblvers As System.Windows.Forms.Label
End Class
