Imports System.Data.OleDb

''' <summary>
''' The access point's set-up pages (Setup, Wireless, MAC Filter): the window of the WAP labs and
''' of the AccessPoint device in the console labs. deviceused becomes the access point's host
''' name (its devcoord device, the devname of its waptypeques rows). Loading first reads the lab's
''' answer file back into the device tables (fetchwapansfromfile). Save Settings writes the
''' access point's rows of accpoint_setup_autoconfdhcp (and accpoint_setup_staticip for a static
''' Internet connection), accpoint_wireless and accpoint_macfilter for this lab; closing grades
''' the lab for the access point.
''' </summary>
Public Class frmaccesspoint

    Private Sub frmaccesspoint_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        cmd = New OleDbCommand("select devname from devcoord where qid=? and devcat='AccessPoint'", con)
        cmd.Parameters.AddWithValue("?", lab_ind)
        dtr = cmd.ExecuteReader
        If dtr.Read() Then deviceused = dtr(0)
        dtr.Close()
        Text = deviceused & " - " & Text
        fetchwapansfromfile()

        cmbconntype.SelectedIndex = 0
        cmbnetmode.SelectedIndex = 0
        cmbchannel.SelectedIndex = 5
        cmbsecmode.SelectedIndex = 0
        dtr = readdevicerow("accpoint_setup_autoconfdhcp")
        If dtr.Read() Then
            txtlocalip.Text = fromua(dtr(0))
            txtlocalmask.Text = fromua(dtr(1))
            txtdhcpstart.Text = fromua(dtr(2))
            txtmaxusers.Text = dtr(3)
            txtleasetime.Text = dtr(4)
            txtdns1.Text = fromua(dtr(5))
            txtdns2.Text = fromua(dtr(6))
        End If
        dtr.Close()
        dtr = readdevicerow("accpoint_setup_staticip")
        If dtr.Read() Then
            cmbconntype.SelectedIndex = 1
            txtdefgateway.Text = fromua(dtr("def_gateway"))
        End If
        dtr.Close()
        dtr = readdevicerow("accpoint_wireless")
        If dtr.Read() Then
            cmbnetmode.Text = dtr(1)
            txtssid.Text = fromua(dtr(2))
            cmbchannel.Text = dtr(3)
            rbbroadcastoff.Checked = (dtr(4) = "Disabled")
            cmbsecmode.Text = dtr(5)
            rbfilteron.Checked = (dtr(6) = "Enabled")
            txtseckey.Text = fromua(dtr(8))
        End If
        dtr.Close()
        cmd = New OleDbCommand("select * from accpoint_macfilter where devname=? and qid=? and userstatus=yes and clientmacaddr<>'NA' order by useransind", con)
        cmd.Parameters.AddWithValue("?", deviceused)
        cmd.Parameters.AddWithValue("?", lab_ind)
        dtr = cmd.ExecuteReader
        Do While dtr.Read()
            dgvmac.Rows.Add(dtr(1), dtr(2))
            rbpermit.Checked = dtr(3)
        Loop
        dtr.Close()
    End Sub

    ''' <summary>The access point's row of a device table for this lab.</summary>
    Private Function readdevicerow(strtable As String) As OleDbDataReader
        Dim cmd As New OleDbCommand("select * from " & strtable & " where hostname=? and qid=?", con)
        cmd.Parameters.AddWithValue("?", deviceused)
        cmd.Parameters.AddWithValue("?", lab_ind)
        Return cmd.ExecuteReader
    End Function

    Private Sub cmbconntype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbconntype.SelectedIndexChanged
        txtdefgateway.Enabled = (cmbconntype.SelectedIndex = 1)
    End Sub

    Private Sub butsave_Click(sender As Object, e As EventArgs) Handles butsave.Click
        Dim intslot As Integer = 0
        For Each strtable As String In {"accpoint_setup_autoconfdhcp", "accpoint_setup_staticip", "accpoint_wireless"}
            runsql("delete from " & strtable & " where hostname=? and qid=?", deviceused, lab_ind)
        Next
        runsql("delete from accpoint_macfilter where devname=? and qid=?", deviceused, lab_ind)

        runsql("insert into accpoint_setup_autoconfdhcp(localip_add,local_subnetmask,dhcp_startadd,max_dhcpusers,client_leasetime,staticdns1,staticdns2,hostname,interfacetype,qid,userstatus) values(?,?,?,?,?,?,?,?,?,?,?)",
               toua(txtlocalip.Text), toua(txtlocalmask.Text), toua(txtdhcpstart.Text), CInt(Val(txtmaxusers.Text)), CInt(Val(txtleasetime.Text)),
               toua(txtdns1.Text), toua(txtdns2.Text), deviceused, "LAN", lab_ind, True)
        If cmbconntype.SelectedIndex = 1 Then
            runsql("insert into accpoint_setup_staticip(localip_add,local_subnetmask,def_gateway,dhcp_startadd,max_dhcpusers,client_leasetime,staticdns1,staticdns2,hostname,interfacetype,qid,userstatus) values(?,?,?,?,?,?,?,?,?,?,?,?)",
                   toua(txtlocalip.Text), toua(txtlocalmask.Text), toua(txtdefgateway.Text), toua(txtdhcpstart.Text), CInt(Val(txtmaxusers.Text)),
                   CInt(Val(txtleasetime.Text)), toua(txtdns1.Text), toua(txtdns2.Text), deviceused, "LAN", lab_ind, True)
        End If
        runsql("insert into accpoint_wireless(wireless_conf,wireless_netmode,wireless_netname,wireless_channel,wireless_broadcast,wireless_secmode,wireless_macfilter,hostname,wireless_secpass,qid,userstatus) values(?,?,?,?,?,?,?,?,?,?,?)",
               "Manual", cmbnetmode.Text, toua(txtssid.Text), cmbchannel.Text, IIf(rbbroadcaston.Checked, "Enabled", "Disabled"), cmbsecmode.Text,
               IIf(rbfilteron.Checked, "Enabled", "Disabled"), deviceused, toua(txtseckey.Text), lab_ind, True)
        For Each dgvrow As DataGridViewRow In dgvmac.Rows
            If Not dgvrow.IsNewRow AndAlso Trim(dgvrow.Cells(0).Value) <> "" Then
                intslot += 1
                runsql("insert into accpoint_macfilter(devname,clientmacaddr,clienthostname,permit,deny,qid,userstatus,useransind) values(?,?,?,?,?,?,?,?)",
                       deviceused, Trim(dgvrow.Cells(0).Value), Trim(dgvrow.Cells(1).Value), rbpermit.Checked, rbprevent.Checked, lab_ind, True, intslot)
            End If
        Next
    End Sub

    Private Sub butclose_Click(sender As Object, e As EventArgs) Handles butclose.Click
        Close()
    End Sub

    ' The lab is graded for deviceused, the access point, as its window closes; in a WAP lab this
    ' is the lab's window.
    Private Sub frmaccesspoint_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            save_labanswers()
            If lab_type = "WAP" Then frm_load_labs = False
        End If
    End Sub
End Class
