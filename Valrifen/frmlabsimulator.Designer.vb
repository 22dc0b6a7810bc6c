Partial Public Class frmlabsimulator

    ''' <summary>
    ''' The lab window's controls, laid out as its code expects: TableLayoutPanel1 rows 0 banner,
    ''' 1 button bar, 2 panelques (question), 3 panelimagedragansoption (DTI answer options);
    ''' column 1 (panelimgoptions) is collapsed by the layout routines.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlabsimulator))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.butshowans = New System.Windows.Forms.Button()
        Me.butreset = New System.Windows.Forms.Button()
        Me.butverify = New System.Windows.Forms.Button()
        Me.butnext = New System.Windows.Forms.Button()
        Me.butflashcard = New System.Windows.Forms.Button()
        Me.butlabmanual = New System.Windows.Forms.Button()
        Me.lblfeedback = New System.Windows.Forms.Label()
        Me.butexit = New System.Windows.Forms.Button()
        Me.panelques = New System.Windows.Forms.Panel()
        Me.picdragdrop = New System.Windows.Forms.PictureBox()
        Me.picdragdropcorans = New System.Windows.Forms.PictureBox()
        Me.picdragdropcorans1 = New System.Windows.Forms.PictureBox()
        Me.pichsclk = New System.Windows.Forms.PictureBox()
        Me.panelimgcoord = New System.Windows.Forms.Panel()
        Me.panelimagedragansoption = New System.Windows.Forms.Panel()
        Me.panelimgoptions = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GCursorLabel = New gCursorLib.gCursor()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.rot90vertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.rot90horz = New System.Windows.Forms.ToolStripMenuItem()
        Me.rot90verthorz = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.panelques.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel1.SetColumnSpan(Me.PictureBox1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.panelques, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.panelimgoptions, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.panelimagedragansoption, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 99.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 1.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(748, 683)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TableLayoutPanel2 (the button bar)
        '
        Me.TableLayoutPanel2.ColumnCount = 8
        For Each sngwidth As Single In New Single() {12.0!, 12.0!, 12.0!, 16.0!, 12.0!, 12.0!, 12.0!, 12.0!}
            Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, sngwidth))
        Next
        Me.TableLayoutPanel2.Controls.Add(Me.butshowans, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.butreset, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.butverify, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.butnext, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.butflashcard, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.butlabmanual, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblfeedback, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.butexit, 7, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 96)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(742, 39)
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.TabIndex = 1
        setthe_barbutton(Me.butshowans, "butshowans", "Show Answer", 0)
        setthe_barbutton(Me.butreset, "butreset", "Reset", 1)
        setthe_barbutton(Me.butverify, "butverify", "Verify", 2)
        setthe_barbutton(Me.butnext, "butnext", "Click here to verify", 3)
        setthe_barbutton(Me.butflashcard, "butflashcard", "Flash Card", 4)
        setthe_barbutton(Me.butlabmanual, "butlabmanual", "Lab Manual", 5)
        setthe_barbutton(Me.butexit, "butexit", "Exit", 7)
        ' The show-answer state is read from this colour.
        Me.butshowans.BackColor = System.Drawing.SystemColors.Control
        Me.butnext.Size = New System.Drawing.Size(116, 29)
        Me.butnext.Visible = False
        Me.butflashcard.Visible = False
        '
        'lblfeedback
        '
        Me.lblfeedback.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblfeedback.AutoSize = True
        Me.lblfeedback.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblfeedback.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfeedback.Name = "lblfeedback"
        Me.lblfeedback.TabIndex = 6
        Me.lblfeedback.Text = "Send feedback"
        '
        'panelques
        '
        Me.panelques.AutoScroll = True
        Me.panelques.BackColor = System.Drawing.SystemColors.Window
        Me.panelques.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelques.Controls.Add(Me.panelimgcoord)
        Me.panelques.Controls.Add(Me.pichsclk)
        Me.panelques.Controls.Add(Me.picdragdropcorans1)
        Me.panelques.Controls.Add(Me.picdragdropcorans)
        Me.panelques.Controls.Add(Me.picdragdrop)
        Me.panelques.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelques.Location = New System.Drawing.Point(3, 141)
        Me.panelques.Name = "panelques"
        Me.panelques.Size = New System.Drawing.Size(742, 532)
        Me.panelques.TabIndex = 2
        Me.panelques.Visible = False
        '
        'picdragdrop (the exhibit)
        '
        Me.picdragdrop.Location = New System.Drawing.Point(23, 60)
        Me.picdragdrop.Name = "picdragdrop"
        Me.picdragdrop.Size = New System.Drawing.Size(154, 43)
        Me.picdragdrop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picdragdrop.TabStop = False
        Me.picdragdrop.Visible = False
        '
        'picdragdropcorans (copy of the exhibit with the correct answers, verify mode)
        '
        Me.picdragdropcorans.Location = New System.Drawing.Point(23, 300)
        Me.picdragdropcorans.Name = "picdragdropcorans"
        Me.picdragdropcorans.Size = New System.Drawing.Size(16, 16)
        Me.picdragdropcorans.TabStop = False
        Me.picdragdropcorans.Visible = False
        '
        'picdragdropcorans1 (the correct hotspot rectangle)
        '
        Me.picdragdropcorans1.BackColor = System.Drawing.Color.Transparent
        Me.picdragdropcorans1.Location = New System.Drawing.Point(0, 0)
        Me.picdragdropcorans1.Name = "picdragdropcorans1"
        Me.picdragdropcorans1.Size = New System.Drawing.Size(16, 16)
        Me.picdragdropcorans1.TabStop = False
        Me.picdragdropcorans1.Visible = False
        '
        'pichsclk (the hotspot click marker)
        '
        Me.pichsclk.BackColor = System.Drawing.Color.Transparent
        Me.pichsclk.Location = New System.Drawing.Point(0, 0)
        Me.pichsclk.Name = "pichsclk"
        Me.pichsclk.Size = New System.Drawing.Size(16, 16)
        Me.pichsclk.TabStop = False
        Me.pichsclk.Visible = False
        '
        'panelimgcoord (the answer area of image match labs)
        '
        Me.panelimgcoord.AllowDrop = True
        Me.panelimgcoord.BackColor = System.Drawing.Color.AliceBlue
        Me.panelimgcoord.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelimgcoord.Location = New System.Drawing.Point(47, 38)
        Me.panelimgcoord.Name = "panelimgcoord"
        Me.panelimgcoord.Size = New System.Drawing.Size(303, 132)
        Me.panelimgcoord.Visible = False
        '
        'panelimagedragansoption (DTI answer options)
        '
        Me.panelimagedragansoption.AutoScroll = True
        Me.panelimagedragansoption.BackColor = System.Drawing.SystemColors.Window
        Me.panelimagedragansoption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelimagedragansoption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelimagedragansoption.Name = "panelimagedragansoption"
        Me.panelimagedragansoption.TabIndex = 3
        Me.panelimagedragansoption.Visible = False
        '
        'panelimgoptions (holds option pictures taken off the question)
        '
        Me.panelimgoptions.AutoScroll = True
        Me.panelimgoptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelimgoptions.Name = "panelimgoptions"
        Me.panelimgoptions.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Visible = False
        '
        'ContextMenuStrip1 (rotates an option picture)
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.rot90vertical, Me.rot90horz, Me.rot90verthorz})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.rot90vertical.Name = "rot90vertical"
        Me.rot90vertical.Text = "Rotate 90 vertical"
        Me.rot90horz.Name = "rot90horz"
        Me.rot90horz.Text = "Rotate 90 horizontal"
        Me.rot90verthorz.Name = "rot90verthorz"
        Me.rot90verthorz.Text = "Rotate 180 horizontal"
        '
        'frmlabsimulator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 683)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmlabsimulator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lab Simulator"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.panelques.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>One button of the button bar, as frmlabsimulator1's designer sets them.</summary>
    Private Sub setthe_barbutton(ByVal but As Button, ByVal strname As String, ByVal strtext As String, ByVal intind As Integer)
        but.Anchor = System.Windows.Forms.AnchorStyles.None
        but.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        but.Name = strname
        but.Size = New System.Drawing.Size(88, 29)
        but.TabIndex = intind
        but.Text = strtext
        but.UseVisualStyleBackColor = False
    End Sub
End Class
