' Runs a simulated command console for network lab devices drawn on a clickable picture. On load
' it reads the lab's first Panel device from devcoord. After the first Enter, each Enter takes the
' command off the prompt line and command_check parses it. The command either stores addresses in
' pcipv4prop or builds ipconfig or ping output from database rows, and the response plus a fresh
' prompt is written back into the text box. Clicking a device on the picture switches the current
' device and opens that device's settings form. The shared globals devicename, deviceused and
' devicecat steer every query, and the fields intipadd, intmaskadd and intipdefgate carry
' addresses from one command to the next.
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.OleDb
Imports gCursor.Cursors

Public Class frmconsole
    ''' <summary>
    ''' Last command taken from the prompt line. It is reset to a single space after each command,
    ''' so a later line that matches no prompt parses as two empty tokens and prints "command not
    ''' found".
    ''' </summary>
    Dim query_rec As String
    ''' <summary>
    ''' Text printed under the command. command_check sets it to "command not found" before parsing,
    ''' so any path that sets nothing else prints that message.
    ''' </summary>
    Dim response As String
    ''' <summary>
    ''' These address fields live as long as the form and are not cleared when another device is
    ''' selected. Each ip command writes all three to the database, including ones set by earlier
    ''' commands.
    ''' </summary>
    Dim intipadd As String
    Dim intmaskadd As String
    Dim intipdefgate As String
    Dim strbuffer As String = ""
    ' The prompt's separator, the prompt of the current device, and True until the first Enter.
    Dim prompt, prompt1 As String
    Dim startpmt As Boolean

    ''' <summary>
    ''' Only a close started by the user saves the lab answers and clears frm_load_labs; closes for
    ''' any other reason skip both.
    ''' </summary>
    Private Sub frmconsole_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Select Case e.CloseReason
            Case CloseReason.UserClosing
                save_labanswers()
                frm_load_labs = False
        End Select
    End Sub

    Private Sub frmconsole_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Must run before prompt1 is built, because it sets devicename. The start message stays in
        ' the box, and startpmt makes the first Enter only add the prompt.
        fetch_firstdevice()
        prompt = ":"
        prompt1 = devicename & ":"
        txtconsole.SelectionStart = 0
        txtconsole.SelectedText = "Press ""Enter"" to start"
        startpmt = True


        displaytheimage()

    End Sub
    Private Sub fetch_firstdevice()
        Dim indexctl As Integer = 0
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader

        ' Takes the first Panel row of the current lab: column 8 is the device name and column 10
        ' its category. With no rows the globals keep whatever values they already had.
        cmd = New OleDbCommand("select * from devcoord where qid =" & lab_ind & " and CtlType='Panel'", con)
        dtr = cmd.ExecuteReader

        If dtr.HasRows = True Then
            dtr.Read()
            devicename = dtr.Item(8)
            deviceused = devicename
            devicecat = dtr.Item(10)
        End If
        dtr.Close()

    End Sub
    Private Sub displaytheimage()
        Dim indexctl As Integer = 0
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader

        cmd = New OleDbCommand("select * from devcoord where qid =" & lab_ind & " and CtlType='PictureBox'", con)
        dtr = cmd.ExecuteReader

        If dtr.HasRows = True Then
            dtr.Read()
            ' Column 6 holds a relative image path written with backslashes. They are swapped for
            ' the platform's separator before the path is combined with App_path(), so it also
            ' resolves where the separator is a forward slash.
            pic1.Load(IO.Path.Combine(App_path(), Replace(dtr.Item(6), "\", IO.Path.DirectorySeparatorChar)))
        End If
        dtr.Close()

    End Sub


    ''' <summary>
    ''' Empties the user-entered rows (userstatus=yes) of the PC, wireless and access point tables,
    ''' and every row of dhcpserver_tbl and dhcp_userlogin.
    ''' </summary>
    Private Sub clear_tables()
        Dim cmd As OleDbCommand

        cmd = New OleDbCommand("delete * from pcipv4prop where userstatus=yes", con)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("delete * from pcwirelessconf where userstatus=yes", con)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("delete * from accpoint_setup_autoconfdhcp where userstatus=yes", con)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("delete * from accpoint_setup_staticip where userstatus=yes", con)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("delete * from accpoint_wireless where userstatus=yes", con)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("delete * from dhcpserver_tbl", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("delete * from accpoint_macfilter where userstatus=yes", con)
        cmd.ExecuteNonQuery()

        cmd = New OleDbCommand("delete * from pcwirelessconf where userstatus=yes", con)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("delete * from dhcp_userlogin", con)
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub txtconsole_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtconsole.KeyPress
        Dim contentstring As String = txtconsole.Text
        ' Only Enter is acted on; every other key goes straight into the text box.
        If e.KeyChar = Convert.ToChar(13) Then
            If startpmt = True Then
                txtconsole.SelectionStart = 0
                txtconsole.SelectionLength = Len(txtconsole.Text)
                txtconsole.SelectedText = contentstring & vbCrLf & prompt1
                ' The Enter is not marked handled, so the text box still inserts its own line
                ' break after this handler. The queued UP and END keys then return the caret to
                ' the end of the prompt line, leaving an empty line below it.
                SendKeys.Send("{UP}")
                SendKeys.Send("{END}")
                startpmt = False
                Exit Sub
            End If
            query_rec = fetchcommand_typed()
            ' Both branches render identically: the text is replaced by itself plus the response
            ' and a new prompt. Success or failure shows only through the response text.
            If command_check(query_rec) = True Then
                strbuffer = txtconsole.Text
                strbuffer &= vbCrLf & response & vbCrLf & devicename & prompt
                txtconsole.SelectionStart = 0
                txtconsole.SelectionLength = Len(txtconsole.Text)
                txtconsole.SelectedText = strbuffer
                SendKeys.Send("{UP}")
                SendKeys.Send("{END}")
                query_rec = " "
            Else
                strbuffer = txtconsole.Text
                strbuffer &= vbCrLf & response & vbCrLf & devicename & prompt
                txtconsole.SelectionStart = 0
                txtconsole.SelectionLength = Len(txtconsole.Text)
                txtconsole.SelectedText = strbuffer
                SendKeys.Send("{UP}")
                SendKeys.Send("{END}")
                query_rec = " "
            End If
        End If

    End Sub
    Private Function fetchcommand_typed() As String
        Dim l As Integer = 0
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim strq() As String
        Dim lineprompt As String = ""
        Dim lenofcommand As Integer = 0
        Dim lendevname As Integer = 0
        lineprompt = devicename & prompt

        ' Under Mono the Enter key adds a bare line feed, not vbCrLf, so lines are split on either.
        strq = Split(Replace(txtconsole.Text, vbCrLf, vbLf), vbLf)

        x = Len(strq(y))
        l = UBound(strq)
        lendevname = Len(devicename)
        If strq(l) <> "" And Strings.Left(strq(l), lendevname) = devicename Then
            lenofcommand = Len(strq(l)) - Len(devicename) - Len(prompt)
            ' The line must also contain the full name-plus-separator prompt. A line that starts
            ' with the name but lacks the separator gives an empty command.
            If InStr(strq(UBound(strq)), lineprompt) <> 0 Then
                query_rec = Strings.Right(strq(UBound(strq)), lenofcommand)
            Else
                query_rec = ""
            End If

        ElseIf l > 0 AndAlso Strings.Left(strq(l - 1), lendevname) = devicename Then
            lenofcommand = Len(strq(l - 1)) - Len(devicename) - Len(prompt)
            If InStr(strq(UBound(strq) - 1), lineprompt) <> 0 Then
                query_rec = Strings.Right(strq(UBound(strq) - 1), lenofcommand)
            Else
                query_rec = ""
            End If
        End If


        Return query_rec
    End Function
    Private Function command_check(qrec As String) As Boolean
        Dim strq() As String
        Dim retstrq As Boolean = False
        response = "command not found"
        strq = Split(qrec, " ")
        If UBound(strq) > 0 Then
            If UBound(strq) = 3 Then
                If strq(0) = "ip" And strq(1) = "address" Then
                    If condcheckforipadd(strq(2)) = True Then
                        intipadd = strq(2)
                        If condcheckforipadd(strq(3)) = True Then
                            intmaskadd = strq(3)
                            ' Stores the pair together with any gateway set earlier; a gateway
                            ' never given is written as "UA".
                            procto_insertipadd()
                            response = ""
                            retstrq = True
                        Else
                            response = "Invalid ip address"
                        End If
                    Else
                        response = "Invalid IP address"
                    End If
                End If
            ElseIf UBound(strq) = 2 Then
                If strq(0) = "ip" And strq(1) = "default-gateway" Then
                    ' An invalid gateway sets no message, so "command not found" is printed.
                    If condcheckforipadd(strq(2)) = True Then
                        intipdefgate = strq(2)
                        procto_insertipadd()
                        response = ""
                        retstrq = True
                    End If
                End If
            ElseIf UBound(strq) = 1 Then
                If strq(0) = "ping" Then
                    If cond_checkforping(strq(1)) = True Then
                        retstrq = True
                    End If
                ElseIf strq(0) = "ipconfig" And strq(1) = "/all" Then
                    response = display_ipconfiginfo()
                Else
                    response = "command not found"
                End If
            End If
        Else
            response = "command not found"
        End If
        Return retstrq
    End Function
    ''' <summary>
    ''' Builds an ipconfig-style listing from the pcipv4prop row matched by host name and by the
    ''' interface for the device category (Ethernet0 for PC and Work Station, Wireless0 for Wireless
    ''' PC). Column 1 is shown as the host name and 9 as the physical address. Columns 2 to 4 are
    ''' the address, mask and gateway, 5 and 6 fill both the preferred/alternate and DNS lines, and
    ''' 7 decides the DHCP line. Without a matching row every value prints as a dash.
    ''' </summary>
    Private Function display_ipconfiginfo() As String
        Dim funcstr As String = ""
        Dim interstr As String = ""
        Dim devcatstr As String = ""
        Dim adapname As String
        Dim dhcpenab As String
        Dim ipstaticbool As Boolean
        Dim ipadd As String
        Dim maskadd As String
        Dim defgate As String
        Dim physadd As String
        Dim prefdns As String
        Dim altdns As String
        Dim dns1 As String
        Dim dns2 As String
        Dim moddhcpservadd As String = ""
        Dim servcat As String = ""
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader

        If devicecat = "PC" Or devicecat = "Work Station" Then
            interstr = "Ethernet adapter Local Area Connection:"
            devcatstr = "Wired Network Adapter"
            moddhcpservadd = functoretdhcpservadd(devicecat)
            servcat = "Ethernet0"
        ElseIf devicecat = "Wireless PC" Then
            servcat = "Wireless0"
            interstr = "Wireless LAN adapter Wireless Network Connection:"
            devcatstr = "Wireless Network Adapter"
            moddhcpservadd = functoretdhcpservadd(devicecat)
        End If

        cmd = New OleDbCommand("select * from pcipv4prop where hostname=? and interfacetype=?", con)
        cmd.Parameters.AddWithValue("?", If(deviceused, ""))
        cmd.Parameters.AddWithValue("?", servcat)
        dtr = cmd.ExecuteReader
        If dtr.HasRows = True Then
            dtr.Read()
            adapname = dtr(1)
            physadd = dtr(9)
            ipadd = dtr(2)
            maskadd = dtr(3)
            defgate = dtr(4)
            prefdns = dtr(5)
            altdns = dtr(6)
            ipstaticbool = dtr(7)
            dns1 = dtr(5)
            dns2 = dtr(6)
            If ipstaticbool = True Then
                dhcpenab = "Yes"
            Else
                dhcpenab = "No"
            End If
            funcstr = interstr & vbCrLf & "Host Name .....................: " & adapname & vbCrLf & "Connection-specific DNS Suffix.: " & vbCrLf & "Description ...................: " & devcatstr & vbCrLf & "Physical Address ..............: " & physadd & vbCrLf & "DHCP Enabled ..................: " & dhcpenab & vbCrLf & "IPv4 Address ..................: " & ipadd & vbCrLf & "Subnet Mask ...................: " & maskadd & vbCrLf & "Default Gateway ...............: " & defgate & vbCrLf & "DHCP Server ...................: " & moddhcpservadd & vbCrLf & "DNS Server1 ...................: " & dns1 & vbCrLf & "DNS Server2 ...................: " & dns2
            dtr.Close()
        Else
            funcstr = interstr & vbCrLf & "Host Name .....................: " & deviceused & vbCrLf & "Connection-specific DNS Suffix.: " & vbCrLf & "Description ...................: " & devcatstr & vbCrLf & "Physical Address ..............: -" & vbCrLf & "DHCP Enabled ..................: No" & vbCrLf & "IPv4 Address ..................: -" & vbCrLf & "Subnet Mask ...................: -" & vbCrLf & "Default Gateway ...............: -" & vbCrLf & "DHCP Server ...................: -" & vbCrLf & "DNS Server1 ...................: -" & vbCrLf & "DNS Server2 ...................: -"
        End If


        Return funcstr

    End Function
    ''' <summary>
    ''' Returns the first servipadd in dhcpserver_tbl for PC and Work Station, or the first
    ''' localip_add of the access point setup for Wireless PC. It returns "-" when that table has no
    ''' rows. display_ipconfiginfo calls it only for these three categories.
    ''' </summary>
    Private Function functoretdhcpservadd(devcat As String) As String
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        If devcat = "PC" Or devcat = "Work Station" Then
            cmd = New OleDbCommand("select servipadd from dhcpserver_tbl", con)
            dtr = cmd.ExecuteReader
            If dtr.HasRows = True Then
                dtr.Read()
                functoretdhcpservadd = dtr(0)
            Else
                functoretdhcpservadd = "-"

            End If
            dtr.Close()
        ElseIf devcat = "Wireless PC" Then
            cmd = New OleDbCommand("select localip_add from accpoint_setup_autoconfdhcp ", con)
            dtr = cmd.ExecuteReader
            If dtr.HasRows = True Then
                dtr.Read()
                functoretdhcpservadd = dtr(0)
            Else
                functoretdhcpservadd = "-"
            End If
            dtr.Close()
        End If
    End Function

    Private Function condcheckforipadd(ipadd As String) As Boolean
        Dim intindexdot As Integer = 0
        Dim ipstr() As String
        Dim intarrnumip As Integer = 0
        Dim i As Integer = 0
        intindexdot = InStr(ipadd, ".")
        If intindexdot > 0 Then
            ipstr = Split(ipadd, ".")
            If UBound(ipstr) <> 3 Then
                condcheckforipadd = False
            Else
                intarrnumip = UBound(ipstr)
                For i = 0 To intarrnumip
                    If IsNumeric(ipstr(i)) AndAlso (CDbl(ipstr(i)) >= 0 And CDbl(ipstr(i)) <= 255) Then
                        condcheckforipadd = True
                    Else
                        condcheckforipadd = False
                        Exit For
                    End If
                Next
            End If
        Else
            condcheckforipadd = False
        End If
    End Function

    ''' <summary>
    ''' Writes the current device's addresses to pcipv4prop, updating the row whose hostname is
    ''' devicename or inserting one if none exists. Blank fields are stored as "UA", which
    ''' checkfor_sourceip treats as no address. In VB a Nothing string equals "", so an address
    ''' never given also becomes "UA". A new MAC string is made on every call.
    ''' </summary>
    Private Sub procto_insertipadd()
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        Dim interfacetype As String = ""
        Dim macaddstr As String = ""

        interfacetype = IIf(devicecat = "Wireless PC", "Wireless0", "Ethernet0")
        macaddstr = "00A0.c914."
        macaddstr &= CreateMacAddr()
        Dim ipautomatic As Boolean = False


        If intipadd = "" Then
            intipadd = "UA"
        End If
        If intmaskadd = "" Then
            intmaskadd = "UA"
        End If
        If intipdefgate = "" Then
            intipdefgate = "UA"
        End If

        cmd = New OleDbCommand("select * from pcipv4prop where hostname=?", con)
        cmd.Parameters.AddWithValue("?", If(devicename, ""))
        dtr = cmd.ExecuteReader
        If dtr.HasRows = True Then
            ' OleDb binds parameters by position, not by name, so the AddWithValue order must
            ' follow the ? order. The update ends with hostname, while the insert puts hostname
            ' before macaddr. ipautomatic is written into the SQL text as the Boolean's string
            ' form.
            cmd = New OleDbCommand("update pcipv4prop set interfacetype=?,ipadd=?,maskadd=?,defgateway=?,macaddr=?,ipautomatic=" & ipautomatic & " where hostname=?", con)
            cmd.Parameters.AddWithValue("?", interfacetype)
            cmd.Parameters.AddWithValue("?", intipadd)
            cmd.Parameters.AddWithValue("?", intmaskadd)
            cmd.Parameters.AddWithValue("?", intipdefgate)
            cmd.Parameters.AddWithValue("?", macaddstr)
            cmd.Parameters.AddWithValue("?", If(devicename, ""))
            cmd.ExecuteNonQuery()

        Else
            cmd = New OleDbCommand("insert into pcipv4prop(interfacetype,ipadd,maskadd,defgateway,hostname,macaddr,ipautomatic) values(?,?,?,?,?,?," & ipautomatic & ")", con)
            cmd.Parameters.AddWithValue("?", interfacetype)
            cmd.Parameters.AddWithValue("?", intipadd)
            cmd.Parameters.AddWithValue("?", intmaskadd)
            cmd.Parameters.AddWithValue("?", intipdefgate)
            cmd.Parameters.AddWithValue("?", If(devicename, ""))
            cmd.Parameters.AddWithValue("?", macaddstr)
            cmd.ExecuteNonQuery()

        End If
        dtr.Close()
    End Sub
    ''' <summary>
    ''' Returns four characters: two letter-digit pairs from AtoF and zerotoNine, appended to the
    ''' fixed prefix in procto_insertipadd. Randomize reseeds from the system timer on each call.
    ''' </summary>
    Public Function CreateMacAddr() As String
        Dim result As String = "", cntr As Integer
        Randomize()
        For cntr = 0 To 1
            result = result & AtoF() & zerotoNine()
        Next
        Return result
    End Function
    Function AtoF() As String
        ' The scaled random number is taken modulo 6 and added to 97, the code of "a", so the
        ' result is a lowercase letter from "a" upward; zerotoNine does the same with modulo 10
        ' from 48, the code of "0".
        AtoF = Chr(CInt(97 + Rnd() * 862150000 Mod 6))
    End Function
    Function zerotoNine() As String
        zerotoNine = Chr(CInt(48 + Rnd() * 862150000 Mod 10))
    End Function
    ''' <summary>
    ''' A ping succeeds only against an address stored for the device's side of the network. For
    ''' Wireless PC that is the access point's localip_add; for PC and Work Station it is the DHCP
    ''' server's servipadd. Column 1 of the matched row is used as the target's mask, and
    ''' checkfor_sourceip must then place the current device in the same subnet. For other
    ''' categories no response is set, so "command not found" stands. The output is fixed text and
    ''' no traffic is sent.
    ''' </summary>
    Private Function cond_checkforping(strq As String) As Boolean
        Dim posofdot As Integer = 0
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        Dim sameipsubnetbool As Boolean = False
        Dim dsnipstr As String = ""
        cond_checkforping = False

        posofdot = InStr(strq, ".")
        If posofdot > 0 Then
            If condcheckforipadd(strq) = True Then
                If devicecat = "Wireless PC" Then
                    cmd = New OleDbCommand("select * from accpoint_setup_autoconfdhcp where localip_add=?", con)
                    cmd.Parameters.AddWithValue("?", strq)
                    dtr = cmd.ExecuteReader
                    If dtr.HasRows = True Then
                        dtr.Read()
                        dsnipstr = dtr(1)

                        sameipsubnetbool = checkfor_sourceip(strq, dsnipstr)
                        If sameipsubnetbool = True Then
                            cond_checkforping = True
                            response = "Type escape sequence to abort." & vbCrLf & "Sending 5,100-byte ICMP Echos to  " & strq & " ," & vbCrLf & "Timeout is 2 seconds:" & vbCrLf & " !!!!! " & vbCrLf & "Success rate is 100 percent (5/5), round-trip min/avg/max = 6/6/6 ms"
                        Else
                            cond_checkforping = False
                            response = "Trying " & strq & vbCrLf & "% Destination unreachable; gateway or host down"
                        End If
                    Else
                        cond_checkforping = False
                        response = "Trying " & strq & vbCrLf & "% Destination unreachable; gateway or host down"
                    End If
                    dtr.Close()
                ElseIf devicecat = "PC" Or devicecat = "Work Station" Then
                    cmd = New OleDbCommand("select * from dhcpserver_tbl where servipadd=?", con)
                    cmd.Parameters.AddWithValue("?", strq)
                    dtr = cmd.ExecuteReader
                    If dtr.HasRows = True Then
                        dtr.Read()
                        dsnipstr = dtr(1)
                        sameipsubnetbool = checkfor_sourceip(strq, dsnipstr)
                        If sameipsubnetbool = True Then
                            cond_checkforping = True
                            response = "Type escape sequence to abort." & vbCrLf & "Sending 5,100-byte ICMP Echos to  " & strq & " ," & vbCrLf & "Timeout is 2 seconds:" & vbCrLf & " !!!!! " & vbCrLf & "Success rate is 100 percent (5/5), round-trip min/avg/max = 6/6/6 ms"
                        Else
                            cond_checkforping = False
                            response = "Trying " & strq & vbCrLf & "% Destination unreachable; gateway or host down"
                        End If
                    Else
                        response = "Trying " & strq & vbCrLf & "% Destination unreachable; gateway or host down"
                    End If
                    dtr.Close()
                End If
            Else
                response = "command not found"
            End If

        Else
            response = "command not found"
        End If
    End Function
    ''' <summary>
    ''' Reads the current device's address (column 2) and mask (column 3) from pcipv4prop by
    ''' deviceused. A missing row, or an address of "UA", means the device has no address and the
    ''' ping fails.
    ''' </summary>
    Private Function checkfor_sourceip(dip As String, dmask As String) As Boolean
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        Dim sipaddinfo As String = ""
        Dim smaskinfo As String = ""

        cmd = New OleDbCommand("select * from pcipv4prop where hostname=?", con)
        cmd.Parameters.AddWithValue("?", If(deviceused, ""))
        dtr = cmd.ExecuteReader
        If dtr.HasRows = True Then
            dtr.Read()
            sipaddinfo = dtr(2)
            smaskinfo = dtr(3)
        Else
            sipaddinfo = "UA"
        End If
        If sipaddinfo <> "UA" Then
            If samesubnetcheckforpcserveraccpoint(dip, dmask, sipaddinfo, smaskinfo) = True Then
                checkfor_sourceip = True
            Else
                checkfor_sourceip = False
            End If
        Else
            checkfor_sourceip = False
        End If
        dtr.Close()
        Return checkfor_sourceip
    End Function
    Private Function samesubnetcheckforpcserveraccpoint(dip As String, dmask As String, sip As String, smask As String) As Boolean
        Dim splipadd() As String
        Dim splmaskadd() As String
        Dim dip_sipcombo As String = ""

        Dim splipadd1() As String
        Dim splmaskadd1() As String
        Dim dip_sipcombo1 As String = ""

        Dim i As Integer
        samesubnetcheckforpcserveraccpoint = False
        If sip <> "UA" Then
            'source ipadress/mask
            splipadd = Split(sip, ".")
            splmaskadd = Split(smask, ".")
            'bitwise anding of source ip address and mask
            dip_sipcombo = CStr(CLng(splipadd(0)) And CLng(splmaskadd(0)))
            For i = 1 To 3
                dip_sipcombo &= "." & CStr(CLng(splipadd(i)) And CLng(splmaskadd(i)))
            Next

        End If
        If dip <> "UA" Then
            'destination ipaddress/mask
            splipadd1 = Split(dip, ".")
            splmaskadd1 = Split(dmask, ".")
            'bitwise anding of destination ip address and mask
            dip_sipcombo1 = CStr(CLng(splipadd1(0)) And CLng(splmaskadd1(0)))
            For i = 1 To 3
                dip_sipcombo1 &= "." & CStr(CLng(splipadd1(i)) And CLng(splmaskadd1(i)))
            Next
        End If
        If StrComp(dip_sipcombo, dip_sipcombo1, CompareMethod.Text) = 0 Then
            samesubnetcheckforpcserveraccpoint = True
        End If
        Return samesubnetcheckforpcserveraccpoint
    End Function

    ''' <summary>
    ''' True only for 1 to 40 ASCII letters and digits. The loop peels one character off the front
    ''' at a time and stops at the first other character. An empty string never enters the loop, so
    ''' textok stays False and the result is False.
    ''' </summary>
    Private Function syntaxcheckfortext(strq As String) As Boolean
        Dim lenofstrq As Integer = 0
        Dim strtobechk As String = ""
        Dim strtoignore As String = ""
        Dim asciival As Integer = 0
        lenofstrq = Len(strq)
        strtobechk = strq
        Dim textok As Boolean

        For i As Integer = 1 To Len(strq)
            strtoignore = Strings.Left(strtobechk, 1)
            asciival = Asc(strtoignore)
            If (asciival >= 48 And asciival <= 57) Or (asciival >= 65 And asciival <= 90) Or (asciival >= 97 And asciival <= 122) Then
                textok = True
            Else
                textok = False
                Exit For
            End If
            strtobechk = Strings.Right(strtobechk, Len(strtobechk) - 1)
        Next
        syntaxcheckfortext = False
        If lenofstrq <= 40 And textok = True Then
            syntaxcheckfortext = True
        End If
    End Function

    ''' <summary>
    ''' Hit-tests the click against each Panel row of the lab, using a 100 by 100 pixel box measured
    ''' from CtlLeft and CtlTop; the first row containing the point wins. devicecat is set on any
    ''' hit, but the current device and prompt change only for devices that are not access points.
    ''' The form opened afterwards depends on the category.
    ''' </summary>
    Private Sub pic1_MouseDown(sender As Object, e As MouseEventArgs) Handles pic1.MouseDown
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        Dim clned_devname As String = ""
        Dim clned_devcat As String = ""
        Dim xpos As Single = e.X
        Dim ypos As Single = e.Y
        cmd = New OleDbCommand("select * from devcoord where qid=" & lab_ind & " and CtlType='Panel'", con)
        dtr = cmd.ExecuteReader
        Do While dtr.Read()

            Dim xStart As Single, yStart As Single
            Dim h As Single, w As Single
            xStart = dtr("CtlLeft")
            yStart = dtr("CtlTop")
            h = dtr("CtlHeight")
            w = dtr("CtlWidth")
            If (xpos >= xStart) And (xpos <= xStart + 100) And (ypos >= yStart) And ypos <= (yStart + 100) Then
                clned_devname = dtr(8)
                clned_devcat = dtr(10)
                devicecat = clned_devcat
                If clned_devcat <> "AccessPoint" Then
                    proctoseldevandexit(clned_devname)
                End If
                Exit Do
            End If
        Loop
        dtr.Close()

        If clned_devcat = "AccessPoint" Then
            ' The console stays locked while an access point is chosen; picking another device
            ' through proctoseldevandexit unlocks it.
            txtconsole.ReadOnly = True
            Dim frmaccpoint As New frmaccesspoint
            frmaccpoint.Show()

        ElseIf clned_devcat = "PC" Or clned_devcat = "Work Station" Or clned_devcat = "Wireless PC" Then
            Dim frmipv4prop As New frmipv4properties
            frmipv4prop.Show()

        ElseIf clned_devcat = "Server" Then
            Dim frmdhcpservvar As New frmdhcpserver
            frmdhcpservvar.Show()
        End If
    End Sub

    ''' <summary>
    ''' Queries the panels on every mouse move. Exit Do on a hit stops later rows from resetting the
    ''' cursor to Default, so the hand shows whenever the point is inside any panel's box.
    ''' </summary>
    Private Sub pic1_MouseMove(sender As Object, e As MouseEventArgs) Handles pic1.MouseMove
        Dim cmd As OleDbCommand
        Dim dtr As OleDbDataReader
        Dim xpos As Single = e.X
        Dim ypos As Single = e.Y

        cmd = New OleDbCommand("select * from devcoord where qid=" & lab_ind & " and CtlType='Panel'", con)
        dtr = cmd.ExecuteReader

        Do While dtr.Read()
            Dim xStart As Single, yStart As Single
            Dim h As Single, w As Single
            xStart = dtr("CtlLeft")
            yStart = dtr("CtlTop")
            h = dtr("CtlHeight")
            w = dtr("CtlWidth")
            If (xpos >= xStart) And (xpos <= xStart + 100) And (ypos >= yStart) And ypos <= (yStart + 100) Then
                pic1.Cursor = Windows.Forms.Cursors.Hand
                Exit Do
            Else
                pic1.Cursor = Windows.Forms.Cursors.Default
            End If
        Loop
        dtr.Close()
    End Sub
    ''' <summary>
    ''' Makes the clicked device current: it updates both device globals and the prompt, writes the
    ''' new prompt on a new line, and clears startpmt so the next Enter is read as a command. An
    ''' empty name changes nothing.
    ''' </summary>
    Private Sub proctoseldevandexit(clkeddevname As String)
        If clkeddevname <> "" Then
            txtconsole.ReadOnly = False
            devicename = clkeddevname
            deviceused = devicename
            prompt1 = devicename & ":"
            txtconsole.SelectionStart = 0
            txtconsole.SelectionLength = Len(txtconsole.Text)
            txtconsole.SelectedText = txtconsole.Text & vbCrLf & prompt1
            strbuffer = ""
            response = "nill"
            txtconsole.Focus()
            SendKeys.Send("{END}")
            startpmt = False

        End If
    End Sub

End Class
