Imports System.Data.OleDb
''' <summary>
''' Lab Profiles > Select Profiles (modal, from frmlabs): lists every lab_profconfig profile,
''' DefaultProfile included, and makes the chosen one current. frmlabs recolours the whole tree on
''' its next Activated because gblnloadprof is set.
''' </summary>
Public Class frmselectprofiles

    Private Sub frmselectprofiles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As New OleDbCommand("select profname from lab_profconfig order by profind", con)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        While dr.Read()
            cmbprofiles.Items.Add(dr("profname").ToString)
        End While
        dr.Close()
        ' The current profile is preselected; with none, DefaultProfile.
        If gstrlabprofile <> "" Then
            cmbprofiles.SelectedItem = gstrlabprofile
        Else
            cmbprofiles.SelectedItem = "DefaultProfile"
        End If
        If cmbprofiles.SelectedIndex < 0 And cmbprofiles.Items.Count > 0 Then
            cmbprofiles.SelectedIndex = 0
        End If
    End Sub

    Private Sub butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butok.Click
        If cmbprofiles.SelectedIndex < 0 Then
            MsgBox("Please select a profile")
            Exit Sub
        End If
        gstrlabprofile = cmbprofiles.SelectedItem.ToString
        gblnloadprof = True
        ' The answers of the lab in use were saved before this dialog opened; a lab_ind left set
        ' would save that lab again under the new profile on the next Load Lab.
        lab_ind = 0
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub
End Class
