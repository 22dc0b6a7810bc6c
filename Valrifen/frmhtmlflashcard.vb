Imports System.Data.OleDb

''' <summary>
''' The flash card of a lab whose explanation is an HTML file: the path (relative to the
''' programs' folder) is tblhtmlfilepath's second column for Qid = lab_ind. Laid out like
''' frmflashcard, with a browser in place of the text box.
''' </summary>
Public Class frmhtmlflashcard
    Inherits System.Windows.Forms.Form

    Friend WithEvents webflash As System.Windows.Forms.WebBrowser
    Friend WithEvents butclose As System.Windows.Forms.Button
    Dim inttmpval As Integer

    Public Sub New(ByVal subqid As Integer)
        inttmpval = subqid
        webflash = New System.Windows.Forms.WebBrowser()
        webflash.Dock = System.Windows.Forms.DockStyle.Fill
        webflash.Name = "webflash"
        butclose = New System.Windows.Forms.Button()
        butclose.Dock = System.Windows.Forms.DockStyle.Bottom
        butclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        butclose.Height = 29
        butclose.Name = "butclose"
        butclose.Text = "Close"
        Me.Controls.Add(webflash)
        Me.Controls.Add(butclose)
        Me.ClientSize = New System.Drawing.Size(594, 426)
        Me.Name = "frmhtmlflashcard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Flash Card"
    End Sub

    Private Sub frmhtmlflashcard_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim cmd As New OleDbCommand("select * from tblhtmlfilepath where Qid=?", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        Dim rs As OleDbDataReader = cmd.ExecuteReader
        If rs.Read() Then
            webflash.Navigate(IO.Path.Combine(App_path(), rs.Item(1)))
        End If
        rs.Close()
    End Sub

    Private Sub butclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butclose.Click
        Me.Close()
    End Sub
End Class
