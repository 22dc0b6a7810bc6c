Imports System.Data.OleDb

''' <summary>
''' The server of a network lab (deviceused, selected in the console): its own address, the
''' DHCP scope it hands out (its dhcpserver_tbl row for this lab) and the login (dhcp_userlogin).
''' </summary>
Public Class frmdhcpserver

    ''' <summary>
    ''' Reads the server's row for this lab by column position, so dhcpserver_tbl's first nine
    ''' columns must keep the order that butok_Click inserts them in: server address, mask and
    ''' gateway, scope start and end, scope mask and gateway, then the two DNS servers. With no row,
    ''' every box keeps its designer value.
    ''' </summary>
    Private Sub frmdhcpserver_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        Text = deviceused & " - " & Text
        cmd = New OleDbCommand("select * from dhcpserver_tbl where hostname=? and qid=?", con)
        cmd.Parameters.AddWithValue("?", deviceused)
        cmd.Parameters.AddWithValue("?", lab_ind)
        dtr = cmd.ExecuteReader
        If dtr.Read() Then
            txtservipadd.Text = fromua(dtr(0))
            txtservmask.Text = fromua(dtr(1))
            txtservgateway.Text = fromua(dtr(2))
            txtstartadd.Text = fromua(dtr(3))
            txtendadd.Text = fromua(dtr(4))
            txtscopemask.Text = fromua(dtr(5))
            txtscopegateway.Text = fromua(dtr(6))
            txtdns1.Text = fromua(dtr(7))
            txtdns2.Text = fromua(dtr(8))
        End If
        dtr.Close()
        ' dhcp_userlogin has no host or lab key, so the same first row fills the login on every
        ' server in every lab.
        cmd = New OleDbCommand("select * from dhcp_userlogin", con)
        dtr = cmd.ExecuteReader
        If dtr.Read() Then
            txtname.Text = fromua(dtr(0))
            txtusername.Text = fromua(dtr(1))
            txtpassword.Text = fromua(dtr(2))
        End If
        dtr.Close()
    End Sub

    Private Sub butok_Click(sender As Object, e As EventArgs) Handles butok.Click
        ' Saving replaces the row instead of updating it. The delete removes this host's row for
        ' this lab, and the insert writes every field again, so any number of saves leaves one
        ' row.
        runsql("delete from dhcpserver_tbl where hostname=? and qid=?", deviceused, lab_ind)
        runsql("insert into dhcpserver_tbl(servipadd,servsubnetmask,serverdefgateway,dhcpstartadd,dhcpendadd,dhcpsubnetmask,dhcpdefgateway,dhcpdns1add,dhcpdns2add,hostname,qid) values(?,?,?,?,?,?,?,?,?,?,?)",
               toua(txtservipadd.Text), toua(txtservmask.Text), toua(txtservgateway.Text), toua(txtstartadd.Text), toua(txtendadd.Text),
               toua(txtscopemask.Text), toua(txtscopegateway.Text), toua(txtdns1.Text), toua(txtdns2.Text), deviceused, lab_ind)
        ' The login table is emptied as a whole, which keeps it at a single row.
        runsql("delete from dhcp_userlogin")
        runsql("insert into dhcp_userlogin(sername,username,password) values(?,?,?)", toua(txtname.Text), toua(txtusername.Text), toua(txtpassword.Text))
        Close()
    End Sub

    Private Sub butcancel_Click(sender As Object, e As EventArgs) Handles butcancel.Click
        Close()
    End Sub

End Class
