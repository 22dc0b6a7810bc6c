<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdownload
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.prgdownload = New System.Windows.Forms.ProgressBar()
        Me.butcancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblstatus.Location = New System.Drawing.Point(12, 12)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(360, 20)
        Me.prgdownload.Location = New System.Drawing.Point(12, 40)
        Me.prgdownload.Name = "prgdownload"
        Me.prgdownload.Size = New System.Drawing.Size(360, 23)
        Me.butcancel.Location = New System.Drawing.Point(287, 75)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(85, 28)
        Me.butcancel.Text = "&Cancel"
        Me.ClientSize = New System.Drawing.Size(384, 115)
        Me.Controls.Add(Me.lblstatus)
        Me.Controls.Add(Me.prgdownload)
        Me.Controls.Add(Me.butcancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdownload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Download Updates"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents prgdownload As System.Windows.Forms.ProgressBar
    Friend WithEvents butcancel As System.Windows.Forms.Button
End Class
