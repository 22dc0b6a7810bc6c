<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmuseraccountsettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmuseraccountsettings))
        Me.picuseraccount = New System.Windows.Forms.PictureBox()
        Me.txtuseraccountname = New System.Windows.Forms.TextBox()
        Me.txtcurrentpass = New System.Windows.Forms.TextBox()
        Me.txtnewpassword = New System.Windows.Forms.TextBox()
        Me.txtconfirmnewpass = New System.Windows.Forms.TextBox()
        Me.rdostduser = New System.Windows.Forms.RadioButton()
        Me.rdoadmin = New System.Windows.Forms.RadioButton()
        Me.butuac = New System.Windows.Forms.Button()
        Me.picuac = New System.Windows.Forms.PictureBox()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.butuac1 = New System.Windows.Forms.Button()
        Me.lsttext = New System.Windows.Forms.ListBox()
        Me.lblacctype = New System.Windows.Forms.Label()
        CType(Me.picuseraccount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picuac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picuseraccount
        '
        Me.picuseraccount.Location = New System.Drawing.Point(1, 1)
        Me.picuseraccount.Name = "picuseraccount"
        Me.picuseraccount.Size = New System.Drawing.Size(387, 163)
        Me.picuseraccount.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picuseraccount.TabIndex = 0
        Me.picuseraccount.TabStop = False
        '
        'txtuseraccountname
        '
        Me.txtuseraccountname.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.txtuseraccountname.Location = New System.Drawing.Point(132, 251)
        Me.txtuseraccountname.Name = "txtuseraccountname"
        Me.txtuseraccountname.Size = New System.Drawing.Size(183, 20)
        Me.txtuseraccountname.TabIndex = 1
        Me.txtuseraccountname.Text = "New account name"
        '
        'txtcurrentpass
        '
        Me.txtcurrentpass.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.txtcurrentpass.Location = New System.Drawing.Point(77, 421)
        Me.txtcurrentpass.Name = "txtcurrentpass"
        Me.txtcurrentpass.Size = New System.Drawing.Size(183, 20)
        Me.txtcurrentpass.TabIndex = 2
        Me.txtcurrentpass.Text = "Current password"
        '
        'txtnewpassword
        '
        Me.txtnewpassword.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.txtnewpassword.Location = New System.Drawing.Point(439, 356)
        Me.txtnewpassword.Name = "txtnewpassword"
        Me.txtnewpassword.Size = New System.Drawing.Size(183, 20)
        Me.txtnewpassword.TabIndex = 3
        Me.txtnewpassword.Text = "New password"
        '
        'txtconfirmnewpass
        '
        Me.txtconfirmnewpass.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.txtconfirmnewpass.Location = New System.Drawing.Point(339, 421)
        Me.txtconfirmnewpass.Name = "txtconfirmnewpass"
        Me.txtconfirmnewpass.Size = New System.Drawing.Size(183, 20)
        Me.txtconfirmnewpass.TabIndex = 4
        Me.txtconfirmnewpass.Text = "Confirm new password"
        '
        'rdostduser
        '
        Me.rdostduser.AutoSize = True
        Me.rdostduser.Location = New System.Drawing.Point(394, 389)
        Me.rdostduser.Name = "rdostduser"
        Me.rdostduser.Size = New System.Drawing.Size(14, 13)
        Me.rdostduser.TabIndex = 5
        Me.rdostduser.TabStop = True
        Me.rdostduser.UseVisualStyleBackColor = True
        '
        'rdoadmin
        '
        Me.rdoadmin.AutoSize = True
        Me.rdoadmin.Location = New System.Drawing.Point(424, 389)
        Me.rdoadmin.Name = "rdoadmin"
        Me.rdoadmin.Size = New System.Drawing.Size(14, 13)
        Me.rdoadmin.TabIndex = 6
        Me.rdoadmin.TabStop = True
        Me.rdoadmin.UseVisualStyleBackColor = True
        '
        'butuac
        '
        Me.butuac.Location = New System.Drawing.Point(409, 318)
        Me.butuac.Name = "butuac"
        Me.butuac.Size = New System.Drawing.Size(20, 12)
        Me.butuac.TabIndex = 8
        Me.butuac.UseVisualStyleBackColor = True
        '
        'picuac
        '
        Me.picuac.BackColor = System.Drawing.SystemColors.Window
        Me.picuac.Location = New System.Drawing.Point(321, 315)
        Me.picuac.Name = "picuac"
        Me.picuac.Size = New System.Drawing.Size(82, 28)
        Me.picuac.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picuac.TabIndex = 9
        Me.picuac.TabStop = False
        '
        'txtsearch
        '
        Me.txtsearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsearch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.txtsearch.Location = New System.Drawing.Point(439, 318)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(197, 22)
        Me.txtsearch.TabIndex = 10
        Me.txtsearch.Text = "Search progarms and files"
        '
        'butuac1
        '
        Me.butuac1.BackColor = System.Drawing.SystemColors.Control
        Me.butuac1.FlatAppearance.BorderSize = 0
        Me.butuac1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butuac1.Image = CType(resources.GetObject("butuac1.Image"), System.Drawing.Image)
        Me.butuac1.Location = New System.Drawing.Point(205, 356)
        Me.butuac1.Name = "butuac1"
        Me.butuac1.Size = New System.Drawing.Size(55, 24)
        Me.butuac1.TabIndex = 11
        Me.butuac1.UseVisualStyleBackColor = False
        '
        'lsttext
        '
        Me.lsttext.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lsttext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsttext.FormattingEnabled = True
        Me.lsttext.ItemHeight = 16
        Me.lsttext.Location = New System.Drawing.Point(394, 12)
        Me.lsttext.Name = "lsttext"
        Me.lsttext.Size = New System.Drawing.Size(242, 288)
        Me.lsttext.TabIndex = 12
        '
        'lblacctype
        '
        Me.lblacctype.AutoSize = True
        Me.lblacctype.BackColor = System.Drawing.SystemColors.Window
        Me.lblacctype.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblacctype.Location = New System.Drawing.Point(139, 209)
        Me.lblacctype.Name = "lblacctype"
        Me.lblacctype.Size = New System.Drawing.Size(39, 14)
        Me.lblacctype.TabIndex = 13
        Me.lblacctype.Text = "Label1"
        '
        'frmuseraccountsettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 537)
        Me.Controls.Add(Me.lblacctype)
        Me.Controls.Add(Me.lsttext)
        Me.Controls.Add(Me.butuac1)
        Me.Controls.Add(Me.txtsearch)
        Me.Controls.Add(Me.picuac)
        Me.Controls.Add(Me.butuac)
        Me.Controls.Add(Me.rdoadmin)
        Me.Controls.Add(Me.rdostduser)
        Me.Controls.Add(Me.txtconfirmnewpass)
        Me.Controls.Add(Me.txtnewpassword)
        Me.Controls.Add(Me.txtcurrentpass)
        Me.Controls.Add(Me.txtuseraccountname)
        Me.Controls.Add(Me.picuseraccount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmuseraccountsettings"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lab Simulator"
        CType(Me.picuseraccount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picuac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picuseraccount As System.Windows.Forms.PictureBox
    Friend WithEvents txtuseraccountname As System.Windows.Forms.TextBox
    Friend WithEvents txtcurrentpass As System.Windows.Forms.TextBox
    Friend WithEvents txtnewpassword As System.Windows.Forms.TextBox
    Friend WithEvents txtconfirmnewpass As System.Windows.Forms.TextBox
    Friend WithEvents rdostduser As System.Windows.Forms.RadioButton
    Friend WithEvents rdoadmin As System.Windows.Forms.RadioButton
    Friend WithEvents butuac As System.Windows.Forms.Button
    Friend WithEvents picuac As System.Windows.Forms.PictureBox
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents butuac1 As System.Windows.Forms.Button
    Friend WithEvents lsttext As System.Windows.Forms.ListBox
    Friend WithEvents lblacctype As System.Windows.Forms.Label

End Class
