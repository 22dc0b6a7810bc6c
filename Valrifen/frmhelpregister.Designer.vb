<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhelpregister
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblregister = New System.Windows.Forms.Label()
        Me.butok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblregister.Location = New System.Drawing.Point(12, 12)
        Me.lblregister.Name = "lblregister"
        Me.lblregister.Size = New System.Drawing.Size(360, 80)
        Me.lblregister.Text = "This is the demo version of A+ Labsimulator." & vbCrLf & vbCrLf & _
            "To register, buy the full version from the publisher and install it in place of this demo. " & _
            "There is no key to enter here."
        Me.butok.Location = New System.Drawing.Point(287, 100)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(85, 28)
        Me.butok.Text = "&OK"
        Me.AcceptButton = Me.butok
        Me.ClientSize = New System.Drawing.Size(384, 140)
        Me.Controls.Add(Me.lblregister)
        Me.Controls.Add(Me.butok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmhelpregister"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents lblregister As System.Windows.Forms.Label
    Friend WithEvents butok As System.Windows.Forms.Button
End Class
