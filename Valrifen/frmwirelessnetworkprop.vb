' Lets the user set a wireless network's name, encryption type and password, then saves them as
' the active wireless configuration for the current host and question id. Picking an encryption
' type shows or hides the password box. OK checks that a password is present, then updates the
' matching active row in pcwirelessconf or inserts one, using the shared connection con. Closing
' by the user hides the form.
Imports System.Net.Sockets
Imports System.Data.OleDb
Imports System.Management
Imports System.Runtime.InteropServices

Public Class frmwirelessnetworkprop

    Private Sub cmbencryption_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbencryption.SelectedIndexChanged
        ' The -1 check skips the handler when nothing is selected.
        If cmbencryption.SelectedIndex > -1 And cmbencryption.SelectedItem <> String.Empty Then

            ' WEP and WPA2 - PSK share one text box and differ only in the label caption. Any
            ' other item leaves the controls as they are.
            If cmbencryption.SelectedItem = "WEP" Then
                lblweppassword.Visible = True
                lblweppassword.Text = "Password:"
                txtweppassword.Visible = True
                txtweppassword.Focus()
            ElseIf cmbencryption.SelectedItem = "None" Then
                lblweppassword.Visible = False
                txtweppassword.Visible = False
            ElseIf cmbencryption.SelectedItem = "WPA2 - PSK" Then
                lblweppassword.Visible = True
                lblweppassword.Text = "Pass Phrase:"
                txtweppassword.Visible = True
                txtweppassword.Focus()
            End If
        End If
    End Sub

    Private Sub butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butok.Click
        Dim securitykey, str1, interfacename As String
        Dim cmdqx As OleDbCommand
        Dim rdrqx As OleDbDataReader
        interfacename = "Wireless0"
        ' An empty network name is stored as the placeholder "UA".
        txtnetname.Text = IIf(txtnetname.Text = "", "UA", txtnetname.Text)
        str1 = cmbencryption.Text
        ' The network type comes from the lblnettype1 caption, not from the encryption combo.
        securitykey = lblnettype1.Text

        ' Both encrypted types need a non-empty password. On failure the form stays open with
        ' focus on the box; None and any other text go straight to saving.
        If str1 = "WEP" And txtweppassword.Text = "" Then
            MsgBox("Please enter the password")
            txtweppassword.Focus()
        ElseIf str1 = "WPA2 - PSK" And txtweppassword.Text = "" Then
            MsgBox("Please enter the password")
            txtweppassword.Focus()
        Else
            ' A blank password is stored as "UA". For example, None with an empty box saves passwd
            ' = "UA".
            txtweppassword.Text = IIf(txtweppassword.Text = "", "UA", txtweppassword.Text)
            Dim useractiveornot As Boolean = True
            ' OleDb binds ? placeholders by position, not by name. In each command here the
            ' AddWithValue calls must follow the ? order.
            cmdqx = New OleDbCommand("select * from pcwirelessconf where hostname=? and qid=? and userstatus=yes", con)
            cmdqx.Parameters.AddWithValue("@hostname", deviceused)
            cmdqx.Parameters.AddWithValue("@qid", lab_ind)
            rdrqx = cmdqx.ExecuteReader
            ' An active row for this hostname and qid is updated in place. Without one, a new row
            ' is inserted, so each host and qid pair keeps a single active row.
            If rdrqx.HasRows Then
                cmdqx = New OleDbCommand("update pcwirelessconf set interfacetype=?,netname=?,nettype=?,passwd=?,encrtype=? where hostname=? and qid=? and userstatus=yes", con)
                cmdqx.Parameters.AddWithValue("@interfacetype", interfacename)
                cmdqx.Parameters.AddWithValue("@netname", txtnetname.Text)
                cmdqx.Parameters.AddWithValue("@nettype", securitykey)
                cmdqx.Parameters.AddWithValue("@password", txtweppassword.Text)
                cmdqx.Parameters.AddWithValue("@encrtype", str1)
                cmdqx.Parameters.AddWithValue("@hostname", deviceused)
                cmdqx.Parameters.AddWithValue("@qid", lab_ind)
                cmdqx.ExecuteNonQuery()
            Else
                ' userstatus is inserted as True so the select above finds this row on the next
                ' save.
                cmdqx = New OleDbCommand("insert into pcwirelessconf(interfacetype,hostname,netname,nettype,passwd,encrtype,qid,userstatus) values(?,?,?,?,?,?,?,?)", con)
                cmdqx.Parameters.AddWithValue("@interfacetype", interfacename)
                cmdqx.Parameters.AddWithValue("@hostname", deviceused)
                cmdqx.Parameters.AddWithValue("@netname", txtnetname.Text)
                cmdqx.Parameters.AddWithValue("@nettype", securitykey)
                cmdqx.Parameters.AddWithValue("@passwd", txtweppassword.Text)
                cmdqx.Parameters.AddWithValue("@encrtype", str1)
                cmdqx.Parameters.AddWithValue("@qid", lab_ind)
                cmdqx.Parameters.AddWithValue("@userstatus", useractiveornot)
                cmdqx.ExecuteNonQuery()
            End If
            rdrqx.Close()
            Me.Close()
        End If
    End Sub

    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub

    Private Sub frmwirelessnetworkprop_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Select Case e.CloseReason
            Case CloseReason.ApplicationExitCall
            Case CloseReason.FormOwnerClosing
            Case CloseReason.MdiFormClosing
            Case CloseReason.None
            Case CloseReason.TaskManagerClosing
            Case CloseReason.UserClosing
                ' The current Cancel value is saved and written back, so hiding the form does not
                ' change whether the close goes ahead.
                Dim stopservice As Boolean = e.Cancel
                ' Hide, not Dispose(False): under Mono that marks the form disposed but keeps its window,
                ' which the close then never takes down.
                Me.Hide()

                e.Cancel = stopservice
            Case CloseReason.WindowsShutDown
        End Select
    End Sub

    ''' <summary>
    ''' Nothing is set up on load, so the password controls keep their designer state until the
    ''' encryption selection changes.
    ''' </summary>
    Private Sub frmwirelessnetworkprop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
