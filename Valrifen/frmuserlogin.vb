''' <summary>
''' Sign-in before Lab Configuration (modal, from frmlabs): "a" = add a profile, "e" = edit or
''' delete one. No credentials are stored anywhere, so any non-empty user name and password are
''' taken; the lab-configuration window then opens in the same mode.
''' </summary>
Public Class frmuserlogin
    Private strmode As String

    Public Sub New(ByVal mode As String)
        InitializeComponent()
        strmode = mode
    End Sub

    Private Sub butlogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butlogin.Click
        If Trim(txtusername.Text) = "" Or txtpassword.Text = "" Then
            MsgBox("Please enter user name and password")
            Exit Sub
        End If
        Me.Close()
        ' Not modal: while it is open frmlabs refuses to load labs (blnconfiglabopen).
        Dim frmlabconf As New frmlabconfiguration(strmode)
        frmlabconf.Show()
    End Sub

    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub
End Class
