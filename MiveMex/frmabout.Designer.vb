<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmabout
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblproduct = New System.Windows.Forms.Label()
        Me.lblversion = New System.Windows.Forms.Label()
        Me.lblcopyright = New System.Windows.Forms.Label()
        Me.butok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblproduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblproduct.Location = New System.Drawing.Point(12, 12)
        Me.lblproduct.Name = "lblproduct"
        Me.lblproduct.Size = New System.Drawing.Size(300, 25)
        Me.lblversion.Location = New System.Drawing.Point(12, 45)
        Me.lblversion.Name = "lblversion"
        Me.lblversion.Size = New System.Drawing.Size(300, 20)
        Me.lblcopyright.Location = New System.Drawing.Point(12, 70)
        Me.lblcopyright.Name = "lblcopyright"
        Me.lblcopyright.Size = New System.Drawing.Size(300, 20)
        Me.butok.Location = New System.Drawing.Point(227, 100)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(85, 28)
        Me.butok.Text = "&OK"
        Me.AcceptButton = Me.butok
        Me.ClientSize = New System.Drawing.Size(324, 140)
        Me.Controls.Add(Me.lblproduct)
        Me.Controls.Add(Me.lblversion)
        Me.Controls.Add(Me.lblcopyright)
        Me.Controls.Add(Me.butok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmabout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents lblproduct As System.Windows.Forms.Label
    Friend WithEvents lblversion As System.Windows.Forms.Label
    Friend WithEvents lblcopyright As System.Windows.Forms.Label
    Friend WithEvents butok As System.Windows.Forms.Button
End Class
