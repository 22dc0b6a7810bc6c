<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsingleuser
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbluser = New System.Windows.Forms.Label()
        Me.butnext = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lbluser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lbluser.Location = New System.Drawing.Point(12, 20)
        Me.lbluser.Name = "lbluser"
        Me.lbluser.Size = New System.Drawing.Size(300, 25)
        Me.butnext.Location = New System.Drawing.Point(227, 60)
        Me.butnext.Name = "butnext"
        Me.butnext.Size = New System.Drawing.Size(85, 30)
        Me.butnext.Text = "&Next"
        Me.AcceptButton = Me.butnext
        Me.ClientSize = New System.Drawing.Size(324, 102)
        Me.Controls.Add(Me.lbluser)
        Me.Controls.Add(Me.butnext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmsingleuser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Single User"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents lbluser As System.Windows.Forms.Label
    Friend WithEvents butnext As System.Windows.Forms.Button
End Class
