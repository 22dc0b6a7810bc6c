<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlabsimulator1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlabsimulator1))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.panelques = New System.Windows.Forms.Panel()
        Me.labelendb = New System.Windows.Forms.Label()
        Me.lbltask2 = New System.Windows.Forms.Label()
        Me.picdragdrop = New System.Windows.Forms.PictureBox()
        Me.labelenda = New System.Windows.Forms.Label()
        Me.lbltask1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.butshowans = New System.Windows.Forms.Button()
        Me.butreset = New System.Windows.Forms.Button()
        Me.butexit = New System.Windows.Forms.Button()
        Me.lblfeedback = New System.Windows.Forms.Label()
        Me.butverify = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.panelimagedragansoption = New System.Windows.Forms.Panel()
        Me.butflashcard = New System.Windows.Forms.Button()
        Me.butnext = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.rot90vertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.rot90horz = New System.Windows.Forms.ToolStripMenuItem()
        Me.rot90verthorz = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.panelques.SuspendLayout()
        CType(Me.picdragdrop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelimagedragansoption.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.panelques, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.panelimagedragansoption, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(748, 683)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'panelques
        '
        Me.panelques.AutoScroll = True
        Me.panelques.BackColor = System.Drawing.SystemColors.Window
        Me.panelques.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelques.Controls.Add(Me.labelendb)
        Me.panelques.Controls.Add(Me.lbltask2)
        Me.panelques.Controls.Add(Me.picdragdrop)
        Me.panelques.Controls.Add(Me.labelenda)
        Me.panelques.Controls.Add(Me.lbltask1)
        Me.panelques.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelques.Location = New System.Drawing.Point(3, 141)
        Me.panelques.Name = "panelques"
        Me.panelques.Size = New System.Drawing.Size(742, 499)
        Me.panelques.TabIndex = 3
        '
        'labelendb
        '
        Me.labelendb.AutoSize = True
        Me.labelendb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelendb.Location = New System.Drawing.Point(675, 66)
        Me.labelendb.Name = "labelendb"
        Me.labelendb.Size = New System.Drawing.Size(44, 16)
        Me.labelendb.TabIndex = 3
        Me.labelendb.Text = "End B"
        '
        'lbltask2
        '
        Me.lbltask2.AutoSize = True
        Me.lbltask2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltask2.Location = New System.Drawing.Point(510, 259)
        Me.lbltask2.Name = "lbltask2"
        Me.lbltask2.Size = New System.Drawing.Size(49, 16)
        Me.lbltask2.TabIndex = 0
        Me.lbltask2.Text = "Label1"
        '
        'picdragdrop
        '
        Me.picdragdrop.Location = New System.Drawing.Point(8, 26)
        Me.picdragdrop.Name = "picdragdrop"
        Me.picdragdrop.Size = New System.Drawing.Size(154, 43)
        Me.picdragdrop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picdragdrop.TabIndex = 2
        Me.picdragdrop.TabStop = False
        '
        'labelenda
        '
        Me.labelenda.AutoSize = True
        Me.labelenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelenda.Location = New System.Drawing.Point(515, 66)
        Me.labelenda.Name = "labelenda"
        Me.labelenda.Size = New System.Drawing.Size(44, 16)
        Me.labelenda.TabIndex = 1
        Me.labelenda.Text = "End A"
        '
        'lbltask1
        '
        Me.lbltask1.AutoSize = True
        Me.lbltask1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltask1.Location = New System.Drawing.Point(510, 26)
        Me.lbltask1.Name = "lbltask1"
        Me.lbltask1.Size = New System.Drawing.Size(49, 16)
        Me.lbltask1.TabIndex = 0
        Me.lbltask1.Text = "Label1"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.6!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.73333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.Controls.Add(Me.butshowans, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.butreset, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.butexit, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblfeedback, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.butverify, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 96)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(742, 39)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'butshowans
        '
        Me.butshowans.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butshowans.BackColor = System.Drawing.SystemColors.Control
        Me.butshowans.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butshowans.Location = New System.Drawing.Point(5, 5)
        Me.butshowans.Name = "butshowans"
        Me.butshowans.Size = New System.Drawing.Size(104, 29)
        Me.butshowans.TabIndex = 0
        Me.butshowans.Text = "Show Answer"
        Me.butshowans.UseVisualStyleBackColor = False
        '
        'butreset
        '
        Me.butreset.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butreset.BackColor = System.Drawing.SystemColors.Control
        Me.butreset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butreset.Location = New System.Drawing.Point(125, 5)
        Me.butreset.Name = "butreset"
        Me.butreset.Size = New System.Drawing.Size(111, 29)
        Me.butreset.TabIndex = 1
        Me.butreset.Text = "Reset"
        Me.butreset.UseVisualStyleBackColor = False
        '
        'butexit
        '
        Me.butexit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butexit.BackColor = System.Drawing.SystemColors.Control
        Me.butexit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butexit.Location = New System.Drawing.Point(623, 5)
        Me.butexit.Name = "butexit"
        Me.butexit.Size = New System.Drawing.Size(111, 29)
        Me.butexit.TabIndex = 5
        Me.butexit.Text = "Exit"
        Me.butexit.UseVisualStyleBackColor = False
        '
        'lblfeedback
        '
        Me.lblfeedback.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblfeedback.AutoSize = True
        Me.lblfeedback.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfeedback.Location = New System.Drawing.Point(495, 13)
        Me.lblfeedback.Name = "lblfeedback"
        Me.lblfeedback.Size = New System.Drawing.Size(80, 13)
        Me.lblfeedback.TabIndex = 9
        Me.lblfeedback.Text = "Send feedback"
        '
        'butverify
        '
        Me.butverify.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butverify.BackColor = System.Drawing.SystemColors.Control
        Me.butverify.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butverify.Location = New System.Drawing.Point(252, 5)
        Me.butverify.Name = "butverify"
        Me.butverify.Size = New System.Drawing.Size(111, 29)
        Me.butverify.TabIndex = 3
        Me.butverify.Text = "Verify"
        Me.butverify.UseVisualStyleBackColor = False
        Me.butverify.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(742, 87)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'panelimagedragansoption
        '
        Me.panelimagedragansoption.BackColor = System.Drawing.SystemColors.Window
        Me.panelimagedragansoption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelimagedragansoption.Controls.Add(Me.butflashcard)
        Me.panelimagedragansoption.Controls.Add(Me.butnext)
        Me.panelimagedragansoption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelimagedragansoption.Location = New System.Drawing.Point(3, 646)
        Me.panelimagedragansoption.Name = "panelimagedragansoption"
        Me.panelimagedragansoption.Size = New System.Drawing.Size(742, 34)
        Me.panelimagedragansoption.TabIndex = 6
        '
        'butflashcard
        '
        Me.butflashcard.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.butflashcard.BackColor = System.Drawing.SystemColors.Control
        Me.butflashcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butflashcard.Location = New System.Drawing.Point(484, 0)
        Me.butflashcard.Name = "butflashcard"
        Me.butflashcard.Size = New System.Drawing.Size(111, 29)
        Me.butflashcard.TabIndex = 3
        Me.butflashcard.Text = "Flash Card"
        Me.butflashcard.UseVisualStyleBackColor = False
        '
        'butnext
        '
        Me.butnext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butnext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butnext.Location = New System.Drawing.Point(602, -1)
        Me.butnext.Name = "butnext"
        Me.butnext.Size = New System.Drawing.Size(131, 29)
        Me.butnext.TabIndex = 4
        Me.butnext.Text = "Click here to verify"
        Me.butnext.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.rot90vertical, Me.rot90horz, Me.rot90verthorz})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(186, 70)
        '
        'rot90vertical
        '
        Me.rot90vertical.Name = "rot90vertical"
        Me.rot90vertical.Size = New System.Drawing.Size(185, 22)
        Me.rot90vertical.Text = "Rotate 90 vertical"
        '
        'rot90horz
        '
        Me.rot90horz.Name = "rot90horz"
        Me.rot90horz.Size = New System.Drawing.Size(185, 22)
        Me.rot90horz.Text = "Rotate 90 horizontal"
        '
        'rot90verthorz
        '
        Me.rot90verthorz.Name = "rot90verthorz"
        Me.rot90verthorz.Size = New System.Drawing.Size(185, 22)
        Me.rot90verthorz.Text = "Rotate 180 horizontal"
        '
        'frmlabsimulator1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 683)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmlabsimulator1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lab Simulator"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.panelques.ResumeLayout(False)
        Me.panelques.PerformLayout()
        CType(Me.picdragdrop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelimagedragansoption.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents butshowans As System.Windows.Forms.Button
    Friend WithEvents butreset As System.Windows.Forms.Button
    Friend WithEvents butexit As System.Windows.Forms.Button
    Friend WithEvents lblfeedback As System.Windows.Forms.Label
    Friend WithEvents butverify As System.Windows.Forms.Button
    Friend WithEvents panelques As System.Windows.Forms.Panel
    Friend WithEvents picdragdrop As System.Windows.Forms.PictureBox
    Friend WithEvents butnext As System.Windows.Forms.Button
    Friend WithEvents panelimagedragansoption As System.Windows.Forms.Panel
    Friend WithEvents butflashcard As System.Windows.Forms.Button
    Friend WithEvents lbltask2 As System.Windows.Forms.Label
    Friend WithEvents lbltask1 As System.Windows.Forms.Label
    Friend WithEvents labelenda As System.Windows.Forms.Label
    Friend WithEvents labelendb As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents rot90vertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rot90horz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rot90verthorz As System.Windows.Forms.ToolStripMenuItem
End Class
