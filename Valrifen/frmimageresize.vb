''' <summary>
''' A lab picture enlarged to the screen (App_path\path, the path as the lab tables hold it),
''' opened modally by a double-click (or right click) on an exhibit; a double-click closes it,
''' as the hint under each exhibit says.
''' </summary>
Public Class frmimageresize
    Inherits System.Windows.Forms.Form

    Friend WithEvents picimage As System.Windows.Forms.PictureBox

    Public Sub New(ByVal path As String)
        picimage = New System.Windows.Forms.PictureBox()
        picimage.Dock = System.Windows.Forms.DockStyle.Fill
        picimage.BackColor = System.Drawing.SystemColors.Window
        picimage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        picimage.Name = "picimage"
        Me.Controls.Add(picimage)
        Me.Name = "frmimageresize"
        Me.Text = "Lab Simulator"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        picimage.Image = Image.FromFile(IO.Path.Combine(App_path(), path))
    End Sub

    Private Sub picimage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picimage.DoubleClick
        Me.Close()
    End Sub
End Class
