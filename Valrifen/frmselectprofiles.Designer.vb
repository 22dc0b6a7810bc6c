<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmselectprofiles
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
        Me.lblprofile = New System.Windows.Forms.Label()
        Me.cmbprofiles = New System.Windows.Forms.ComboBox()
        Me.butok = New System.Windows.Forms.Button()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblprofile
        '
        Me.lblprofile.AutoSize = True
        Me.lblprofile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprofile.Location = New System.Drawing.Point(25, 30)
        Me.lblprofile.Name = "lblprofile"
        Me.lblprofile.Size = New System.Drawing.Size(91, 16)
        Me.lblprofile.TabIndex = 0
        Me.lblprofile.Text = "Select profile"
        '
        'cmbprofiles
        '
        Me.cmbprofiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbprofiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbprofiles.Location = New System.Drawing.Point(130, 27)
        Me.cmbprofiles.Name = "cmbprofiles"
        Me.cmbprofiles.Size = New System.Drawing.Size(220, 24)
        Me.cmbprofiles.TabIndex = 1
        '
        'butok
        '
        Me.butok.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butok.Location = New System.Drawing.Point(110, 80)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(111, 29)
        Me.butok.TabIndex = 2
        Me.butok.Text = "OK"
        Me.butok.UseVisualStyleBackColor = True
        '
        'butcancel
        '
        Me.butcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butcancel.Location = New System.Drawing.Point(239, 80)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(111, 29)
        Me.butcancel.TabIndex = 3
        Me.butcancel.Text = "Cancel"
        Me.butcancel.UseVisualStyleBackColor = True
        '
        'frmselectprofiles
        '
        Me.AcceptButton = Me.butok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butcancel
        Me.ClientSize = New System.Drawing.Size(380, 130)
        Me.Controls.Add(Me.lblprofile)
        Me.Controls.Add(Me.cmbprofiles)
        Me.Controls.Add(Me.butok)
        Me.Controls.Add(Me.butcancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmselectprofiles"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Profiles"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblprofile As System.Windows.Forms.Label
    Friend WithEvents cmbprofiles As System.Windows.Forms.ComboBox
    Friend WithEvents butok As System.Windows.Forms.Button
    Friend WithEvents butcancel As System.Windows.Forms.Button
End Class
