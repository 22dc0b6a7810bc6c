<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmobiledevicelab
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
        Me.picmobdev = New System.Windows.Forms.PictureBox()
        Me.txtwifipass = New System.Windows.Forms.TextBox()
        Me.butconnect = New System.Windows.Forms.Button()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.txtemailadd = New System.Windows.Forms.TextBox()
        Me.txtpasswd = New System.Windows.Forms.TextBox()
        Me.butback = New System.Windows.Forms.Button()
        Me.buthome = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lbltime = New System.Windows.Forms.Label()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.lblusername = New System.Windows.Forms.Label()
        Me.lblemail = New System.Windows.Forms.Label()
        Me.lblpassword = New System.Windows.Forms.TextBox()
        Me.chkshowpass = New System.Windows.Forms.CheckBox()
        Me.lbldefsettings = New System.Windows.Forms.Label()
        Me.popupmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnupop3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuimap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexchange = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtusername = New System.Windows.Forms.TextBox()
        CType(Me.picmobdev, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popupmenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'picmobdev
        '
        Me.picmobdev.Location = New System.Drawing.Point(1, 5)
        Me.picmobdev.Name = "picmobdev"
        Me.picmobdev.Size = New System.Drawing.Size(305, 511)
        Me.picmobdev.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picmobdev.TabIndex = 0
        Me.picmobdev.TabStop = False
        '
        'txtwifipass
        '
        Me.txtwifipass.BackColor = System.Drawing.SystemColors.Window
        Me.txtwifipass.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtwifipass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwifipass.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.txtwifipass.Location = New System.Drawing.Point(436, 130)
        Me.txtwifipass.Multiline = True
        Me.txtwifipass.Name = "txtwifipass"
        Me.txtwifipass.Size = New System.Drawing.Size(164, 24)
        Me.txtwifipass.TabIndex = 1
        Me.txtwifipass.Text = "Password"
        '
        'butconnect
        '
        Me.butconnect.BackColor = System.Drawing.SystemColors.Control
        Me.butconnect.FlatAppearance.BorderSize = 0
        Me.butconnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butconnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butconnect.Location = New System.Drawing.Point(436, 331)
        Me.butconnect.Name = "butconnect"
        Me.butconnect.Size = New System.Drawing.Size(126, 33)
        Me.butconnect.TabIndex = 2
        Me.butconnect.Text = "Connect"
        Me.butconnect.UseVisualStyleBackColor = False
        '
        'butcancel
        '
        Me.butcancel.BackColor = System.Drawing.SystemColors.Control
        Me.butcancel.FlatAppearance.BorderSize = 0
        Me.butcancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butcancel.Location = New System.Drawing.Point(362, 207)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(129, 38)
        Me.butcancel.TabIndex = 3
        Me.butcancel.Text = "Cancel"
        Me.butcancel.UseVisualStyleBackColor = False
        '
        'txtemailadd
        '
        Me.txtemailadd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtemailadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtemailadd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtemailadd.Location = New System.Drawing.Point(412, 24)
        Me.txtemailadd.Multiline = True
        Me.txtemailadd.Name = "txtemailadd"
        Me.txtemailadd.Size = New System.Drawing.Size(168, 26)
        Me.txtemailadd.TabIndex = 4
        '
        'txtpasswd
        '
        Me.txtpasswd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtpasswd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpasswd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtpasswd.Location = New System.Drawing.Point(412, 79)
        Me.txtpasswd.Multiline = True
        Me.txtpasswd.Name = "txtpasswd"
        Me.txtpasswd.Size = New System.Drawing.Size(168, 27)
        Me.txtpasswd.TabIndex = 5
        '
        'butback
        '
        Me.butback.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butback.Location = New System.Drawing.Point(303, 647)
        Me.butback.Name = "butback"
        Me.butback.Size = New System.Drawing.Size(38, 22)
        Me.butback.TabIndex = 6
        Me.butback.Text = "<"
        Me.butback.UseVisualStyleBackColor = True
        '
        'buthome
        '
        Me.buthome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buthome.Location = New System.Drawing.Point(236, 648)
        Me.buthome.Name = "buthome"
        Me.buthome.Size = New System.Drawing.Size(61, 21)
        Me.buthome.TabIndex = 7
        Me.buthome.Text = "Home"
        Me.buthome.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'lbltime
        '
        Me.lbltime.AutoSize = True
        Me.lbltime.BackColor = System.Drawing.SystemColors.Control
        Me.lbltime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbltime.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbltime.Location = New System.Drawing.Point(164, 651)
        Me.lbltime.Name = "lbltime"
        Me.lbltime.Size = New System.Drawing.Size(51, 18)
        Me.lbltime.TabIndex = 8
        Me.lbltime.Text = "Label1"
        '
        'lbldate
        '
        Me.lbldate.AutoSize = True
        Me.lbldate.BackColor = System.Drawing.SystemColors.Control
        Me.lbldate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbldate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbldate.Location = New System.Drawing.Point(4, 651)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(51, 18)
        Me.lbldate.TabIndex = 9
        Me.lbldate.Text = "Label1"
        '
        'lblusername
        '
        Me.lblusername.AutoSize = True
        Me.lblusername.BackColor = System.Drawing.SystemColors.Window
        Me.lblusername.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblusername.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblusername.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblusername.Location = New System.Drawing.Point(538, 218)
        Me.lblusername.Name = "lblusername"
        Me.lblusername.Size = New System.Drawing.Size(82, 16)
        Me.lblusername.TabIndex = 10
        Me.lblusername.Text = "lblusername"
        '
        'lblemail
        '
        Me.lblemail.AutoSize = True
        Me.lblemail.BackColor = System.Drawing.SystemColors.Window
        Me.lblemail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblemail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblemail.Location = New System.Drawing.Point(491, 168)
        Me.lblemail.Name = "lblemail"
        Me.lblemail.Size = New System.Drawing.Size(55, 16)
        Me.lblemail.TabIndex = 12
        Me.lblemail.Text = "lblemail"
        '
        'lblpassword
        '
        Me.lblpassword.BackColor = System.Drawing.SystemColors.Control
        Me.lblpassword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblpassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpassword.Location = New System.Drawing.Point(459, 453)
        Me.lblpassword.Name = "lblpassword"
        Me.lblpassword.ReadOnly = True
        Me.lblpassword.Size = New System.Drawing.Size(103, 15)
        Me.lblpassword.TabIndex = 13
        Me.lblpassword.Text = "lblpasswd"
        '
        'chkshowpass
        '
        Me.chkshowpass.AutoSize = True
        Me.chkshowpass.BackColor = System.Drawing.SystemColors.Window
        Me.chkshowpass.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.chkshowpass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkshowpass.Location = New System.Drawing.Point(476, 386)
        Me.chkshowpass.Name = "chkshowpass"
        Me.chkshowpass.Size = New System.Drawing.Size(15, 14)
        Me.chkshowpass.TabIndex = 14
        Me.chkshowpass.UseVisualStyleBackColor = False
        '
        'lbldefsettings
        '
        Me.lbldefsettings.AutoSize = True
        Me.lbldefsettings.BackColor = System.Drawing.SystemColors.Window
        Me.lbldefsettings.Enabled = False
        Me.lbldefsettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldefsettings.Location = New System.Drawing.Point(505, 312)
        Me.lbldefsettings.Name = "lbldefsettings"
        Me.lbldefsettings.Size = New System.Drawing.Size(141, 16)
        Me.lbldefsettings.TabIndex = 15
        Me.lbldefsettings.Text = "DEFAULT SETTINGS"
        '
        'popupmenu
        '
        Me.popupmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnupop3, Me.mnuimap, Me.mnuexchange})
        Me.popupmenu.Name = "popupmenu"
        Me.popupmenu.Size = New System.Drawing.Size(136, 70)
        '
        'mnupop3
        '
        Me.mnupop3.Name = "mnupop3"
        Me.mnupop3.Size = New System.Drawing.Size(135, 22)
        Me.mnupop3.Text = "POP3"
        '
        'mnuimap
        '
        Me.mnuimap.Name = "mnuimap"
        Me.mnuimap.Size = New System.Drawing.Size(135, 22)
        Me.mnuimap.Text = "IMAP"
        '
        'mnuexchange
        '
        Me.mnuexchange.Name = "mnuexchange"
        Me.mnuexchange.Size = New System.Drawing.Size(135, 22)
        Me.mnuexchange.Text = "EXCHANGE"
        '
        'txtusername
        '
        Me.txtusername.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtusername.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtusername.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtusername.Location = New System.Drawing.Point(587, 168)
        Me.txtusername.Multiline = True
        Me.txtusername.Name = "txtusername"
        Me.txtusername.Size = New System.Drawing.Size(147, 26)
        Me.txtusername.TabIndex = 16
        '
        'frmmobiledevicelab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(874, 685)
        Me.Controls.Add(Me.txtusername)
        Me.Controls.Add(Me.lbldefsettings)
        Me.Controls.Add(Me.chkshowpass)
        Me.Controls.Add(Me.lblpassword)
        Me.Controls.Add(Me.lblemail)
        Me.Controls.Add(Me.lblusername)
        Me.Controls.Add(Me.lbldate)
        Me.Controls.Add(Me.lbltime)
        Me.Controls.Add(Me.buthome)
        Me.Controls.Add(Me.butback)
        Me.Controls.Add(Me.txtpasswd)
        Me.Controls.Add(Me.txtemailadd)
        Me.Controls.Add(Me.butcancel)
        Me.Controls.Add(Me.butconnect)
        Me.Controls.Add(Me.txtwifipass)
        Me.Controls.Add(Me.picmobdev)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmobiledevicelab"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.picmobdev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popupmenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picmobdev As System.Windows.Forms.PictureBox
    Friend WithEvents txtwifipass As System.Windows.Forms.TextBox
    Friend WithEvents butconnect As System.Windows.Forms.Button
    Friend WithEvents butcancel As System.Windows.Forms.Button
    Friend WithEvents txtemailadd As System.Windows.Forms.TextBox
    Friend WithEvents txtpasswd As System.Windows.Forms.TextBox
    Friend WithEvents butback As System.Windows.Forms.Button
    Friend WithEvents buthome As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lbltime As System.Windows.Forms.Label
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents lblusername As System.Windows.Forms.Label
    Friend WithEvents lblemail As System.Windows.Forms.Label
    Friend WithEvents lblpassword As System.Windows.Forms.TextBox
    Friend WithEvents chkshowpass As System.Windows.Forms.CheckBox
    Friend WithEvents lbldefsettings As System.Windows.Forms.Label
    Friend WithEvents popupmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnupop3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuimap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuexchange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtusername As System.Windows.Forms.TextBox
End Class
