Imports System.Data.OleDb

''' <summary>
''' Internet Protocol Version 4 (TCP/IPv4) Properties of the device that the console selected
''' (deviceused, category devicecat): its one pcipv4prop row by host name, the row that the
''' console's ip commands write too. A Wireless PC also shows its Wireless Network Properties.
''' </summary>
Public Class frmipv4properties
    ''' <summary>
    ''' The interface name saved with the row. It stays Ethernet0 unless Load sees the Wireless PC
    ''' category.
    ''' </summary>
    Dim interfacetype As String = "Ethernet0"

    Private Sub frmipv4properties_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        Text = deviceused & " - " & Text
        ' The wireless window opens beside this one, not modally, and the interface becomes
        ' Wireless0 before any save can run.
        If devicecat = "Wireless PC" Then
            interfacetype = "Wireless0"
            Dim frmwireless As New frmwirelessnetworkprop
            frmwireless.Show()
        End If
        ' The row is found by host name alone, with no qid, so a device keeps one row across labs.
        ' Columns 2 to 8 are read by position; columns 0 and 1 are not shown.
        cmd = New OleDbCommand("select * from pcipv4prop where hostname=?", con)
        cmd.Parameters.AddWithValue("?", deviceused)
        dtr = cmd.ExecuteReader
        If dtr.Read() Then
            txtipadd.Text = fromua(dtr(2))
            txtsubnetmask.Text = fromua(dtr(3))
            txtdefgateway.Text = fromua(dtr(4))
            txtprefdns.Text = fromua(dtr(5))
            txtaltdns.Text = fromua(dtr(6))
            rbautoip.Checked = dtr(7)
            rbautodns.Checked = dtr(8)
        End If
        dtr.Close()
        ' The static buttons are set from the automatic ones after the read, so each pair agrees
        ' whether or not a row was found.
        rbstaticip.Checked = Not rbautoip.Checked
        rbstaticdns.Checked = Not rbautodns.Checked
    End Sub

    ''' <summary>
    ''' One handler serves both automatic buttons and reapplies all five enables each time. The
    ''' address boxes follow rbautoip and the DNS boxes follow rbautodns.
    ''' </summary>
    Private Sub rbautoip_CheckedChanged(sender As Object, e As EventArgs) Handles rbautoip.CheckedChanged, rbautodns.CheckedChanged
        txtipadd.Enabled = Not rbautoip.Checked
        txtsubnetmask.Enabled = Not rbautoip.Checked
        txtdefgateway.Enabled = Not rbautoip.Checked
        txtprefdns.Enabled = Not rbautodns.Checked
        txtaltdns.Enabled = Not rbautodns.Checked
    End Sub

    Private Sub butok_Click(sender As Object, e As EventArgs) Handles butok.Click
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        Dim strsql As String
        cmd = New OleDbCommand("select * from pcipv4prop where hostname=?", con)
        cmd.Parameters.AddWithValue("?", deviceused)
        dtr = cmd.ExecuteReader
        ' Whether a row exists decides between update and insert. The reader is closed before
        ' runsql, which runs on the same connection.
        If dtr.HasRows Then
            ' Both statements put hostname last, so one runsql argument list fits either. The
            ' update also moves the row's qid to the current lab.
            strsql = "update pcipv4prop set interfacetype=?,ipadd=?,maskadd=?,defgateway=?,pref_dns=?,alt_dns=?,ipautomatic=?,dnsautomatic=?,qid=?,userstatus=? where hostname=?"
        Else
            strsql = "insert into pcipv4prop(interfacetype,ipadd,maskadd,defgateway,pref_dns,alt_dns,ipautomatic,dnsautomatic,qid,userstatus,hostname) values(?,?,?,?,?,?,?,?,?,?,?)"
        End If
        dtr.Close()
        runsql(strsql, interfacetype, toua(txtipadd.Text), toua(txtsubnetmask.Text), toua(txtdefgateway.Text), toua(txtprefdns.Text),
               toua(txtaltdns.Text), rbautoip.Checked, rbautodns.Checked, lab_ind, True, deviceused)
        Close()
    End Sub

    Private Sub butcancel_Click(sender As Object, e As EventArgs) Handles butcancel.Click
        Close()
    End Sub

End Class
