''' <summary>The about box of both programs: the program's name and version.</summary>
Public Class frmabout
    Private Sub frmabout_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Valrifen shows this form too: name the program that runs, not this assembly.
        Dim asm As Reflection.Assembly = If(Reflection.Assembly.GetEntryAssembly(), Reflection.Assembly.GetExecutingAssembly())
        Dim info As New ApplicationServices.AssemblyInfo(asm)
        Me.Text = "About " & info.Title
        lblproduct.Text = info.ProductName
        lblversion.Text = "Version " & info.Version.ToString(3)
        lblcopyright.Text = info.Copyright
    End Sub

    Private Sub butok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butok.Click
        Me.Close()
    End Sub
End Class
