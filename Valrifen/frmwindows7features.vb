Imports System.Data.OleDb

''' <summary>
''' The Windows 7 features lab (lab type "w7"): Device Manager's devices, whose driver files the
''' learner looks up, and the question of the lab's waptypeques row (which device uses the driver
''' file devname). The chosen device is the row's userans; Modsavelabs grades it against devvalue
''' when the lab is left and writes it to the lab's answer file, which this window reads back.
''' </summary>
Public Class frmwindows7features

    Private Sub frmwindows7features_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cmd As New OleDbCommand("select devname from waptypeques where labind=?", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        If dr.Read() Then
            lblques.Text = "Which device uses the driver file " & dr(0) & "?"
        End If
        dr.Close()
        fetch_ansfromfile()
    End Sub

    ''' <summary>
    ''' The last non-blank line of the lab's answer file (named in labex_expln, or in lab_conf
    ''' under a profile; "UA" = none) becomes userans and selects that device; no file gives "UA".
    ''' </summary>
    Private Sub fetch_ansfromfile()
        Dim strfilename As String = "UA"
        Dim strans As String = "UA"
        Dim cmd As New OleDbCommand("select lab_conf_filename from labex_expln where labind=?", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        If gstrlabprofile <> "" And gstrlabprofile <> "DefaultProfile" Then
            cmd = New OleDbCommand("select lab_conf_filename from lab_conf where labind=? and profind=?", con)
            cmd.Parameters.AddWithValue("?", lab_ind)
            cmd.Parameters.AddWithValue("?", fetch_profindex())
        End If
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        If dr.Read() Then
            strfilename = dr(0)
        End If
        dr.Close()
        Dim strpath As String = App_path() & "\lab_conf\" & strfilename
        If strfilename <> "UA" And IO.File.Exists(strpath) Then
            For Each strline As String In IO.File.ReadAllLines(strpath)
                If Trim(strline) <> "" Then strans = Trim(strline)
            Next
        End If
        update_userans(strans)
        lstdevices.SelectedIndex = lstdevices.Items.IndexOf(strans)
    End Sub

    Private Sub update_userans(ByVal strans As String)
        Dim cmd As New OleDbCommand("update waptypeques set userans=? where labind=?", con)
        cmd.Parameters.AddWithValue("?", strans)
        cmd.Parameters.AddWithValue("?", lab_ind)
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub butdriverdetails_Click(sender As Object, e As EventArgs) Handles butdriverdetails.Click
        If lstdevices.Text = "Generic PnP Monitor" Then
            Dim frmdd As New frmdriverdetails
            frmdd.ShowDialog()
            frmdd.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
        ElseIf lstdevices.Text = "Intel(R) HD Graphics" Then
            Dim frmdd1 As New frmdriverdetails1
            frmdd1.ShowDialog()
            frmdd1.Dispose() ' Under Mono its finalizer's Dispose(False) would lay out the owner off the UI thread and crash
        End If
    End Sub

    ''' <summary>Stores the selected device as the answer and closes the window.</summary>
    Private Sub butok_Click(sender As Object, e As EventArgs) Handles butok.Click
        update_userans(lstdevices.Text)
        Me.Close()
    End Sub
End Class
