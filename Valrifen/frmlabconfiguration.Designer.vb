<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlabconfiguration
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
        Me.lblprofiles = New System.Windows.Forms.Label()
        Me.cmbprofiles = New System.Windows.Forms.ComboBox()
        Me.lblprofname = New System.Windows.Forms.Label()
        Me.txtprofname = New System.Windows.Forms.TextBox()
        Me.chkshowanswer = New System.Windows.Forms.CheckBox()
        Me.chkverifyans = New System.Windows.Forms.CheckBox()
        Me.chkviewlab = New System.Windows.Forms.CheckBox()
        Me.lbllabs = New System.Windows.Forms.Label()
        Me.trlabs = New System.Windows.Forms.TreeView()
        Me.butadd = New System.Windows.Forms.Button()
        Me.butsave = New System.Windows.Forms.Button()
        Me.butdelete = New System.Windows.Forms.Button()
        Me.butclose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblprofiles
        '
        Me.lblprofiles.AutoSize = True
        Me.lblprofiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprofiles.Location = New System.Drawing.Point(25, 20)
        Me.lblprofiles.Name = "lblprofiles"
        Me.lblprofiles.Size = New System.Drawing.Size(50, 16)
        Me.lblprofiles.TabIndex = 0
        Me.lblprofiles.Text = "Profile"
        '
        'cmbprofiles
        '
        Me.cmbprofiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbprofiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbprofiles.Location = New System.Drawing.Point(140, 17)
        Me.cmbprofiles.Name = "cmbprofiles"
        Me.cmbprofiles.Size = New System.Drawing.Size(250, 24)
        Me.cmbprofiles.TabIndex = 1
        '
        'lblprofname
        '
        Me.lblprofname.AutoSize = True
        Me.lblprofname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprofname.Location = New System.Drawing.Point(25, 55)
        Me.lblprofname.Name = "lblprofname"
        Me.lblprofname.Size = New System.Drawing.Size(88, 16)
        Me.lblprofname.TabIndex = 2
        Me.lblprofname.Text = "Profile name"
        '
        'txtprofname
        '
        Me.txtprofname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprofname.Location = New System.Drawing.Point(140, 52)
        Me.txtprofname.MaxLength = 50
        Me.txtprofname.Name = "txtprofname"
        Me.txtprofname.Size = New System.Drawing.Size(250, 22)
        Me.txtprofname.TabIndex = 3
        '
        'chkshowanswer
        '
        Me.chkshowanswer.AutoSize = True
        Me.chkshowanswer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkshowanswer.Checked = True
        Me.chkshowanswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkshowanswer.Location = New System.Drawing.Point(28, 90)
        Me.chkshowanswer.Name = "chkshowanswer"
        Me.chkshowanswer.Size = New System.Drawing.Size(107, 20)
        Me.chkshowanswer.TabIndex = 4
        Me.chkshowanswer.Text = "Show answer"
        Me.chkshowanswer.UseVisualStyleBackColor = True
        '
        'chkverifyans
        '
        Me.chkverifyans.AutoSize = True
        Me.chkverifyans.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkverifyans.Checked = True
        Me.chkverifyans.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkverifyans.Location = New System.Drawing.Point(175, 90)
        Me.chkverifyans.Name = "chkverifyans"
        Me.chkverifyans.Size = New System.Drawing.Size(112, 20)
        Me.chkverifyans.TabIndex = 5
        Me.chkverifyans.Text = "Verify answer"
        Me.chkverifyans.UseVisualStyleBackColor = True
        '
        'chkviewlab
        '
        Me.chkviewlab.AutoSize = True
        Me.chkviewlab.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkviewlab.Checked = True
        Me.chkviewlab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkviewlab.Location = New System.Drawing.Point(325, 90)
        Me.chkviewlab.Name = "chkviewlab"
        Me.chkviewlab.Size = New System.Drawing.Size(79, 20)
        Me.chkviewlab.TabIndex = 6
        Me.chkviewlab.Text = "View lab"
        Me.chkviewlab.UseVisualStyleBackColor = True
        '
        'lbllabs
        '
        Me.lbllabs.AutoSize = True
        Me.lbllabs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllabs.Location = New System.Drawing.Point(25, 125)
        Me.lbllabs.Name = "lbllabs"
        Me.lbllabs.Size = New System.Drawing.Size(190, 16)
        Me.lbllabs.TabIndex = 7
        Me.lbllabs.Text = "Labs enabled for this profile"
        '
        'trlabs
        '
        Me.trlabs.CheckBoxes = True
        Me.trlabs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trlabs.Location = New System.Drawing.Point(28, 147)
        Me.trlabs.Name = "trlabs"
        Me.trlabs.Size = New System.Drawing.Size(460, 330)
        Me.trlabs.TabIndex = 8
        '
        'butadd
        '
        Me.butadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butadd.Location = New System.Drawing.Point(28, 495)
        Me.butadd.Name = "butadd"
        Me.butadd.Size = New System.Drawing.Size(111, 29)
        Me.butadd.TabIndex = 9
        Me.butadd.Text = "Add"
        Me.butadd.UseVisualStyleBackColor = True
        '
        'butsave
        '
        Me.butsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butsave.Location = New System.Drawing.Point(145, 495)
        Me.butsave.Name = "butsave"
        Me.butsave.Size = New System.Drawing.Size(111, 29)
        Me.butsave.TabIndex = 10
        Me.butsave.Text = "Save"
        Me.butsave.UseVisualStyleBackColor = True
        '
        'butdelete
        '
        Me.butdelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butdelete.Location = New System.Drawing.Point(262, 495)
        Me.butdelete.Name = "butdelete"
        Me.butdelete.Size = New System.Drawing.Size(111, 29)
        Me.butdelete.TabIndex = 11
        Me.butdelete.Text = "Delete"
        Me.butdelete.UseVisualStyleBackColor = True
        '
        'butclose
        '
        Me.butclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butclose.Location = New System.Drawing.Point(379, 495)
        Me.butclose.Name = "butclose"
        Me.butclose.Size = New System.Drawing.Size(111, 29)
        Me.butclose.TabIndex = 12
        Me.butclose.Text = "Close"
        Me.butclose.UseVisualStyleBackColor = True
        '
        'frmlabconfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 545)
        Me.Controls.Add(Me.lblprofiles)
        Me.Controls.Add(Me.cmbprofiles)
        Me.Controls.Add(Me.lblprofname)
        Me.Controls.Add(Me.txtprofname)
        Me.Controls.Add(Me.chkshowanswer)
        Me.Controls.Add(Me.chkverifyans)
        Me.Controls.Add(Me.chkviewlab)
        Me.Controls.Add(Me.lbllabs)
        Me.Controls.Add(Me.trlabs)
        Me.Controls.Add(Me.butadd)
        Me.Controls.Add(Me.butsave)
        Me.Controls.Add(Me.butdelete)
        Me.Controls.Add(Me.butclose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmlabconfiguration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lab Configuration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblprofiles As System.Windows.Forms.Label
    Friend WithEvents cmbprofiles As System.Windows.Forms.ComboBox
    Friend WithEvents lblprofname As System.Windows.Forms.Label
    Friend WithEvents txtprofname As System.Windows.Forms.TextBox
    Friend WithEvents chkshowanswer As System.Windows.Forms.CheckBox
    Friend WithEvents chkverifyans As System.Windows.Forms.CheckBox
    Friend WithEvents chkviewlab As System.Windows.Forms.CheckBox
    Friend WithEvents lbllabs As System.Windows.Forms.Label
    Friend WithEvents trlabs As System.Windows.Forms.TreeView
    Friend WithEvents butadd As System.Windows.Forms.Button
    Friend WithEvents butsave As System.Windows.Forms.Button
    Friend WithEvents butdelete As System.Windows.Forms.Button
    Friend WithEvents butclose As System.Windows.Forms.Button
End Class
