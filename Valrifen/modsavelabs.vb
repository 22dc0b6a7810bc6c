' Grades a user's attempt at a lab and records whether it was completed. It also saves, reloads,
' resets, backs up and restores each lab type's answers. save_labanswers branches on lab_type. The
' drag-and-drop types first write the on-screen choices to their tables, and then each branch
' compares stored answers with correct ones and calls update_labanswerstable or
' update_labanswerstable_notcompleted. Both of these set the attempt flags in labex_expln or
' lab_conf, chosen by gstrlabprofile, and then call save_labattemptedconfigfile, which writes the
' lab's answers to a file under lab_conf. fetchwapansfromfile reads such a file back into the
' network device tables, while procto_backuplabconf and procto_restorebackup move tables and files
' between lab_conf and a folder under the common application data path.
Imports System.IO
Imports System.Management
Module Modsavelabs

    ''' <summary>
    ''' Answer chosen for each image slot of a DTMI lab, by position: save_imagematchtypeans stores
    ''' element i as the Anssel of the row whose ImgInd is i + 1.
    ''' </summary>
    Public dragarray1() As String
    Public gintprevlabind As Integer
    Public gstrprevlabname As String
    Public blnconfiglabopen As Boolean
    Public gblnloadprof As Boolean
    ''' <summary>
    ''' Name of the active profile. Empty or "DefaultProfile" sends the attempt flags and the answer
    ''' file name to labex_expln. Any other name is looked up in lab_profconfig by fetch_profindex,
    ''' and the writes go to the lab_conf row for that profile index.
    ''' </summary>
    Public gstrlabprofile As String
    ''' <summary>
    ''' Reused by proctoadd_dataset for every backed-up table. Only its CommandText changes per
    ''' table; procto_backuplabconf sets its Connection once before the first read.
    ''' </summary>
    Dim cmdsel As New OleDb.OleDbCommand
    ''' <summary>
    ''' Gathers one DataTable per backed-up table. procto_backuplabconf writes it to backup.xml and
    ''' empties it afterwards, because the set lives for the whole program and a second backup would
    ''' otherwise add tables whose names are already present.
    ''' </summary>
    Dim ds As New DataSet

    ''' <summary>
    ''' OLE DB binds "?" placeholders by position, not by name, so the values must be passed in
    ''' exactly the order their placeholders appear in the SQL text. A Nothing value is bound as an
    ''' empty string, so no DBNull parameter is ever sent from here.
    ''' </summary>
    Private Sub addtextparams(cmd As OleDb.OleDbCommand, ParamArray strvalues() As String)
        For Each strvalue As String In strvalues
            cmd.Parameters.AddWithValue("?", If(strvalue, ""))
        Next
    End Sub

    ''' <summary>
    ''' Entry point for grading the current lab, chosen by lab_type. For DTI, DTM, DTM1 and DTMI the
    ''' user's on-screen choices are written to the lab's table first, because the check that
    ''' follows reads only the table. The other types are graded from what their tables already
    ''' hold. A lab_type that matches no case does nothing at all, so no attempt flag is set and no
    ''' answer file is written.
    ''' </summary>
    Sub save_labanswers()
        Select Case lab_type

            Case "DTI"

                ' Must run before the check: checkansfor_dragdroptype1ques compares the AnsSel
                ' column, which this call fills from the dropped labels.
                save_ansselectedfor_imagedragtype()
                checkansfor_dragdroptype1ques()

            ' The match-type check reads AnsSel from DragNDrop_matchtype, so the labels are stored
            ' before grading, in the same order as for DTI.
            Case "DTM"
                '''Save answers
                save_ansselectedfor_matchtype()

                ''Check the answers
                checkansfor_matchtypeques()

            Case "DTM1"

                ' checkansfor_matchtype1ques reads AnsSel from DragNDrop_matchtype1, so the label
                ' texts are stored first; labels left empty keep whatever value the row already
                ' had.
                save_ansselectedfor_matchtype1()
                checkansfor_matchtype1ques()

            ' DTI1 and DTI2 have no save step here: their result flag is already in the question
            ' table when grading runs.
            Case "DTI1"
                checkansfor_dragimagetype1ques()
            Case "DTI2"
                checkansfor_dragimagetype2ques()
            ' Hotspot labs are graded from the AnsCor flag of the stored click row; nothing is
            ' saved first.
            Case "HS"
                check_hotspotques()
            Case "DTMI"
                ' Stores dragarray1 into Anssel before procto_verifyimagematchtypeans compares
                ' that column with the correct answer.
                save_imagematchtypeans()
                procto_verifyimagematchtypeans()
            ' The w7 grader compares two columns of the lab's waptypeques row and reads no UI
            ' state.
            Case "w7"
                check_windows7lab()
            ' All three WAP variants share one grader, which works from waptypeques and the device
            ' tables.
            Case "WAP", "WAP1", "WAP2"
                check_ansfor_waptypeques()
            ' Control-panel labs copy their stored answer into labcpex_answers inside the grader
            ' before comparing.
            Case "CP"
                check_ansfor_controlpanellabs()
        End Select
    End Sub
    ''' <summary>
    ''' Grades a network lab for the device named by deviceused. Each waptypeques row of the lab
    ''' holds an expected value for one field of one device. Rows for this device, other than
    ''' console rows, are compared with the value now in the device tables, and a match sets that
    ''' row's labsuccess. checkfor_corans then decides completion over every row of the lab, so a
    ''' lab with several devices completes only after each device's rows have matched, across
    ''' however many calls that takes.
    ''' </summary>
    Sub check_ansfor_waptypeques()
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim strdevtype, strdevfldtype, strdevvalue, strdevname As String
        Dim tmpdevvalue As String = ""
        Dim tmpdevfldansvalue As String = ""


        ' The lab index is concatenated into the SQL as a number, so it must be numeric.
        cmd = New OleDb.OleDbCommand("select * from waptypeques where labind=" & lab_ind, con)
        reader = cmd.ExecuteReader
        Do While reader.Read
            ' Columns are read by position: 1 device name, 2 device type, 3 expected value, 4
            ' field type and 6 the key that tells the fetch function which field to return.
            strdevname = reader(1)
            strdevtype = reader(2)
            strdevvalue = reader(3)
            strdevfldtype = reader(4)
            ' A null key becomes an empty string. For an empty key every fetch function returns an
            ' empty string, which matches only an empty expected value.
            tmpdevfldansvalue = IIf(IsDBNull(reader(6)), "", reader(6))
            ' Only rows for the device being checked are graded, and rows whose field type is
            ' "console" are never compared here. labsuccess is only ever set true in this loop,
            ' never cleared.
            If strdevname = deviceused And strdevfldtype <> "console" Then

                ' devtype picks the table the current value comes from. Values with several parts
                ' are joined with '#' in a fixed order, so the expected devvalue must use the same
                ' order and separator to match.
                If strdevtype = "accesspoint" Then
                    tmpdevvalue = fetch_accpoint_info(tmpdevfldansvalue)

                ElseIf strdevtype = "workstation" Then
                    tmpdevvalue = fetch_workstation_info(tmpdevfldansvalue)

                ElseIf strdevtype = "wirelessworkstation" Then
                    tmpdevvalue = fetch_wirelesspc_info(tmpdevfldansvalue)


                ElseIf strdevtype = "server" Then
                    tmpdevvalue = fetch_server_info(tmpdevfldansvalue)

                End If

                'There is No else Case to check

                If tmpdevvalue = strdevvalue Then

                    ' The row is identified by lab, device name and expected value rather than by
                    ' a key, so every row sharing those three values is marked at once.
                    cmd = New OleDb.OleDbCommand("update waptypeques set labsuccess= true where labind=" & lab_ind & _
                                                 " and devname=? and devvalue=?", con)
                    ' Placeholder order is device name, then value, as in the WHERE clause.
                    addtextparams(cmd, deviceused, strdevvalue)
                    cmd.ExecuteNonQuery()
                End If
            End If
        Loop
        ' Closed before checkfor_corans, which opens its own readers on the same connection.
        reader.Close()

        ' Counted after the loop, so rows matched in this call are included in the total.
        If checkfor_corans() = True Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If

    End Sub
    ''' <summary>
    ''' Returns one field of the DHCP server's settings for the grader, joining fields that have
    ''' several parts with '#'. With no server row every part stays empty, so "servipaddmask" yields
    ''' "#" and "dhcpstartendadd" yields "##". A key that is not listed yields an empty string.
    ''' </summary>
    Private Function fetch_server_info(tmpdevfldtype As String) As String
        Dim cmdserv As OleDb.OleDbCommand
        Dim readerserv As OleDb.OleDbDataReader
        Dim tmpvalue As String = ""

        Dim tmpservipadd As String = ""
        Dim tmpservsubnetmask As String = ""
        Dim tmpserverdefgateway As String = ""
        Dim tmpdhcpstartadd As String = ""
        Dim tmpdhcpendadd As String = ""
        Dim tmpdhcpsubnetmask As String = ""
        Dim tmpdhcpdefgateway As String = ""
        Dim tmpdhcpdns1add As String = ""
        Dim tmpdhcpdns2add As String = ""


        ' The query has no lab filter, so whichever row comes back first supplies every value.
        cmdserv = New OleDb.OleDbCommand("select * from dhcpserver_tbl", con)
        readerserv = cmdserv.ExecuteReader
        If readerserv.HasRows Then
            readerserv.Read()
            ' Columns by position: 0 to 2 are the server's own address, mask and gateway; 3 to 8
            ' are the DHCP range start and end, its mask, its gateway and two DNS servers.
            tmpservipadd = readerserv(0)
            tmpservsubnetmask = readerserv(1)
            tmpserverdefgateway = readerserv(2)

            tmpdhcpstartadd = readerserv(3)
            tmpdhcpendadd = readerserv(4)
            tmpdhcpsubnetmask = readerserv(5)
            tmpdhcpdefgateway = readerserv(6)
            tmpdhcpdns1add = readerserv(7)
            tmpdhcpdns2add = readerserv(8)
            Dim tmpdhcpmacadd As String = readerserv(9)
        End If
        readerserv.Close()

        ' Example: with address A and mask M in the row, the key "servipaddmask" returns "A#M",
        ' the form the expected devvalue has to take.
        If tmpdevfldtype = "servipaddmask" Then
            tmpvalue = tmpservipadd & "#" & tmpservsubnetmask
        ElseIf tmpdevfldtype = "serverdefgateway" Then
            tmpvalue = tmpserverdefgateway

        ElseIf tmpdevfldtype = "dhcpstartendadd" Then
            ' Three parts in this order: start, end, then the DHCP subnet mask, e.g. "S#E#M".
            tmpvalue = tmpdhcpstartadd & "#" & tmpdhcpendadd & "#" & tmpdhcpsubnetmask

        ElseIf tmpdevfldtype = "dhcpdefgateway" Then
            tmpvalue = tmpdhcpdefgateway
        ElseIf tmpdevfldtype = "dhcpdns1add" Then
            tmpvalue = tmpdhcpdns1add
        ElseIf tmpdevfldtype = "dhcpdns2add" Then
            tmpvalue = tmpdhcpdns2add

        ElseIf tmpdevfldtype = "userlogin" Then
            ' The login key reads a second table. The first dhcp_userlogin row gives
            ' "name#user#password", and an empty table gives "UA#UA#UA", the same "UA" value the
            ' reset code writes to waptypeques.userans.
            cmdserv = New OleDb.OleDbCommand("select * from dhcp_userlogin", con)
            readerserv = cmdserv.ExecuteReader
            Dim dhcpname, dhcpusername, dhcppassword As String
            If readerserv.HasRows Then
                readerserv.Read()
                dhcpname = readerserv(0)
                dhcpusername = readerserv(1)
                dhcppassword = readerserv(2)
            Else
                dhcpname = "UA"
                dhcpusername = "UA"
                dhcppassword = "UA"
            End If
            readerserv.Close()
            tmpvalue = dhcpname & "#" & dhcpusername & "#" & dhcppassword
        End If
        Return tmpvalue
    End Function
    ''' <summary>
    ''' Returns one IPv4 setting of the workstation named by deviceused from its pcipv4prop row.
    ''' "staticipadd" joins address and mask as "address#mask", and "ipauto" returns "yes" or "no"
    ''' from the Boolean in column 7. If the host has no row, every value is empty, including
    ''' "ipauto", so an expected "no" does not match a missing row.
    ''' </summary>
    Private Function fetch_workstation_info(tmpdevfldtype As String) As String
        Dim cmdws As OleDb.OleDbCommand
        Dim readerws As OleDb.OleDbDataReader
        Dim tmpvalue As String = ""

        Dim tmpsinterfacetype, tmpshostname As String
        Dim tmpsipadd As String = ""
        Dim tmpsmaskadd As String = ""
        Dim tmpsdefgateway As String = ""
        Dim tmpspref_dns As String = ""
        Dim tmpsalt_dns As String = ""

        Dim tmpipauto, tmpdnsauto As Boolean
        Dim strpcipauto As String = ""
        Dim strpcdnsauto As String


        ' Looked up by host name only, with no lab filter; the first matching row is used.
        cmdws = New OleDb.OleDbCommand("select * from pcipv4prop where hostname=?", con)
        addtextparams(cmdws, deviceused)
        readerws = cmdws.ExecuteReader()
        ' Columns 0 to 8 by position: interface type, host name, address, mask, gateway, preferred
        ' DNS, alternate DNS, then the automatic-IP and automatic-DNS flags.
        If readerws.HasRows Then
            readerws.Read()

            tmpsinterfacetype = readerws(0)
            tmpshostname = readerws(1)
            tmpsipadd = readerws(2)
            tmpsmaskadd = readerws(3)
            tmpsdefgateway = readerws(4)
            tmpspref_dns = readerws(5)
            tmpsalt_dns = readerws(6)
            tmpipauto = readerws(7)
            tmpdnsauto = readerws(8)

            ' The Boolean becomes the words "yes" or "no" because the grader compares it as text
            ' with the expected value.
            If tmpipauto = True Then
                strpcipauto = "yes"
            Else
                strpcipauto = "no"
            End If
            If tmpdnsauto = True Then
                strpcdnsauto = "yes"
            Else
                strpcdnsauto = "no"
            End If

        End If
        readerws.Close()


        ' Unknown keys fall through every branch and return an empty string.
        If tmpdevfldtype = "staticipadd" Then
            tmpvalue = tmpsipadd & "#" & tmpsmaskadd
        ElseIf tmpdevfldtype = "defaultgateway" Then
            tmpvalue = tmpsdefgateway
        ElseIf tmpdevfldtype = "dnsprimary" Then
            tmpvalue = tmpspref_dns
        ElseIf tmpdevfldtype = "dnssecondary" Then
            tmpvalue = tmpsalt_dns
        ElseIf tmpdevfldtype = "ipauto" Then
            tmpvalue = strpcipauto
        End If

        Return tmpvalue
    End Function
    ''' <summary>
    ''' Performs the same IPv4 lookup as fetch_workstation_info, but only over rows of the current
    ''' lab. It also handles two wireless keys read from pcwirelessconf: "ssidname" returns column 2
    ''' and "weppass" returns column 4 of the host's row for this lab. Each wireless key runs its
    ''' own query only when asked for. With no row the result is empty.
    ''' </summary>
    Private Function fetch_wirelesspc_info(tmpdevfldtype As String) As String
        Dim cmdws As OleDb.OleDbCommand
        Dim readerws As OleDb.OleDbDataReader
        Dim tmpvalue As String = ""

        Dim tmpsinterfacetype, tmpshostname As String
        Dim tmpsipadd As String = ""
        Dim tmpsmaskadd As String = ""
        Dim tmpsdefgateway As String = ""
        Dim tmpspref_dns As String = ""
        Dim tmpsalt_dns As String = ""

        Dim tmpipauto, tmpdnsauto As Boolean
        Dim strpcipauto As String = ""
        Dim strpcdnsauto As String

        Dim wifinetwork, wifinetmode, wifichannel, wifiencrtype As String
        Dim wifissid As String = ""
        Dim wifipass As String = ""

        ' Unlike the workstation lookup, this one also filters by qid = lab_ind, so another lab's
        ' row for the same host name is never used.
        cmdws = New OleDb.OleDbCommand("select * from pcipv4prop where hostname=? and qid=" & lab_ind, con)
        addtextparams(cmdws, deviceused)
        readerws = cmdws.ExecuteReader()
        If readerws.HasRows Then
            readerws.Read()

            tmpsinterfacetype = readerws(0)
            tmpshostname = readerws(1)
            tmpsipadd = readerws(2)
            tmpsmaskadd = readerws(3)
            tmpsdefgateway = readerws(4)
            tmpspref_dns = readerws(5)
            tmpsalt_dns = readerws(6)
            tmpipauto = readerws(7)
            tmpdnsauto = readerws(8)

            If tmpipauto = True Then
                strpcipauto = "yes"
            Else
                strpcipauto = "no"
            End If
            If tmpdnsauto = True Then
                strpcdnsauto = "yes"
            Else
                strpcdnsauto = "no"
            End If

        End If
        readerws.Close()


        If tmpdevfldtype = "staticipadd" Then
            tmpvalue = tmpsipadd & "#" & tmpsmaskadd
        ElseIf tmpdevfldtype = "defaultgateway" Then
            tmpvalue = tmpsdefgateway
        ElseIf tmpdevfldtype = "dnsprimary" Then
            tmpvalue = tmpspref_dns
        ElseIf tmpdevfldtype = "dnssecondary" Then
            tmpvalue = tmpsalt_dns
        ElseIf tmpdevfldtype = "ipauto" Then
            tmpvalue = strpcipauto
        ElseIf tmpdevfldtype = "ssidname" Then
            ' The wireless query repeats for each key so that no second table is read for the IPv4
            ' keys.
            cmdws = New OleDb.OleDbCommand("select * from pcwirelessconf where hostname=? and qid=" & lab_ind, con)
            addtextparams(cmdws, deviceused)
            readerws = cmdws.ExecuteReader()
            If readerws.HasRows Then
                readerws.Read()
                wifinetwork = readerws(0)
                wifinetmode = readerws(1)
                wifissid = readerws(2)
                wifichannel = readerws(3)
                wifipass = readerws(4)
                wifiencrtype = readerws(5)

            End If
            readerws.Close()
            tmpvalue = wifissid
        ElseIf tmpdevfldtype = "weppass" Then
            cmdws = New OleDb.OleDbCommand("select * from pcwirelessconf where hostname=? and qid=" & lab_ind, con)
            addtextparams(cmdws, deviceused)
            readerws = cmdws.ExecuteReader()
            If readerws.HasRows Then
                readerws.Read()
                wifinetwork = readerws(0)
                wifinetmode = readerws(1)
                wifissid = readerws(2)
                wifichannel = readerws(3)
                wifipass = readerws(4)
                wifiencrtype = readerws(5)

            End If
            readerws.Close()
            tmpvalue = wifipass
        End If

        Return tmpvalue
    End Function
    ''' <summary>
    ''' Returns one access-point setting for the current lab. It always reads the first
    ''' accpoint_setup_autoconfdhcp row and the first accpoint_wireless row for the lab, then picks
    ''' the field named by the key; "macfilter" runs a third query. Missing rows leave their fields
    ''' empty.
    ''' </summary>
    Private Function fetch_accpoint_info(tmpdevfldtype As String) As String
        Dim cmdap As OleDb.OleDbCommand
        Dim readerap As OleDb.OleDbDataReader
        Dim tmpvalue As String = ""

        Dim tmpaplocaladd As String = ""
        Dim tmpapsubnetmask As String = ""
        Dim tmpdhcpstartadd As String = ""
        Dim tmpapleasetime As String = ""
        Dim tmpstaticdns1 As String = ""
        Dim tmpstaticdns2 As String = ""
        Dim tmpstaticdns, tmpdhcpmacadd, tmpapconf, tmpapnetmode As String
        Dim tmpapnetname As String = ""
        Dim tmpapnetchannel As String = ""
        Dim tmpapbroadcast As String = ""
        Dim tmpapsecmode As String = ""
        Dim tmpapmacfilter, tmpaphostname As String
        Dim tmpapsecpass As String = ""
        Dim apipeof As String = ""

        ' Column order by position: 0 local address, 1 mask, 2 DHCP start, 3 the value paired with
        ' the start for "apdhcpadd", 4 lease time, 5 and 6 the two static DNS servers.
        cmdap = New OleDb.OleDbCommand("select * from accpoint_setup_autoconfdhcp where qid=" & lab_ind, con)
        readerap = cmdap.ExecuteReader
        If readerap.HasRows Then
            readerap.Read()
            tmpaplocaladd = readerap(0)
            tmpapsubnetmask = readerap(1)
            tmpdhcpstartadd = readerap(2)
            apipeof = readerap(3)
            tmpapleasetime = readerap(4)
            tmpstaticdns1 = readerap(5)
            tmpstaticdns2 = readerap(6)
            tmpstaticdns = readerap(7)
            tmpdhcpmacadd = readerap(8)
        End If
        readerap.Close()

        ' Wireless columns by position: 0 configuration, 1 network mode, 2 network name, 3
        ' channel, 4 broadcast, 5 security mode, 6 MAC filter, 7 host name, 8 security password.
        cmdap = New OleDb.OleDbCommand("select * from accpoint_wireless where qid=" & lab_ind, con)
        readerap = cmdap.ExecuteReader
        If readerap.HasRows Then
            readerap.Read()
            tmpapconf = readerap(0)
            tmpapnetmode = readerap(1)
            tmpapnetname = readerap(2)
            tmpapnetchannel = readerap(3)
            tmpapbroadcast = readerap(4)
            tmpapsecmode = readerap(5)
            tmpapmacfilter = readerap(6)
            tmpaphostname = readerap(7)
            tmpapsecpass = readerap(8)
        End If
        readerap.Close()
        ' Multi-part keys join with '#': "aplocalipaddmask" gives "address#mask" and "apdhcpadd"
        ' gives "start#column3".
        If tmpdevfldtype = "aplocalipaddmask" Then
            tmpvalue = tmpaplocaladd & "#" & tmpapsubnetmask
        ElseIf tmpdevfldtype = "apdhcpadd" Then
            tmpvalue = tmpdhcpstartadd & "#" & apipeof
        ElseIf tmpdevfldtype = "clientleasetime" Then
            tmpvalue = tmpapleasetime
        ElseIf tmpdevfldtype = "staticdns1" Then
            tmpvalue = tmpstaticdns1

        ElseIf tmpdevfldtype = "staticdns2" Then
            tmpvalue = tmpstaticdns2

        ElseIf tmpdevfldtype = "ssidname" Then
            tmpvalue = tmpapnetname

        ElseIf tmpdevfldtype = "weppass" Then
            tmpvalue = tmpapsecpass
        ElseIf tmpdevfldtype = "wireless_channel" Then
            tmpvalue = tmpapnetchannel

        ElseIf tmpdevfldtype = "ssidbr" Then
            tmpvalue = tmpapbroadcast

        ElseIf tmpdevfldtype = "wepmode" Then
            tmpvalue = tmpapsecmode

        ElseIf tmpdevfldtype = "macfilter" Then
            ' Only entries the user made (userstatus yes) that have a real client MAC are listed;
            ' rows whose clientmacaddr is 'NA' are left out.
            cmdap = New OleDb.OleDbCommand("select * from accpoint_macfilter where qid=" & lab_ind & " and userstatus=yes " & _
                                           "and clientmacaddr<>'NA'", con)
            readerap = cmdap.ExecuteReader
            Do While readerap.Read
                Dim tmpdname, tmpstatus As String
                Dim tmppermit As Boolean
                tmpdname = readerap(1)
                tmppermit = readerap(3)
                If tmppermit = True Then
                    tmpstatus = "yes"
                Else
                    tmpstatus = "no"
                End If

                ' Each entry adds "name#yes#" or "name#no#", by its permit flag. Example: entries
                ' (pc1, permitted) and (pc2, not permitted) build "pc1#yes#pc2#no#" in the order
                ' the rows are read.
                tmpvalue = tmpvalue & tmpdname & "#" & tmpstatus & "#"
            Loop
            readerap.Close()
            ' The trailing '#' is cut, so the example becomes "pc1#yes#pc2#no". With no entries
            ' the value stays empty and Left is never called on it.
            If tmpvalue <> "" Then
                tmpvalue = Microsoft.VisualBasic.Left(tmpvalue, (Len(tmpvalue) - 1))
            End If

        End If

        Return tmpvalue
    End Function

    ''' <summary>
    ''' Marks the current lab as attempted and completed, in labex_expln for the default profile or
    ''' in lab_conf for a named one, then writes the answer file. The row must already exist: an
    ''' update that matches no row changes nothing and raises no error.
    ''' </summary>
    Private Sub update_labanswerstable()
        Dim cmdlab As OleDb.OleDbCommand

        ' An empty name and "DefaultProfile" take the same path; the third branch covers every
        ' other name.
        If gstrlabprofile = "" Then

            cmdlab = New OleDb.OleDbCommand("update labex_expln set last_attempted=yes ,lab_completed = yes " & _
                                                 "where labind=" & lab_ind, con)
            cmdlab.ExecuteNonQuery()
        ElseIf gstrlabprofile = "DefaultProfile" Then
            cmdlab = New OleDb.OleDbCommand("update labex_expln set last_attempted=yes ,lab_completed = yes " & _
                                                 "where labind=" & lab_ind, con)
            cmdlab.ExecuteNonQuery()
        ElseIf gstrlabprofile <> "" And gstrlabprofile <> "DefaultProfile" Then

            Dim profind As Integer
            ' If the name is not in lab_profconfig, fetch_profindex returns 0, so the update
            ' targets profind 0.
            profind = fetch_profindex()
            cmdlab = New OleDb.OleDbCommand("update lab_conf set last_attempted=yes ,lab_completed = yes " & _
                                                 "where labind=" & lab_ind & " and profind=" & profind, con)
            cmdlab.ExecuteNonQuery()


        End If
        'general updation of attempted config file from the list in main form 
        save_labattemptedconfigfile()
    End Sub
    ''' <summary>
    ''' Uses the same routing as update_labanswerstable, but records the attempt with lab_completed
    ''' set to no. A failed attempt therefore still counts as attempted and still has its answers
    ''' saved to file.
    ''' </summary>
    Private Sub update_labanswerstable_notcompleted()
        Dim cmdlab As OleDb.OleDbCommand


        If gstrlabprofile = "" Then
            cmdlab = New OleDb.OleDbCommand("update labex_expln set last_attempted=yes ,lab_completed = no " & _
                                                 "where labind=" & lab_ind, con)
            cmdlab.ExecuteNonQuery()
        ElseIf gstrlabprofile = "DefaultProfile" Then
            cmdlab = New OleDb.OleDbCommand("update labex_expln set last_attempted=yes ,lab_completed = no " & _
                                                 "where labind=" & lab_ind, con)
            cmdlab.ExecuteNonQuery()
        ElseIf gstrlabprofile <> "" And gstrlabprofile <> "DefaultProfile" Then


            Dim profind As Integer
            ' Same profile lookup as in the completed path; an unknown name again gives profind 0.
            profind = fetch_profindex()
            cmdlab = New OleDb.OleDbCommand("update lab_conf set last_attempted=yes ,lab_completed = no " & _
                                                 "where labind=" & lab_ind & " and profind=" & profind, con)
            cmdlab.ExecuteNonQuery()


        End If
        'general updation of attempted config file from the list in main form 
        save_labattemptedconfigfile()

    End Sub
    ''' <summary>
    ''' Looks up the profind of gstrlabprofile in lab_profconfig by name. It returns 0 when no
    ''' profile has that name. With several rows of the same name, the first one read wins. No
    ''' return type is declared, so callers receive an Object holding an Integer.
    ''' </summary>
    Public Function fetch_profindex()
        Dim cmdp As New OleDb.OleDbCommand("select * from lab_profconfig where profname=?", con)
        ' Bound as a parameter, so a profile name containing quotes cannot break the query.
        addtextparams(cmdp, gstrlabprofile)
        Dim rp As OleDb.OleDbDataReader = cmdp.ExecuteReader
        Dim profind As Integer
        If rp.HasRows Then
            rp.Read()
            profind = rp("profind")
        End If
        rp.Close()
        Return profind

    End Function
    ''' <summary>
    ''' Returns True when every waptypeques row of the current lab has labsuccess set. It compares
    ''' two counts: all rows against successful rows. Example: 4 rows with 3 matched gives 4
    ''' &lt;&gt; 3, so False. A lab with no rows gives 0 = 0, so it counts as correct.
    ''' </summary>
    Private Function checkfor_corans() As Boolean
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim tmptotrecs, tmptotcorecs As Integer

        cmd = New OleDb.OleDbCommand("select count(*) from waptypeques where labind=" & lab_ind, con)
        reader = cmd.ExecuteReader
        reader.Read()
        tmptotrecs = reader(0)
        reader.Close()

        ' Counts only rows whose labsuccess is yes; rows never matched, or reset to No, are
        ' excluded.
        cmd = New OleDb.OleDbCommand("SELECT count(*) FROM waptypeques where labind=" & lab_ind & " and labsuccess = yes ", con)
        reader = cmd.ExecuteReader
        reader.Read()
        tmptotcorecs = reader(0)
        reader.Close()

        If tmptotrecs = tmptotcorecs Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Writes each entry of dragarray1 as the Anssel of the slot whose ImgInd is one higher. The
    ''' loop stops at UBound - 1, so with dragarray1 holding five entries (indices 0 to 4), only
    ''' indices 0 to 3 are written, to ImgInd 1 to 4.
    ''' </summary>
    Private Sub save_imagematchtypeans()
        Dim cmd As OleDb.OleDbCommand
        Dim intind As Integer
        For intind = 0 To UBound(dragarray1) - 1
            cmd = New OleDb.OleDbCommand("update DragNDrop_imagematchtype set Anssel=? where Qid=" & lab_ind & " and ImgInd=" & intind + 1, con)
            ' A Nothing entry is stored as an empty string by addtextparams.
            addtextparams(cmd, dragarray1(intind))
            cmd.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Grades a control-panel lab by comparing the whole stored user answer string with the correct
    ''' one, character for character. Either way the result is recorded, and savecpanstofile later
    ''' writes the same user string to the answer file.
    ''' </summary>
    Private Sub check_ansfor_controlpanellabs()
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim strcorans As String = ""
        Dim struserans As String = ""
        ' MiveMex's sim forms (the alc, wu1 and w10 labs) store the answer in tbl_sim1quesans under
        ' qid = lab_ind; it becomes the lab's labuseranswers, which this check and the file read.
        cmd = New OleDb.OleDbCommand("select userans from tbl_sim1quesans where qid=?", con)
        ' If tbl_sim1quesans has no row for the lab, labuseranswers keeps whatever it held before.
        cmd.Parameters.AddWithValue("?", lab_ind)
        reader = cmd.ExecuteReader
        If reader.Read() Then
            cmd = New OleDb.OleDbCommand("update labcpex_answers set labuseranswers=? where labind=?", con)
            cmd.Parameters.AddWithValue("?", CStr(reader(0)))
            cmd.Parameters.AddWithValue("?", lab_ind)
            cmd.ExecuteNonQuery()
        End If
        reader.Close()
        cmd = New OleDb.OleDbCommand("select * from labcpex_answers where labind=" & lab_ind, con)
        reader = cmd.ExecuteReader
        If reader.HasRows Then
            reader.Read()
            ' Column 1 holds the correct answer and column 2 the user's. With no row both stay
            ' empty and compare equal, so the lab is marked completed.
            strcorans = reader(1)
            struserans = reader(2)
        End If
        reader.Close()
        If strcorans = struserans Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
    End Sub
    ''' <summary>
    ''' Grades a w7 lab from the first waptypeques row of the lab: the value in column 7 must equal
    ''' the expected value in column 3. With no row both sides stay empty and compare equal, so the
    ''' lab is marked completed.
    ''' </summary>
    Private Sub check_windows7lab()
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim struserans As String = ""
        Dim strcorans As String = ""
        cmd = New OleDb.OleDbCommand("select * from waptypeques where labind=" & lab_ind, con)
        reader = cmd.ExecuteReader
        If reader.HasRows Then
            reader.Read()
            struserans = reader(7)
            strcorans = reader(3)
        End If
        reader.Close()
        If struserans = strcorans Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
    End Sub
    ''' <summary>
    ''' Passes a DTMI lab only when, on every slot that has an image (Aimgpath not 'NA'), column 2
    ''' equals column 3. The first mismatch ends the scan. With no such rows the lab counts as
    ''' correct.
    ''' </summary>
    Private Sub procto_verifyimagematchtypeans()
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim strans As String = ""
        Dim stranssel As String = ""
        Dim blncorrect As Boolean = True
        cmd = New OleDb.OleDbCommand("select * from DragNDrop_imagematchtype where Qid=" & lab_ind & " and Aimgpath<>'NA'", con)
        reader = cmd.ExecuteReader
        Do While reader.Read
            strans = reader(2)
            stranssel = reader(3)
            ' Exact, case-sensitive text comparison of the two columns.
            If strans <> stranssel Then
                blncorrect = False
                Exit Do
            End If
        Loop
        reader.Close()
        If blncorrect = True Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
    End Sub
    ''' <summary>
    ''' Takes the AnsCor flag of the first HsIconcoord row for the lab. No row leaves the flag
    ''' False, so a lab with no stored click is recorded as not completed; the HS reset deletes
    ''' these rows.
    ''' </summary>
    Private Sub check_hotspotques()
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        cmd = New OleDb.OleDbCommand("select AnsCor from HsIconcoord where Qid=" & lab_ind, con)
        reader = cmd.ExecuteReader
        Dim blnanscor As Boolean
        If reader.HasRows Then
            reader.Read()
            blnanscor = reader(0)
        End If
        reader.Close()
        If blnanscor = True Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
    End Sub
    ''' <summary>
    ''' Every answer row (Answer not 'NA') must hold a selection equal to its Answer, ignoring case
    ''' through UCase. A null AnsSel becomes empty and fails against any non-empty answer. Example:
    ''' Answer "Ram" with AnsSel "RAM" passes. Zero answer rows pass.
    ''' </summary>
    Private Sub checkansfor_matchtype1ques()
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim blncorrect As Boolean = True
        cmd = New OleDb.OleDbCommand("select Answer,AnsSel from DragNDrop_matchtype1 where Qid=" & lab_ind & " and Answer<> 'NA'", con)
        reader = cmd.ExecuteReader
        Do While reader.Read
            Dim stranswer As String = reader("Answer")
            Dim stranssel As String = IIf(IsDBNull(reader("AnsSel")), "", reader("AnsSel"))
            If UCase(stranssel) <> UCase(stranswer) Then
                blncorrect = False
                Exit Do
            End If
        Loop
        reader.Close()
        If blncorrect = True Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
    End Sub
    ''' <summary>
    ''' Saves the text of each visible, non-empty label in lbldragtype2ans as the AnsSel of the row
    ''' whose AnsInd is one more than the label's index. Only indices 0 to 9 are read, so the array
    ''' must hold at least ten labels. Empty labels leave their row unchanged, so a value saved
    ''' earlier stays.
    ''' </summary>
    Private Sub save_ansselectedfor_matchtype1()
        If lbldragtype2ans IsNot Nothing Then
            Dim strans As String
            For intind As Integer = 0 To 9
                If lbldragtype2ans(intind).Visible Then
                    strans = lbldragtype2ans(intind).Text
                    ' Single quotes are doubled because the text goes straight into a quoted SQL
                    ' literal; "it's" is stored through the literal 'it''s'.
                    strans = Replace(strans, "'", "''")
                    If strans <> "" Then
                        Dim cmd As New OleDb.OleDbCommand("update DragNDrop_matchtype1 set Anssel='" & strans & "' where Qid=" & lab_ind & " and AnsInd=" & intind + 1, con)
                        cmd.ExecuteNonQuery()
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Pairs the visible question rows, in the order the query returns them, with the labels of
    ''' lbldragtype2ans, using a counter that moves on only after a non-empty label. A label whose
    ''' trimmed text equals the row's Question stores that row's AnsSrno for slot counter + 1; any
    ''' other text stores the label's Tag number. An empty label keeps the counter still, so the
    ''' next row is compared with the same label.
    ''' </summary>
    Private Sub save_ansselectedfor_matchtype()
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim intind As Short = 0
        cmd = New OleDb.OleDbCommand("Select AnsSrno,Question from DragNDrop_matchtype where QID=" & lab_ind & " and Quesctlvisible=yes", con)
        reader = cmd.ExecuteReader
        If reader.HasRows Then
            Do While reader.Read
                ' Val turns a missing or non-numeric Tag into 0. Example: labels "Q1" and "X" (Tag
                ' 4) against rows Q1 and Q2 store Q1's AnsSrno in slot 1 and 4 in slot 2.
                Dim intrandno As Short = CShort(Val(lbldragtype2ans(intind).Tag))
                Dim strlabeltext As String = Trim(lbldragtype2ans(intind).Text)
                Dim strquestion As String = reader("Question")
                strquestion = Trim(strquestion)
                If strlabeltext <> "" Then
                    If strlabeltext = strquestion Then
                        ' The stored number is the row's own AnsSrno, so checkansfor_matchtypeques
                        ' sees the slot as correct only when AnsSel equals AnsSrno.
                        cmd = New OleDb.OleDbCommand("update DragNDrop_matchtype set AnsSel=" & reader("AnsSrno") & " where QID=" & lab_ind & " and AnsSrno=" & intind + 1, con)
                        cmd.ExecuteNonQuery()
                    ElseIf strlabeltext <> reader("Question") Then
                        cmd = New OleDb.OleDbCommand("update DragNDrop_matchtype set AnsSel=" & intrandno & " where QID=" & lab_ind & " and AnsSrno=" & intind + 1, con)
                        cmd.ExecuteNonQuery()
                    End If
                    intind += 1
                End If
            Loop
            reader.Close()
        End If
    End Sub
    ''' <summary>
    ''' Passes the lab when, for every row flagged AnsCor, AnsSel equals that row's own AnsSrno, the
    ''' number save_ansselectedfor_matchtype stores when the right question was dropped. The first
    ''' mismatch stops the scan. No flagged rows means a pass.
    ''' </summary>
    Private Sub checkansfor_matchtypeques()
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim blncorrect As Boolean = True
        cmd = New OleDb.OleDbCommand("select AnsSrno,AnsSel from DragNDrop_matchtype where Qid=" & lab_ind & " and AnsCor=yes", con)
        reader = cmd.ExecuteReader
        Do While reader.Read
            If reader("AnsSrno") <> reader("AnsSel") Then
                blncorrect = False
                Exit Do
            End If
        Loop
        If blncorrect = True Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
        reader.Close()
    End Sub
    ''' <summary>
    ''' Uses the same pairing as save_ansselectedfor_matchtype, here for image drag labs with
    ''' lbldragans and DragNDrop_ImageType. A correct drop stores the row's AnsSrNo and a wrong one
    ''' the label's Tag number. The counter is only used while it is below UBound(lbldragans), so
    ''' the label at the last index is never read: with labels 0 to 5, only 0 to 4 are paired with
    ''' rows.
    ''' </summary>
    Private Sub save_ansselectedfor_imagedragtype()
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim intind As Short = 0
        If lbldragans IsNot Nothing Then
            Dim intrandno As Short
            Dim strlabeltext, stranswer As String
            Dim intupper As Integer = UBound(lbldragans)
            cmd = New OleDb.OleDbCommand("Select AnsSrNo,Answer from DragNDrop_ImageType where QID=" & lab_ind & " and AnsCtlVisible=yes", con)
            reader = cmd.ExecuteReader
            If reader.HasRows Then
                Do While reader.Read
                    If intind < intupper Then
                        ' Val turns a non-numeric Tag into 0, which never equals a nonzero correct
                        ' number.
                        intrandno = CShort(Val(lbldragans(intind).Tag))
                        strlabeltext = Trim(lbldragans(intind).Text)
                        stranswer = reader("Answer")
                        If strlabeltext <> "" Then
                            ' "PlaceHolder" means nothing was dropped there. Storing 0 keeps that
                            ' slot from ever matching, because checkansfor_dragdroptype1ques
                            ' grades only rows whose dispcoranssrno is not 0.
                            ' delete_labtype_entries resets AnsSel to the same 0.
                            If lbldragans(intind).Text = "PlaceHolder" Then
                                cmd = New OleDb.OleDbCommand("update DragNDrop_ImageType set AnsSel = 0 where QID=" & lab_ind & " and AnsSrNo=" & intind + 1, con)
                                cmd.ExecuteNonQuery()
                            ElseIf strlabeltext = stranswer Then
                                cmd = New OleDb.OleDbCommand("update DragNDrop_ImageType set AnsSel=" & reader("AnsSrNo") & " where QID=" & lab_ind & " and AnsSrNo=" & intind + 1, con)
                                cmd.ExecuteNonQuery()
                            ElseIf strlabeltext <> reader("Answer") Then
                                cmd = New OleDb.OleDbCommand("update DragNDrop_ImageType set AnsSel=" & intrandno & " where QID=" & lab_ind & " and AnsSrNo=" & intind + 1, con)
                                cmd.ExecuteNonQuery()
                            End If
                            intind += 1
                        End If
                    End If
                Loop
            End If
            reader.Close()
        End If
    End Sub
    ''' <summary>
    ''' Passes when every row with a nonzero dispcoranssrno has AnsSel equal to it; rows whose
    ''' dispcoranssrno is 0 are not graded. Example: dispcoranssrno 3 with AnsSel 3 passes, while
    ''' AnsSel 0 from an empty drop fails.
    ''' </summary>
    Private Sub checkansfor_dragdroptype1ques()
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim blncorrect As Boolean = True
        cmd = New OleDb.OleDbCommand("SELECT dispcoranssrno,AnsSel FROM DragNDrop_ImageType where QId = " & lab_ind & " and dispcoranssrno<>0", con)
        reader = cmd.ExecuteReader
        Do While reader.Read
            If reader("Dispcoranssrno") <> reader("AnsSel") Then
                blncorrect = False
                Exit Do
            End If
        Loop
        If blncorrect = True Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
        reader.Close()
    End Sub
    ''' <summary>
    ''' Reads the Boolean in column 6 of the lab's first DragNDrop_Imagetype1qus row as the result;
    ''' nothing is compared here. No row counts as not completed. The DTI1 reset sets userans to no.
    ''' </summary>
    Private Sub checkansfor_dragimagetype1ques()
        Dim cmd As New OleDb.OleDbCommand("select * from DragNDrop_Imagetype1qus where qid=" & lab_ind, con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim blnuserans As Boolean
        If reader.HasRows Then
            reader.Read()
            blnuserans = reader(6)
        End If
        reader.Close()
        If blnuserans = True Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
    End Sub
    ''' <summary>
    ''' Same as the DTI1 check, reading the userans column by name. Only the first row read decides,
    ''' though the table can hold one row per SubQID.
    ''' </summary>
    Private Sub checkansfor_dragimagetype2ques()
        Dim cmd As New OleDb.OleDbCommand("select * from DragNDrop_Imagetype2qus where qid=" & lab_ind, con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim blnuserans As Boolean
        If reader.HasRows Then
            reader.Read()
            blnuserans = reader("userans")
        End If
        reader.Close()
        If blnuserans = True Then
            update_labanswerstable()
        Else
            update_labanswerstable_notcompleted()
        End If
    End Sub

    Sub save_useransto_waptable1()

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim strans As String = ""
        Dim strdevfldtype As String = ""
        Dim strdevtype As String = ""
        cmd = New OleDb.OleDbCommand("select * from waptypeques where qid=" & lab_ind, con)
        reader = cmd.ExecuteReader
        While reader.Read
            strans = reader(3)
            strdevfldtype = reader(4)
            strdevtype = reader(1)
        End While
        reader.Close()

    End Sub
    ''' <summary>
    ''' Clears the user's answers for one lab, chosen by the lab type in column 2 of its labex_expln
    ''' row. A lab without a row, or of an unlisted type, is left untouched. The drag types reset
    ''' their selection columns to 0, Null or 'NA'. DTI1 and DTI2 also delete their rows in the
    ''' matching userans table, and HS deletes its click rows. For WAP and CP labs the helpers clear
    ''' every lab of that kind, not only intlabind.
    ''' </summary>
    Sub delete_labtype_entries(intlabind As Integer)

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim strlabtype As String = ""

        cmd = New OleDb.OleDbCommand("select * from labex_expln where labind=" & intlabind, con)
        reader = cmd.ExecuteReader
        If reader.HasRows Then
            reader.Read()
            strlabtype = reader(2)
        End If
        reader.Close()
        Select Case strlabtype

            Case "DTI"
                ' AnsSel 0 matches no nonzero dispcoranssrno, so a reset DTI lab fails until
                ' answered again.
                cmd = New OleDb.OleDbCommand("update DragNDrop_ImageType set AnsRnd=0,AnsSel=0 where qid=" & intlabind, con)
                cmd.ExecuteNonQuery()
            Case "DTM"
                cmd = New OleDb.OleDbCommand("UPDATE DragNDrop_matchtype SET AnsRand  = 0,AnsSel = 0 where qid=" & intlabind, con)
                cmd.ExecuteNonQuery()
            Case "DTM1"
                ' Null here is read back as an empty selection by checkansfor_matchtype1ques and
                ' save_matchtype1anstofile.
                cmd = New OleDb.OleDbCommand("update DragNDrop_matchtype1 set AnsSel=Null where qid=" & intlabind, con)
                cmd.ExecuteNonQuery()
            Case "DTI1"
                ' Setting userans to no makes checkansfor_dragimagetype1ques record the lab as not
                ' completed until the flag is set again.
                cmd = New OleDb.OleDbCommand("update DragNDrop_Imagetype1qus set userans=no where qid=" & intlabind, con)
                cmd.ExecuteNonQuery()
                cmd = New OleDb.OleDbCommand("delete from DragNDrop_Imagetype1userans where qid=" & intlabind, con)
                cmd.ExecuteNonQuery()

            Case "DTI2"
                cmd = New OleDb.OleDbCommand("update DragNDrop_Imagetype2qus set userans=no where qid=" & intlabind, con)
                cmd.ExecuteNonQuery()
                cmd = New OleDb.OleDbCommand("delete from DragNDrop_Imagetype2userans where qid=" & intlabind, con)
                cmd.ExecuteNonQuery()

            Case "HS"
                ' With no rows left, check_hotspotques reads AnsCor as False.
                cmd = New OleDb.OleDbCommand("delete from HsIconCoord where qid=" & intlabind, con)
                cmd.ExecuteNonQuery()

            Case "DTMI"
                cmd = New OleDb.OleDbCommand("update DragNDrop_imagematchtype set AnsSel='NA' where qid=" & intlabind, con)
                cmd.ExecuteNonQuery()
            Case "w7"
                ' Marks every waptypeques row of this lab with userans 'UA'; labsuccess is left as
                ' it is.
                cmd = New OleDb.OleDbCommand("update waptypeques set userans='UA' where labind=?", con)
                cmd.Parameters.AddWithValue("?", intlabind)
                cmd.ExecuteNonQuery()
            Case "WAP", "WAP1", "WAP2"

                ' Clears the device tables of every network lab, not only this one.
                delete_wirelesstabledet()

            Case "CP"

                ' Clears the user answers of every control-panel lab.
                del_cptable_entry()
        End Select
    End Sub
    ''' <summary>
    ''' Writes the current lab's answers to a file under App_path()\lab_conf and records the file
    ''' name in the row that the update routine just changed. The name is built from lab_ind and the
    ''' profile: lab 12 with profile index 3 gives a name ending in _12-3.con, and the default
    ''' profile gives one ending in _12-def.con. Only the types in the outer list get a file; WAP1,
    ''' WAP2 and DTMI labs write none.
    ''' </summary>
    Sub save_labattemptedconfigfile()
        Dim strconfigfilename As String = ""
        Dim profind As Integer

        Dim cmd As OleDb.OleDbCommand
        Select Case lab_type

            Case "DTI", "DTM", "DTM1", "DTI1", "DTI2", "HS", "w7", "WAP", "CP"

                ''Check if same profile and then find the profile index and form the config_filename

                If gstrlabprofile <> "" And gstrlabprofile <> "DefaultProfile" Then
                    ' An unknown profile name gives index 0, so the name ends in -0.con.
                    profind = fetch_profindex()
                    strconfigfilename = "aplus_" & lab_ind & "-" & profind & ".con"
                    cmd = New OleDb.OleDbCommand("update lab_conf set lab_conf_filename='" & strconfigfilename & "' where labind=" & lab_ind & " and profind=" & profind, con)
                    cmd.ExecuteNonQuery()
                ElseIf gstrlabprofile = "" Or gstrlabprofile = "DefaultProfile" Then
                    ' An empty name and "DefaultProfile" share the -def file, so switching between
                    ' them reuses one file.
                    strconfigfilename = "aplus_" & lab_ind & "-def" & ".con"
                    cmd = New OleDb.OleDbCommand("update labex_expln set lab_conf_filename='" & strconfigfilename & "' where labind=" & lab_ind, con)
                    cmd.ExecuteNonQuery()
                End If
                'now create a file with content
                ''The above stmts are used to retrieve the filename 

                Dim strnewfilepath As String = App_path() & "\lab_conf\" & strconfigfilename

                ' Any earlier file of that name is deleted first, so the file holds only this
                ' attempt's answers.
                If File.Exists(strnewfilepath) Then
                    File.Delete(strnewfilepath)
                End If

                ' File.CreateText opens a new UTF-8 file, and the Using block disposes the writer
                ' even if a save routine throws.
                Using sw As StreamWriter = File.CreateText(strnewfilepath)

                    ' Each type writes its own line format. The WAP lines are the ones
                    ' fetchwapansfromfile parses back into tables.
                    Select Case lab_type
                        Case "DTI"
                            save_imagetypeanstofile(sw)
                        Case "DTM"
                            save_matchtypeanstofile(sw)
                        Case "DTM1"
                            save_matchtype1anstofile(sw)
                        Case "DTI1"
                            save_imagetype1anstofile(sw)
                        Case "DTI2"
                            save_imagetype2anstofile(sw)
                        Case "HS"
                            save_hotspotanstofile(sw)
                        Case "DTMI"

                        Case "w7"
                            savew7anstofile(sw)
                        Case "WAP"
                            savewapanstofile(sw)
                        Case "CP"
                            savecpanstofile(sw)
                    End Select

                    sw.Close()

                End Using

        End Select

    End Sub
    ''' <summary>
    ''' Writes the user's answer string from column 2 of labcpex_answers as a single line, or an
    ''' empty line when the lab has no row.
    ''' </summary>
    Private Sub savecpanstofile(sw As StreamWriter)
        Dim stranswers As String = ""
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        cmd = New OleDb.OleDbCommand("select * from labcpex_answers where labind=" & lab_ind, con)
        reader = cmd.ExecuteReader
        If reader.HasRows Then
            reader.Read()
            stranswers = reader(2)
        End If
        reader.Close()
        sw.WriteLine(stranswers)
    End Sub
    ''' <summary>
    ''' Writes column 7 of the lab's first waptypeques row, the value check_windows7lab compares, as
    ''' a single line.
    ''' </summary>
    Private Sub savew7anstofile(sw As StreamWriter)
        Dim stranswers As String = ""
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        cmd = New OleDb.OleDbCommand("select * from waptypeques where labind=" & lab_ind, con)
        reader = cmd.ExecuteReader
        If reader.HasRows Then
            reader.Read()
            stranswers = reader(7)
        End If
        reader.Close()
        sw.WriteLine(stranswers)
    End Sub
    ''' <summary>
    ''' Writes one line per visible answer, ordered by AnsSrNo, as "dti: srno:selected:random", each
    ''' followed by an empty line. Example: slot 2 with AnsSel 5 and AnsRnd 1 writes "dti: 2:5:1".
    ''' </summary>
    Private Sub save_imagetypeanstofile(sw As StreamWriter)

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim intansrno, intansselected, intrandno As Integer

        cmd = New OleDb.OleDbCommand("select * from DragNDrop_ImageType where Qid=" & lab_ind & " and AnsCtlVisible=Yes order by AnsSrNo", con)
        reader = cmd.ExecuteReader
        Do While reader.Read
            intansrno = reader("AnsSrNo")
            intansselected = reader("AnsSel")
            intrandno = reader("AnsRnd")

            sw.WriteLine("dti: " & intansrno & ":" & intansselected & ":" & intrandno)
            sw.WriteLine()


        Loop
        reader.Close()

    End Sub
    ''' <summary>
    ''' Writes one "dtm: srno:selected:random" line per row, ordered by AnsSrno, with no blank line
    ''' between rows.
    ''' </summary>
    Private Sub save_matchtypeanstofile(sw As StreamWriter)

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim intansrno, intansselected, intrandno As Integer

        cmd = New OleDb.OleDbCommand("select * from DragNDrop_matchtype where Qid=" & lab_ind & " and AnsCtlVisible=Yes order by AnsSrNo", con)
        reader = cmd.ExecuteReader
        Do While reader.Read
            intansrno = reader("AnsSrno")
            intansselected = reader("AnsSel")
            intrandno = reader("AnsRand")
            sw.WriteLine("dtm: " & intansrno & ":" & intansselected & ":" & intrandno)


        Loop
        reader.Close()

    End Sub
    ''' <summary>
    ''' Writes one "dtm1: index:text" line per answer row, ordered by AnsInd. A null selection gives
    ''' an empty text, e.g. "dtm1: 3:" for an unfilled slot.
    ''' </summary>
    Private Sub save_matchtype1anstofile(sw As StreamWriter)
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        Dim intansind As Integer

        Dim strchoosedtext As String
        Dim strans As String = ""

        cmd = New OleDb.OleDbCommand("select AnsInd,Answer,AnsSel from DragNDrop_matchtype1 where Qid=" & lab_ind & " and Answer<>'NA' order by AnsInd", con)
        reader = cmd.ExecuteReader
        Do While reader.Read
            intansind = reader(0)
            strchoosedtext = IIf(IsDBNull(reader("AnsSel")), "", reader("AnsSel"))

            sw.WriteLine("dtm1: " & intansind & ":" & strchoosedtext)

        Loop
        reader.Close()


    End Sub
    ''' <summary>
    ''' Writes two lines. The first holds the first saved placement (top, left, width, height, image
    ''' index and lab) after "dti1 : ". The second holds the lab's userans flag, e.g.
    ''' "imagetype1userans : True:12" for lab 12. Only the first row of each table is written.
    ''' </summary>
    Private Sub save_imagetype1anstofile(sw As StreamWriter)

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        cmd = New OleDb.OleDbCommand("select * from DragNDrop_Imagetype1userans where Qid=" & lab_ind, con)
        reader = cmd.ExecuteReader
        If reader.HasRows Then
            reader.Read()

            Dim singtop, sngleft, sngwidth, sngheight As Single
            Dim inttmpimgind As Integer
            singtop = reader("ctltop")
            sngleft = reader("ctlleft")
            sngwidth = reader("Ctlwidth")
            sngheight = reader("Ctlheight")
            inttmpimgind = reader("imgind")
            sw.WriteLine("dti1 : " & singtop & ":" & sngleft & ":" & sngwidth & ":" & sngheight & ":" & inttmpimgind & ":" & lab_ind)

        End If
        reader.Close()

        cmd = New OleDb.OleDbCommand("select * from DragNDrop_Imagetype1qus where Qid=" & lab_ind, con)
        reader = cmd.ExecuteReader
        If reader.HasRows Then
            reader.Read()

            Dim userans As Boolean
            userans = reader("userans")
            sw.WriteLine("imagetype1userans : " & userans & ":" & lab_ind)
        End If
        reader.Close()
    End Sub
    ''' <summary>
    ''' Writes one "dti2 : " line for every saved placement of the lab, carrying geometry, image
    ''' index, control index, lab and sub-question. Then it writes the first question row's userans
    ''' flag, in the same form as the DTI1 flag line.
    ''' </summary>
    Private Sub save_imagetype2anstofile(sw As StreamWriter)

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        cmd = New OleDb.OleDbCommand("select * from DragNDrop_Imagetype2userans where Qid=" & lab_ind, con)


        reader = cmd.ExecuteReader
        Do While reader.Read()
            Dim singtop, sngleft, sngwidth, sngheight As Single
            Dim intimgind, intctlind As Integer

            Dim intsubqid As Integer
            singtop = reader("Ctltop")
            sngleft = reader("Ctlleft")
            sngwidth = reader("Ctlwidth")
            sngheight = reader("Ctlheight")
            intctlind = reader("ctlind")
            intimgind = reader("imgind")

            intsubqid = reader("subqid")
            sw.WriteLine("dti2 : " & singtop & ":" & sngleft & ":" & sngwidth & ":" & sngheight & ":" & intimgind & ":" & intctlind & ":" & lab_ind & ":" & intsubqid)

        Loop
        reader.Close()

        cmd = New OleDb.OleDbCommand("select * from DragNDrop_Imagetype2qus where Qid=" & lab_ind, con)
        reader = cmd.ExecuteReader
        If reader.HasRows Then
            reader.Read()

            Dim userans As Boolean
            userans = reader("userans")
            sw.WriteLine("imagetype2userans : " & userans & ":" & lab_ind)
        End If
        reader.Close()
    End Sub
    ''' <summary>
    ''' Writes the lab's first click row as one "HS :" line, with the control's name, type,
    ''' geometry, lab, path and AnsCor flag joined by ':'. Nothing is written when no click is
    ''' stored.
    ''' </summary>
    Private Sub save_hotspotanstofile(sw As StreamWriter)
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        Dim strlabname, strctltype As String
        Dim sngtop, sngleft, sngwidth, sngheight As Single
        Dim strctlname As String = ""
        cmd = New OleDb.OleDbCommand("select * from HsIconCoord where Qid=" & lab_ind, con)
        reader = cmd.ExecuteReader

        If reader.HasRows Then
            reader.Read()

            strlabname = reader(0)
            strctltype = reader(1)
            sngtop = reader(2)
            sngleft = reader(3)
            sngwidth = reader(4)
            sngheight = reader(5)

            strctlname = reader("CtlPath")
            Dim blncorrans As Boolean = reader("AnsCor")
            sw.WriteLine("HS :" & strlabname & ":" & strctltype & ":" & sngtop & ":" & sngleft & ":" & sngwidth & ":" & sngheight & ":" & lab_ind & ":" & strctlname & ":" & blncorrans)

        End If
        reader.Close()


    End Sub
    ''' <summary>
    ''' Reloads a network lab's saved state from its answer file into the device tables. The file
    ''' name is read from labex_expln or lab_conf, chosen by gstrlabprofile as in
    ''' update_labanswerstable. Each non-empty, trimmed line is sent to a parser chosen by the text
    ''' it starts with, and lines with no known prefix are skipped.
    ''' </summary>
    Sub fetchwapansfromfile()
        Dim intprofind As Integer
        Dim cmdlab As OleDb.OleDbCommand
        Dim readerlab As OleDb.OleDbDataReader
        Dim strconfigfile As String = ""


        If gstrlabprofile = "" Then
            cmdlab = New OleDb.OleDbCommand("select lab_conf_filename from labex_expln where labind=" & lab_ind, con)
            readerlab = cmdlab.ExecuteReader
            If readerlab.HasRows Then
                readerlab.Read()
                strconfigfile = readerlab(0)
            End If
            readerlab.Close()
        ElseIf gstrlabprofile = "DefaultProfile" Then
            cmdlab = New OleDb.OleDbCommand("select lab_conf_filename from labex_expln where labind=" & lab_ind, con)
            readerlab = cmdlab.ExecuteReader
            If readerlab.HasRows Then
                readerlab.Read()
                strconfigfile = readerlab(0)
            End If
            readerlab.Close()
        ElseIf gstrlabprofile <> "" And gstrlabprofile <> "DefaultProfile" Then
            ' An unknown profile name gives index 0, and with no lab_conf row for it the file name
            ' stays empty.
            intprofind = fetch_profindex()
            cmdlab = New OleDb.OleDbCommand("select lab_conf_filename from lab_conf where labind=" & lab_ind & " and profind=" & intprofind, con)
            readerlab = cmdlab.ExecuteReader
            If readerlab.HasRows Then
                readerlab.Read()
                strconfigfile = readerlab(0)
            End If
            readerlab.Close()
        End If
        Dim filePath As String = ""

        ' A stored name of "UA" leaves the path empty, and a lab with no row gives only the folder
        ' path. File.Exists is false for both, so nothing is loaded.
        If strconfigfile <> "UA" Then
            filePath = App_path() & "\lab_conf\" & strconfigfile
        End If

        Dim readText As String = ""
        Dim strnewline As String = ""
        If File.Exists(filePath) Then
            ' Create an instance of StreamReader to read from a file.
            Dim fo As FileStream = New FileStream(filePath, FileMode.Open, FileAccess.Read)

            Dim sr As StreamReader = New StreamReader(fo)
            While sr.Peek <> -1
                strnewline = sr.ReadLine
                strnewline = Trim(strnewline)
                If strnewline <> "" Then
                    strnewline = Trim(strnewline)
                    ' InStr(...) = 1 means the line begins with the prefix. None of the prefixes
                    ' is the start of another, so the test order does not change which parser
                    ' runs.
                    If InStr(strnewline, "accpoint_wireless") = 1 Then
                        proctoinsert_accpointtable(strnewline)

                    ElseIf InStr(strnewline, "wirelesspcinfo") = 1 Then
                        proctoinsert_wirelesspcinfo(strnewline)

                    ElseIf InStr(strnewline, "serverinfo") = 1 Then
                        proctoinsert_serverinfo(strnewline)
                    ElseIf InStr(strnewline, "workstationinfo") = 1 Then
                        proctoinsert_workstationinfo(strnewline)
                    ElseIf InStr(strnewline, "accpoint_setup_autoconfdhcp") = 1 Then
                        proctoinsert_accpointsetupautoconfdhcp(strnewline)
                    ElseIf InStr(strnewline, "accpoint_macfilter") = 1 Then
                        proctoinsert_accpointmacfilter(strnewline)
                    ElseIf InStr(strnewline, "waptypeques") = 1 Then
                        proctoinsert_waptypequs(strnewline)

                    End If
                End If
            End While
            ' Closing the StreamReader also closes the FileStream it wraps.
            sr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Parses an accpoint_wireless line with '#'-separated fields: 1 configuration, 2 network mode,
    ''' 3 network name, 4 channel, 5 broadcast, 6 security mode, 7 MAC filter, 8 host name, 9
    ''' security password, 10 qid, 11 user status. The user's row for that host is updated when one
    ''' exists; otherwise a new row is inserted with userstatus True. A line with no '#' is ignored,
    ''' and one with fewer than twelve fields throws IndexOutOfRangeException.
    ''' </summary>
    Private Sub proctoinsert_accpointtable(strnewline As String)
        Dim strarr(), strapconf, strapnetmode, strapnetname, strapnetchannel, strapbroadcast, strapsecmode, strapmacfilter, _
             strdevname, strapsecpass As String
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim intqid As Integer
        Dim blnuserstatus As Boolean
        Dim strtmp As String
        strarr = Split(strnewline, "#")
        If UBound(strarr) > 0 Then
            strapconf = strarr(1)
            strapconf = Trim(strapconf)
            strapnetmode = strarr(2)
            strapnetmode = Trim(strapnetmode)
            strapnetname = strarr(3)
            strapnetname = Trim(strapnetname)
            strapnetchannel = strarr(4)
            strapnetchannel = Trim(strapnetchannel)
            strapbroadcast = strarr(5)
            strapbroadcast = Trim(strapbroadcast)
            strapsecmode = strarr(6)
            strapsecmode = Trim(strapsecmode)
            strapmacfilter = strarr(7)
            strapmacfilter = Trim(strapmacfilter)
            strdevname = strarr(8)
            strdevname = Trim(strdevname)
            strapsecpass = strarr(9)
            strapsecpass = Trim(strapsecpass)

            strtmp = strarr(10)
            strtmp = Trim(strtmp)
            ' qid and the user status arrive as text and are converted implicitly; text that
            ' cannot convert throws InvalidCastException.
            intqid = strtmp
            strtmp = strarr(11)
            strtmp = Trim(strtmp)
            blnuserstatus = strtmp
            cmd = New OleDb.OleDbCommand("select * from accpoint_wireless where hostname=? and qid=" & lab_ind & " and userstatus=yes", con)
            addtextparams(cmd, strdevname)
            reader = cmd.ExecuteReader
            If reader.HasRows Then
                ' Update and insert bind the same values in different orders because their column
                ' lists differ: the password comes before the host name in the update and after it
                ' in the insert.
                cmd = New OleDb.OleDbCommand("update accpoint_wireless set wireless_conf=?,wireless_netmode=?,wireless_netname=?" & _
                                             ",wireless_channel=?,wireless_broadcast=?,wireless_secmode=?" & _
                                             ",wireless_macfilter=?,wireless_secpass=? where hostname=?" & _
                                             " and qid=" & intqid & " and userstatus=yes", con)
                addtextparams(cmd, strapconf, strapnetmode, strapnetname, strapnetchannel, strapbroadcast, strapsecmode, strapmacfilter, strapsecpass, strdevname)
                cmd.ExecuteNonQuery()
            Else
                cmd = New OleDb.OleDbCommand("insert into accpoint_wireless(wireless_conf,wireless_netmode,wireless_netname,wireless_channel,wireless_broadcast,wireless_secmode,wireless_macfilter,hostname,wireless_secpass,qid,userstatus) values(" & _
                                                "?,?,?,?,?,?,?,?,?," & intqid & "," & _
                                                True & ")", con)
                addtextparams(cmd, strapconf, strapnetmode, strapnetname, strapnetchannel, strapbroadcast, strapsecmode, strapmacfilter, strdevname, strapsecpass)
                cmd.ExecuteNonQuery()
            End If
            reader.Close()
        End If

    End Sub
    ''' <summary>
    ''' Parses a wirelesspcinfo line: 1 interface type, 2 host name, 3 network name, 4 network mode,
    ''' 5 password, 6 encryption type, 7 qid, 8 user status. It updates the user's pcwirelessconf
    ''' row for that host and qid, or inserts one for the current lab_ind with userstatus True.
    ''' </summary>
    Private Sub proctoinsert_wirelesspcinfo(strnewline As String)
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim strarr(), strwifinettype, strwifidevname, strwifinetname, strwifinetmode, _
                       strwifipasswd, strwifiencrtype As String
        Dim intqid As Integer
        Dim blnuserstatus As Boolean
        Dim strtmp As String

        strarr = Split(strnewline, "#")
        If UBound(strarr) > 0 Then
            strwifinettype = strarr(1)
            strwifinettype = Trim(strwifinettype)
            strwifidevname = strarr(2)
            strwifidevname = Trim(strwifidevname)
            strwifinetname = strarr(3)
            strwifinetname = Trim(strwifinetname)
            strwifinetmode = strarr(4)
            strwifinetmode = Trim(strwifinetmode)
            strwifipasswd = strarr(5)
            strwifipasswd = Trim(strwifipasswd)
            strwifiencrtype = strarr(6)
            strwifiencrtype = Trim(strwifiencrtype)
            strtmp = strarr(7)
            strtmp = Trim(strtmp)
            intqid = strtmp
            strtmp = strarr(8)
            strtmp = Trim(strtmp)
            blnuserstatus = strtmp

            ' The existence check sees only rows with userstatus yes, the same filter the update
            ' uses.
            cmd = New OleDb.OleDbCommand("select * from pcwirelessconf where hostname=? and qid=" & intqid & " and userstatus=yes", con)
            addtextparams(cmd, strwifidevname)
            reader = cmd.ExecuteReader

            If reader.HasRows Then
                cmd = New OleDb.OleDbCommand("update pcwirelessconf set interfacetype=?,netname=?,nettype=?,passwd=?,encrtype=? where hostname=?" & _
                                             " and qid=" & intqid & " and userstatus=yes", con)
                addtextparams(cmd, strwifinettype, strwifinetname, strwifinetmode, strwifipasswd, strwifiencrtype, strwifidevname)


                cmd.ExecuteNonQuery()

            Else


                cmd = New OleDb.OleDbCommand("insert into pcwirelessconf(interfacetype,hostname,netname,nettype,passwd,encrtype,qid,userstatus) values(" & _
                                                "?,?,?,?,?,?," & lab_ind & "," & True & ")", con)
                addtextparams(cmd, strwifinettype, strwifidevname, strwifinetname, strwifinetmode, strwifipasswd, strwifiencrtype)
                cmd.ExecuteNonQuery()



            End If
        End If

    End Sub
    ''' <summary>
    ''' Parses a serverinfo line: 1 to 3 the server address, mask and gateway; 4 to 9 the DHCP
    ''' start, end, mask, gateway and two DNS servers; 10 the host name. The current lab's
    ''' dhcpserver_tbl row for that host is updated, or inserted if missing. The line carries no
    ''' qid, so lab_ind is used for both the lookup and the write.
    ''' </summary>
    Private Sub proctoinsert_serverinfo(strnewline As String)
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        Dim strservipadd, strservsubnetmask, strserverdefgateway, strdhcpstartadd, strdhcpendadd, _
                      strdhcpsubnetmask, strdhcpdefgateway, strdhcpdns1add, strdhcpdns2add, strdevname As String
        Dim strarr() As String

        strarr = Split(strnewline, "#")
        If UBound(strarr) > 0 Then
            strservipadd = strarr(1)
            strservipadd = Trim(strservipadd)
            strservsubnetmask = strarr(2)
            strservsubnetmask = Trim(strservsubnetmask)
            strserverdefgateway = strarr(3)
            strserverdefgateway = Trim(strserverdefgateway)
            strdhcpstartadd = strarr(4)
            strdhcpstartadd = Trim(strdhcpstartadd)
            strdhcpendadd = strarr(5)
            strdhcpendadd = Trim(strdhcpendadd)
            strdhcpsubnetmask = strarr(6)
            strdhcpsubnetmask = Trim(strdhcpsubnetmask)
            strdhcpdefgateway = strarr(7)
            strdhcpdefgateway = Trim(strdhcpdefgateway)
            strdhcpdns1add = strarr(8)
            strdhcpdns1add = Trim(strdhcpdns1add)
            strdhcpdns2add = strarr(9)
            strdhcpdns2add = Trim(strdhcpdns2add)
            strdevname = strarr(10)
            strdevname = Trim(strdevname)
            cmd = New OleDb.OleDbCommand("select * from dhcpserver_tbl where hostname=? and qid=" & lab_ind, con)
            addtextparams(cmd, strdevname)
            reader = cmd.ExecuteReader
            If reader.HasRows Then

                ' Ten placeholders, the host name last to fill the WHERE clause, in the same order
                ' as the values passed below.
                cmd = New OleDb.OleDbCommand("update dhcpserver_tbl set servipadd=?,servsubnetmask=?,serverdefgateway=?,dhcpstartadd=?" & _
                                                ",dhcpendadd=?,dhcpsubnetmask=?,dhcpdefgateway=?" & _
                                                ",dhcpdns1add=?,dhcpdns2add=? where qid=" & lab_ind & " and hostname=?", con)
                addtextparams(cmd, strservipadd, strservsubnetmask, strserverdefgateway, strdhcpstartadd, strdhcpendadd, strdhcpsubnetmask, _
                              strdhcpdefgateway, strdhcpdns1add, strdhcpdns2add, strdevname)

                cmd.ExecuteNonQuery()
            Else


                cmd = New OleDb.OleDbCommand("insert into dhcpserver_tbl(servipadd,servsubnetmask,serverdefgateway,dhcpstartadd,dhcpendadd,dhcpsubnetmask,dhcpdefgateway,dhcpdns1add,dhcpdns2add,hostname,qid) values(" & _
                                               "?,?,?,?,?,?,?,?,?,?," & lab_ind & ")", con)
                addtextparams(cmd, strservipadd, strservsubnetmask, strserverdefgateway, strdhcpstartadd, strdhcpendadd, strdhcpsubnetmask, _
                              strdhcpdefgateway, strdhcpdns1add, strdhcpdns2add, strdevname)

                cmd.ExecuteNonQuery()
            End If
            reader.Close()
        End If
    End Sub
    ''' <summary>
    ''' Parses a workstationinfo line: 1 interface type, 2 host name, 3 address, 4 mask, 5 gateway,
    ''' 6 preferred DNS, 7 alternate DNS, 8 and 9 the automatic-IP and automatic-DNS flags, 10 MAC,
    ''' 11 qid, 12 user status. An existing row for the host in the current lab is updated.
    ''' Otherwise a row is inserted with the qid and user status taken from the line.
    ''' </summary>
    Private Sub proctoinsert_workstationinfo(strnewline As String)
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        Dim strarr(), strsinterfacetype, strshostname, strsipadd, strsmaskadd, strsdefgateway, _
                  strspref_dns, strsalt_dns As String
        Dim strmacaddr As String


        Dim blnsipauto, blnsdnsauto As Boolean
        Dim intqid As Integer
        Dim blnuserstatus As Boolean
        Dim strtmp As String

        strarr = Split(strnewline, "#")
        If UBound(strarr) > 0 Then
            strsinterfacetype = strarr(1)
            strsinterfacetype = Trim(strsinterfacetype)
            strshostname = strarr(2)
            strshostname = Trim(strshostname)
            strsipadd = strarr(3)
            strsipadd = Trim(strsipadd)
            strsmaskadd = strarr(4)
            strsmaskadd = Trim(strsmaskadd)
            strsdefgateway = strarr(5)
            strsdefgateway = Trim(strsdefgateway)
            strspref_dns = strarr(6)
            strspref_dns = Trim(strspref_dns)
            strsalt_dns = strarr(7)
            strsalt_dns = Trim(strsalt_dns)
            strtmp = strarr(8)
            strtmp = Trim(strtmp)
            ' The flags were written to the file as True/False text; converted back here, they are
            ' concatenated into the SQL as literals rather than bound.
            blnsipauto = strtmp
            strtmp = strarr(9)
            strtmp = Trim(strtmp)
            blnsdnsauto = strtmp
            strmacaddr = strarr(10)
            strmacaddr = Trim(strmacaddr)

            strtmp = strarr(11)
            strtmp = Trim(strtmp)
            intqid = strtmp
            strtmp = strarr(12)
            strtmp = Trim(strtmp)
            blnuserstatus = strtmp

            cmd = New OleDb.OleDbCommand("select * from pcipv4prop where hostname=? and qid=" & lab_ind, con)
            addtextparams(cmd, strshostname)
            reader = cmd.ExecuteReader
            If reader.HasRows Then
                ' The update changes only rows with userstatus yes, so a host row that exists only
                ' with userstatus no is found by the select but left unchanged.
                cmd = New OleDb.OleDbCommand("update pcipv4prop set interfacetype=?,ipadd=?,maskadd=?,defgateway=?" & _
                                             ",macaddr=?,ipautomatic=" & blnsipauto & ",dnsautomatic=" & blnsdnsauto & ",pref_dns=?" & _
                                             ",alt_dns=? where hostname=? and qid=" & lab_ind & " and userstatus=yes", con)
                addtextparams(cmd, strsinterfacetype, strsipadd, strsmaskadd, strsdefgateway, strmacaddr, strspref_dns, strsalt_dns, strshostname)


                cmd.ExecuteNonQuery()
            Else

                cmd = New OleDb.OleDbCommand("insert into pcipv4prop(interfacetype,hostname,ipadd,maskadd,defgateway,pref_dns,alt_dns,ipautomatic,dnsautomatic,macaddr,qid,userstatus) values(" & _
                                                "?,?,?,?,?,?,?," & blnsipauto & "," & blnsdnsauto & ",?," & intqid & "," & _
                                                blnuserstatus & ")", con)
                addtextparams(cmd, strsinterfacetype, strshostname, strsipadd, strsmaskadd, strsdefgateway, strspref_dns, strsalt_dns, strmacaddr)
                cmd.ExecuteNonQuery()



            End If
            reader.Close()
        End If


    End Sub
    ''' <summary>
    ''' Parses an accpoint_setup_autoconfdhcp line: 1 local address, 2 mask, 3 DHCP start, 4 maximum
    ''' DHCP users, 5 lease time, 6 and 7 the static DNS servers, 8 host name, 9 interface type, 10
    ''' qid, 11 user status. Fields 4, 5 and 10 go through CInt, so empty or non-numeric text there
    ''' throws InvalidCastException. The row for host and qid is updated, matched on the line's user
    ''' status too, or inserted.
    ''' </summary>
    Private Sub proctoinsert_accpointsetupautoconfdhcp(strnewline As String)
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim strarr(), strlocalipaddress, _
                       strsubnetmask, strdhcpstartadd, strdhcpipper, _
                       strclientleasetime, strstaticdns1, strstaticdns2, _
                       strdevname, strdevinterfacetype As String
        Dim intmaxdhcpusers, intclientleasetime, intqid As Integer
        Dim blnuserstatus As Boolean
        Dim strtmp As String = ""
        strarr = Split(strnewline, "#")

        If UBound(strarr) > 0 Then
            strlocalipaddress = strarr(1)
            strlocalipaddress = Trim(strlocalipaddress)
            strsubnetmask = strarr(2)
            strsubnetmask = Trim(strsubnetmask)
            strdhcpstartadd = strarr(3)
            strdhcpstartadd = Trim(strdhcpstartadd)
            strdhcpipper = strarr(4)
            strdhcpipper = Trim(strdhcpipper)
            intmaxdhcpusers = CInt(strdhcpipper)
            strclientleasetime = strarr(5)
            strclientleasetime = Trim(strclientleasetime)
            intclientleasetime = CInt(strclientleasetime)
            strstaticdns1 = strarr(6)
            strstaticdns1 = Trim(strstaticdns1)
            strstaticdns2 = strarr(7)
            strstaticdns2 = Trim(strstaticdns2)
            strdevname = strarr(8)
            strdevname = Trim(strdevname)
            strdevinterfacetype = strarr(9)
            strdevinterfacetype = Trim(strdevinterfacetype)

            strtmp = strarr(10)
            strtmp = Trim(strtmp)
            intqid = CInt(strtmp)
            strtmp = strarr(11)
            strtmp = Trim(strtmp)
            blnuserstatus = strtmp

            cmd = New OleDb.OleDbCommand("select * from accpoint_setup_autoconfdhcp where hostname=? and qid=" & intqid, con)
            addtextparams(cmd, strdevname)
            reader = cmd.ExecuteReader
            If reader.HasRows Then


                ' max_dhcpusers and client_leasetime are concatenated as numbers after CInt, while
                ' the text fields are bound in placeholder order.
                cmd = New OleDb.OleDbCommand("update accpoint_setup_autoconfdhcp set " & _
                                           "localip_add=?," & _
                                           "local_subnetmask=?," & _
                                           "dhcp_startadd=?," & _
                                           "max_dhcpusers=" & intmaxdhcpusers & "," & _
                                           "client_leasetime=" & intclientleasetime & "," & _
                                           "staticdns1=?," & _
                                           "staticdns2=?," & _
                                           "interfacetype=? " & _
                                           "where hostname=? and qid=" & intqid & " and userstatus=" & blnuserstatus, con)
                addtextparams(cmd, strlocalipaddress, strsubnetmask, strdhcpstartadd, strstaticdns1, strstaticdns2, strdevinterfacetype, strdevname)
                cmd.ExecuteNonQuery()

            Else


                cmd = New OleDb.OleDbCommand("insert into accpoint_setup_autoconfdhcp(localip_add,local_subnetmask,dhcp_startadd,max_dhcpusers,client_leasetime,staticdns1,staticdns2,hostname,interfacetype,qid,userstatus) values (" & _
                 "?,?,?," & intmaxdhcpusers & "," & _
                                             intclientleasetime & ",?,?,?,?," & intqid & "," & blnuserstatus & ")", con)
                addtextparams(cmd, strlocalipaddress, strsubnetmask, strdhcpstartadd, strstaticdns1, strstaticdns2, strdevname, strdevinterfacetype)
                cmd.ExecuteNonQuery()

            End If
            reader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Parses an accpoint_macfilter line: 1 device name, 2 client MAC, 3 client host name, 4
    ''' permit, 5 deny, 6 qid, 7 user status, 8 entry number. A row is matched on qid, entry number
    ''' (useransind) and user status, then updated or inserted. Permit, deny and user status go into
    ''' the SQL as Boolean literals.
    ''' </summary>
    Private Sub proctoinsert_accpointmacfilter(strnewline As String)
        Dim strarr(), strdname, strclientmacaddr, strclienthostname As String
        Dim blnpermit, blndeny As Boolean
        Dim intqid, intsrno As Integer
        Dim strdevvalue As String = ""
        Dim blnuserstatus As Boolean
        Dim cmd As OleDb.OleDbCommand
        strarr = Split(strnewline, "#")
        If UBound(strarr) > 0 Then
            strdname = strarr(1)
            strdname = Trim(strdname)
            strclientmacaddr = strarr(2)
            strclientmacaddr = Trim(strclientmacaddr)
            strclienthostname = strarr(3)
            strclienthostname = Trim(strclienthostname)
            strdevvalue = strarr(4)
            strdevvalue = Trim(strdevvalue)
            blnpermit = strdevvalue
            strdevvalue = strarr(5)
            strdevvalue = Trim(strdevvalue)
            blndeny = strdevvalue
            strdevvalue = strarr(6)
            strdevvalue = Trim(strdevvalue)
            intqid = strdevvalue
            strdevvalue = strarr(7)
            strdevvalue = Trim(strdevvalue)
            blnuserstatus = strdevvalue

            strdevvalue = strarr(8)
            strdevvalue = Trim(strdevvalue)
            ' CInt throws InvalidCastException on empty or non-numeric text, so every line must
            ' carry its entry number.
            intsrno = CInt(strdevvalue)


            cmd = New OleDb.OleDbCommand("select * from accpoint_macfilter where Qid=" & intqid & " and useransind=" & intsrno & " and userstatus=" & blnuserstatus, con)
            Dim readerapmac As OleDb.OleDbDataReader = cmd.ExecuteReader
            If readerapmac.HasRows Then
                cmd = New OleDb.OleDbCommand("update accpoint_macfilter set devname=?,clientmacaddr=?,clienthostname=?" & _
                                            ",permit=" & blnpermit & ",deny=" & blndeny & " where qid=" & lab_ind & " and useransind=" & intsrno & " and userstatus=" & blnuserstatus, con)
                addtextparams(cmd, strdname, strclientmacaddr, strclienthostname)
                cmd.ExecuteNonQuery()
            Else
                cmd = New OleDb.OleDbCommand("insert into accpoint_macfilter(devname,clientmacaddr,clienthostname,permit,deny,qid,userstatus,useransind) values(" & _
                                            "?,?,?," & blnpermit & "," & blndeny & "," & intqid & "," & blnuserstatus & "," & intsrno & ")", con)
                addtextparams(cmd, strdname, strclientmacaddr, strclienthostname)
                cmd.ExecuteNonQuery()
            End If
        End If


    End Sub
    ''' <summary>
    ''' Parses a waptypeques line: 1 device type, 2 field type, 3 labsuccess as True/False text, 4
    ''' lab index. It sets labsuccess on every row of that lab with the same device type and field
    ''' type, so a reloaded lab keeps the graded state it had when its file was written.
    ''' </summary>
    Private Sub proctoinsert_waptypequs(strnewline As String)
        Dim cmd As OleDb.OleDbCommand
        Dim strarr(), strdevtype, strdevfldtype, stranssel As String
        Dim intqid As Integer
        Dim blnlabsuccess As Boolean

        Dim strlabind As String = ""

        strarr = Split(strnewline, "#")
        If UBound(strarr) > 0 Then
            strdevtype = strarr(1)
            strdevtype = Trim(strdevtype)
            strdevfldtype = strarr(2)
            strdevfldtype = Trim(strdevfldtype)
            stranssel = strarr(3)
            stranssel = Trim(stranssel)
            stranssel = Trim(stranssel)
            blnlabsuccess = stranssel
            strlabind = strarr(4)
            strlabind = Trim(strlabind)
            intqid = strlabind
            ' Rows are matched by device type and field type, not by device name, so two devices
            ' of one type share the result of the line read last.
            cmd = New OleDb.OleDbCommand("update waptypeques set labsuccess=" & blnlabsuccess & " where labind=" & intqid & " and devtype=? and devfldtype=?", con)
            addtextparams(cmd, strdevtype, strdevfldtype)
            cmd.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' For each waptypeques row of the lab, writes the full settings of the device table that the
    ''' row's devtype names, then a waptypeques line with its labsuccess. Device lines therefore
    ''' repeat once per row of the same device type. On reload the parsers look for an existing row
    ''' before inserting, so a repeated line updates that row again.
    ''' </summary>
    Private Sub savewapanstofile(sw As StreamWriter)

        Dim strreplyans As String = ""
        Dim strdevfldtype As String = ""
        Dim strdevtype As String = ""

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        cmd = New OleDb.OleDbCommand("select * from waptypeques where labind=" & lab_ind, con)
        reader = cmd.ExecuteReader
        Do While reader.Read()
            strdevfldtype = reader("devfldtype")
            strdevtype = reader("devtype")
            Dim blnlabsuccess As Boolean = reader("labsuccess")

            If strdevtype = "accesspoint" Then
                save_accesspointinfotofile(sw)
            ElseIf strdevtype = "workstation" Then
                saveworkstationinfotofile(sw)
            ElseIf strdevtype = "wirelessworkstation" Then
                save_wirelesspc_infotofile(sw)
            ElseIf strdevtype = "server" Then
                save_serverinfotofile(sw)
            End If
            ' Written for every row, including those whose devtype matches none of the four device
            ' branches.
            save_labsuccesstofile(sw, strdevfldtype, strdevtype, blnlabsuccess)
        Loop

        reader.Close()

    End Sub
    ''' <summary>
    ''' Writes one "waptypeques#devtype#fieldtype#True|False#lab" line, the layout
    ''' proctoinsert_waptypequs reads back; e.g. "waptypeques#server#dhcpdns1add#False#12".
    ''' </summary>
    Private Sub save_labsuccesstofile(sw As StreamWriter, tmpdevfldtype As String, tmpdevtype As String, _
                                      blnlabsuccess As Boolean)

        Dim newtext As String = ""
        newtext = "waptypeques" & "#" & tmpdevtype & "#" & tmpdevfldtype & "#" & blnlabsuccess & "#" & lab_ind
        sw.WriteLine(newtext)
    End Sub
    ''' <summary>
    ''' Writes one wirelesspcinfo line per pcwirelessconf row of the lab: columns 0 to 5, then
    ''' lab_ind and the user status from column 7. It then appends the workstation lines, because
    ''' fetch_wirelesspc_info reads a wireless PC's IPv4 settings from pcipv4prop.
    ''' </summary>
    Private Sub save_wirelesspc_infotofile(sw As StreamWriter)

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim strwifidevname, strwifinettype, strwifinetname, strwifinetmode, _
                        strwifipasswd, strwifiencrtype As String
        Dim blnuserstatus As Boolean
        cmd = New OleDb.OleDbCommand("select * from pcwirelessconf where qid=" & lab_ind, con)
        reader = cmd.ExecuteReader
        Do While reader.Read
            strwifidevname = reader(0)
            strwifinettype = reader(1)
            strwifinetname = reader(2)
            strwifinetmode = reader(3)
            strwifipasswd = reader(4)
            strwifiencrtype = reader(5)
            blnuserstatus = reader(7)
            sw.WriteLine("wirelesspcinfo" & "#" & strwifidevname & "#" & strwifinettype & "#" & strwifinetname & "#" & _
                         strwifinetmode & "#" & strwifipasswd & "#" & strwifiencrtype & "#" & lab_ind & "#" & blnuserstatus)

        Loop
        reader.Close()
        saveworkstationinfotofile(sw)

    End Sub
    ''' <summary>
    ''' Writes the lab's first dhcpserver_tbl row as a serverinfo line, with the ten fields in the
    ''' order proctoinsert_serverinfo expects. Nothing is written when the lab has no server row.
    ''' </summary>
    Private Sub save_serverinfotofile(sw As StreamWriter)
        Dim newtext As String = ""

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        Dim strhostname, strservipadd, strservsubnetmask, strserverdefgateway, strdhcpstartadd, strdhcpendadd, _
            strdhcpsubnetmask, strdhcpdefgateway, strdhcpdns1add, strdhcpdns2add As String

        '''Server Info
        cmd = New OleDb.OleDbCommand("select * from dhcpserver_tbl where Qid=" & lab_ind, con)
        reader = cmd.ExecuteReader
        If reader.HasRows Then
            reader.Read()

            strservipadd = reader(0)
            strservsubnetmask = reader(1)
            strserverdefgateway = reader(2)
            strdhcpstartadd = reader(3)
            strdhcpendadd = reader(4)
            strdhcpsubnetmask = reader(5)
            strdhcpdefgateway = reader(6)
            strdhcpdns1add = reader(7)
            strdhcpdns2add = reader(8)

            strhostname = reader(9)

            newtext = "serverinfo" & "#" & strservipadd & "#" & strservsubnetmask & "#" & strserverdefgateway & "#" & _
                strdhcpstartadd & "#" & strdhcpendadd & "#" & _
                strdhcpsubnetmask & "#" & strdhcpdefgateway & "#" & strdhcpdns1add & "#" & strdhcpdns2add & "#" & _
                strhostname

            sw.WriteLine(newtext)
        End If

        reader.Close()

    End Sub
    ''' <summary>
    ''' Writes one workstationinfo line per pcipv4prop row of the lab. The two automatic flags
    ''' appear as True/False text, followed by the MAC from column 9, lab_ind and the user status
    ''' from column 11.
    ''' </summary>
    Private Sub saveworkstationinfotofile(sw As StreamWriter)

        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim strsinterfacetype, strshostname, strsipadd, strsmaskadd, strsdefgateway, _
                        strspref_dns, strsalt_dns As String
        Dim strmacaddr As String
        Dim blnsipauto, blnsdnsauto As Boolean
        Dim blnuserstatus As Boolean

        cmd = New OleDb.OleDbCommand("select * from pcipv4prop where Qid=" & lab_ind, con)
        reader = cmd.ExecuteReader
        Do While reader.Read()
            strsinterfacetype = reader(0)
            strshostname = reader(1)
            strsipadd = reader(2)
            strsmaskadd = reader(3)
            strsdefgateway = reader(4)
            strspref_dns = reader(5)
            strsalt_dns = reader(6)
            blnsipauto = reader(7)
            blnsdnsauto = reader(8)
            strmacaddr = reader(9)
            blnuserstatus = reader(11)

            sw.WriteLine("workstationinfo" & "#" & strsinterfacetype & "#" & strshostname & "#" & strsipadd & "#" & strsmaskadd & "#" & _
                         strsdefgateway & "#" & strspref_dns & "#" & _
                         strsalt_dns & "#" & blnsipauto & "#" & blnsdnsauto & "#" & strmacaddr & "#" & lab_ind & "#" & blnuserstatus)

        Loop
        reader.Close()

    End Sub
    ''' <summary>
    ''' Writes three kinds of access-point lines for the lab. There is one accpoint_wireless line
    ''' per wireless row and one accpoint_macfilter line per user entry with a real client MAC.
    ''' There is also one accpoint_setup_autoconfdhcp line, taken from the first user row of that
    ''' table. Each line starts with the prefix that fetchwapansfromfile dispatches on.
    ''' </summary>
    Private Sub save_accesspointinfotofile(sw As StreamWriter)
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        Dim newtext As String = ""

        Dim strapconf, strapnetmode, strapnetname, strapnetchannel, strapbroadcast, strapsecmode, strapmacfilter, _
                       strdevname, strapsecpass As String

        Dim blnuserstatus As Boolean

        cmd = New OleDb.OleDbCommand("select * from accpoint_wireless where qid=" & lab_ind, con)
        reader = cmd.ExecuteReader
        Do While reader.Read()
            strapconf = reader(0)
            strapnetmode = reader(1)
            strapnetname = reader(2)
            strapnetchannel = reader(3)
            strapbroadcast = reader(4)
            strapsecmode = reader(5)
            strapmacfilter = reader(6)
            strdevname = reader(7)
            strapsecpass = reader(8)
            ' User status is read from column 10, after the nine setting columns and one further
            ' column.
            blnuserstatus = reader(10)

            newtext = "accpoint_wireless" & "#" & strapconf & "#" & strapnetmode & "#" & strapnetname & "#" & strapnetchannel & "#" & _
                        strapbroadcast & "#" & strapsecmode & "#" & strapmacfilter & "#" & strdevname & "#" & strapsecpass & "#" & lab_ind & "#" & blnuserstatus

            sw.WriteLine(newtext)
        Loop

        reader.Close()
        Dim strusermacfilt As String = ""
        Dim strclientmacaddr As String = ""
        Dim strdname, stranssrno As String
        Dim intansrno As Integer

        ' Uses the same filter as the grader's macfilter query, so the file holds exactly the
        ' entries that fetch_accpoint_info would list.
        cmd = New OleDb.OleDbCommand("select * from accpoint_macfilter where qid=" & lab_ind & " and userstatus=yes " & _
                                           "and clientmacaddr<>'NA'", con)
        reader = cmd.ExecuteReader
        Dim blnpermit, blndeny As Boolean
        Do While reader.Read
            strclientmacaddr = reader(1)
            blnpermit = reader(3)
            blndeny = reader(4)
            strdname = reader(2)

            stranssrno = reader(0)
            blnuserstatus = reader(6)

            intansrno = reader(7)

            strusermacfilt = "accpoint_macfilter" & "#" & stranssrno & "#" & strclientmacaddr & "#" & _
            strdname & "#" & blnpermit & "#" & _
            blndeny & "#" & lab_ind & "#" & blnuserstatus & "#" & intansrno

            sw.WriteLine(strusermacfilt)
        Loop
        reader.Close()

        ' Only the user's row (userstatus Yes) is saved; without one, no DHCP setup line is
        ' written.
        cmd = New OleDb.OleDbCommand("select * from accpoint_setup_autoconfdhcp where qid=" & lab_ind & " and userstatus=Yes", con)
        reader = cmd.ExecuteReader

        If reader.HasRows Then
            Dim tmplocaladd, tmpmaxuser, strtempdhcp, strbootfile, strservername, strclientleasetime, _
                strdevhostname, strstaticdns1, strdevinterfacetype As String

            reader.Read()
            tmplocaladd = reader(0)
            tmpmaxuser = reader(1)
            strtempdhcp = reader(2)
            strdevinterfacetype = reader(3)
            strbootfile = reader(4)
            strservername = reader(5)
            strclientleasetime = reader(6)
            strdevhostname = reader(7)
            strstaticdns1 = reader(8)

            blnuserstatus = reader(15)

            newtext = ""
            newtext = "accpoint_setup_autoconfdhcp" & "#" & tmplocaladd & "#" & tmpmaxuser & "#" & strtempdhcp & "#" & _
            strdevinterfacetype & "#" & strbootfile & "#" & strservername & "#" & strclientleasetime & "#" & strdevhostname & "#" & strstaticdns1 & "#" & lab_ind & "#" & blnuserstatus

            sw.WriteLine(newtext)
        End If
        reader.Close()
    End Sub
    ''''''Delete the table entries after showing answers for waptypeques lab type
    Private Sub delete_waptabledet()
        ' Unlike delete_wirelesstabledet, this clears each device table only where Qid is lab_ind,
        ' while dhcp_userlogin is emptied in full. waptypeques is reset only for this lab.
        Dim cmd As OleDb.OleDbCommand

        cmd = New OleDb.OleDbCommand("delete * from pcipv4prop where Qid=" & lab_ind, con)
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("delete * from pcwirelessconf where Qid=" & lab_ind, con)
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("delete * from accpoint_setup_autoconfdhcp where Qid=" & lab_ind, con)
        cmd.ExecuteNonQuery()

        cmd = New OleDb.OleDbCommand("delete * from accpoint_setup_staticip where Qid=" & lab_ind, con)
        cmd.ExecuteNonQuery()

        cmd = New OleDb.OleDbCommand("delete * from accpoint_wireless where Qid=" & lab_ind, con)
        cmd.ExecuteNonQuery()

        cmd = New OleDb.OleDbCommand("delete * from dhcpserver_tbl where Qid=" & lab_ind, con)
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("delete * from accpoint_macfilter where Qid=" & lab_ind, con)
        cmd.ExecuteNonQuery()
        cmd = New OleDb.OleDbCommand("delete * from dhcp_userlogin", con)
        cmd.ExecuteNonQuery()
        '''Update the waptypeques to set labsuccess false
        cmd = New OleDb.OleDbCommand("update waptypeques set labsuccess = No , userans='UA' where labind=" & lab_ind, con)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Closes and disposes every open form whose Name is in the list of lab and simulator forms.
    ''' Application.OpenForms is copied into an ArrayList first, because closing a form removes it
    ''' from OpenForms and would break an enumeration over the live collection. Any exception ends
    ''' the loop silently, leaving later forms open.
    ''' </summary>
    Public Sub procto_closeforms()
        Try
            ' openform is typed Object here, so name, close and dispose are resolved late, at run
            ' time.
            For Each openform In New ArrayList(Application.OpenForms)
                If openform.name = "frmlabsimulator" Then
                    openform.close()
                    openform.dispose()
                End If

                If openform.name = "frmlabsimulator1" Then
                    openform.close()
                    openform.dispose()
                End If
                If openform.name = "frmaccesspoint" Then
                    openform.close()
                    openform.dispose()
                End If
                If openform.name = "frmwindows7features" Then
                    openform.close()
                    openform.dispose()
                End If
                If openform.name = "frmconsole1" Then
                    openform.close()
                    openform.dispose()
                End If
                If openform.name = "frmntfs1" Then
                    openform.close()
                    openform.dispose()
                End If
                If openform.name = "frmntfs2" Then
                    openform.close()
                    openform.dispose()
                End If
                If openform.name = "frmntfs3" Then
                    openform.close()
                    openform.dispose()
                End If
                If openform.name = "frmntfs4" Then
                    openform.close()
                    openform.dispose()
                End If
                If openform.name = "frmwindowsupdates" Then
                    openform.close()
                    openform.dispose()
                End If

                If openform.name = "frmremotedesktop" Then
                    openform.close()
                    openform.dispose()
                End If
                If openform.name = "frmuseraccountsettings" Then
                    openform.close()
                    openform.dispose()
                End If
                If openform.name = "frmaccountlockoutpolicy" Then
                    openform.close()
                    openform.dispose()
                End If
                If openform.name = "Frmcmdprompt" Then
                    openform.close()
                    openform.dispose()
                End If
                If openform.name = "frmmobiledevicelab" Then
                    openform.close()
                    openform.dispose()
                End If

                If openform.name = "frmwindows10labs" Then
                    openform.close()
                    openform.dispose()
                End If


            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies every listed table into ds and writes ds to backup.xml in the backup folder. It then
    ''' copies the lab_conf answer files to the same folder and reports the location. The folder is
    ''' created in two steps, parent first, before anything is written into it.
    ''' </summary>
    Sub procto_backuplabconf()

        ' Set before proctoadd_dataset, which changes only CommandText.
        cmdsel.Connection = con

        proctoadd_dataset("lab_conf")
        proctoadd_dataset("lab_profconfig")

        proctoadd_dataset("labcpex_answers")
        proctoadd_dataset("labex_expln")

        proctoadd_dataset("pcipv4prop")
        proctoadd_dataset("pcwirelessconf")
        proctoadd_dataset("accpoint_setup_autoconfdhcp")
        proctoadd_dataset("accpoint_setup_staticip")
        proctoadd_dataset("accpoint_wireless")
        proctoadd_dataset("dhcpserver_tbl")
        proctoadd_dataset("accpoint_macfilter")
        proctoadd_dataset("dhcp_userlogin")

        proctoadd_dataset("DragNDrop_matchtype")
        proctoadd_dataset("DragNDrop_matchtype1")
        proctoadd_dataset("DragNDrop_ImageType")
        proctoadd_dataset("HsIconCoord")
        proctoadd_dataset("DragNDrop_imagematchtype")
        proctoadd_dataset("DragNDrop_Imagetype1qus")
        proctoadd_dataset("DragNDrop_Imagetype2qus")
        proctoadd_dataset("DragNDrop_Imagetype2userans")
        proctoadd_dataset("DragNDrop_Imagetype1userans")

        proctoadd_dataset("waptypeques")

        If Not Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\user_backup") Then
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\user_backup")
        End If
        If Not Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\user_backup\se-valrifen") Then
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\user_backup\se-valrifen")
        End If
        ' app_progdatapath is the folder created just above.
        ' With the schema, a table with no rows (e.g. lab_conf with no profiles) is kept, so restore finds it.
        ds.WriteXml(app_progdatapath() & "\backup.xml", XmlWriteMode.WriteSchema)

        ' Emptied so the next backup can add tables of the same names; DataSet.Tables.Add rejects
        ' a duplicate name.
        ds.Tables.Clear()
        ds.Clear()
        ds.Dispose()

        ' Files are copied after the XML is written, so backup.xml and the answer files sit in one
        ' folder for procto_restorefiles.
        copy_thefilesfrom_labconf_toprogdatapath()

        MsgBox("Backedup successfuly" & vbNewLine & "Backup files stored in the location: " & app_progdatapath())
    End Sub
    ''' <summary>
    ''' Backup folder under the common application data path. No return type is declared, so it
    ''' returns an Object holding the String.
    ''' </summary>
    Private Function app_progdatapath()
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\user_backup\se-valrifen"
    End Function
    ''' <summary>
    ''' Copies every file in lab_conf except .xml files into the backup folder. An existing copy is
    ''' deleted first, because File.Copy without the overwrite flag throws IOException when the
    ''' target exists. Subfolders are not copied.
    ''' </summary>
    Private Sub copy_thefilesfrom_labconf_toprogdatapath()
        Dim destinationFolder As String
        Dim sourceFolder As String
        sourceFolder = App_path() & "\lab_conf\"
        destinationFolder = app_progdatapath()

        Dim sourceFile As String
        Dim destFile As String
        Dim extension As String
        For Each sourceFile In Directory.GetFiles(sourceFolder)
            destFile = Path.Combine(destinationFolder, Path.GetFileName(sourceFile))

            extension = Path.GetExtension(sourceFile)
            Select Case extension
                Case ".xml"

                Case Else
                    If File.Exists(destFile) = False Then
                        File.Copy(sourceFile, destFile)
                    ElseIf File.Exists(destFile) = True Then
                        File.Delete(destFile)
                        File.Copy(sourceFile, destFile)
                    End If
            End Select
        Next

    End Sub
    ''' <summary>
    ''' Reads the whole named table through cmdsel into a new DataTable and adds it to ds under that
    ''' name, the name procto_restorebackup later looks it up by in the XML. The name is
    ''' concatenated into the SQL, and every caller here passes a fixed table name.
    ''' </summary>
    Private Sub proctoadd_dataset(strtblname As String)

        cmdsel.CommandText = "select * from " & strtblname
        Dim da As New OleDb.OleDbDataAdapter(cmdsel)
        Dim dttable As New DataTable
        da.Fill(dttable)
        dttable.TableName = strtblname
        ds.Tables.Add(dttable)
    End Sub
    ''' <summary>
    ''' Restores lab_conf, lab_profconfig, labcpex_answers and labex_expln from backup.xml, then
    ''' copies the answer files back into lab_conf. Only these four tables are written back; the
    ''' other tables in the XML are read in but not applied. Every restore step updates existing
    ''' rows, except profiles, which may be inserted.
    ''' </summary>
    Sub procto_restorebackup()
        Dim ds1 As New DataSet
        Dim dttable As New DataTable
        If File.Exists(app_progdatapath() & "\backup.xml") Then
            ' ReadXml loads the schema stored in the file, so column types match those the backup
            ' wrote.
            ds1.ReadXml(app_progdatapath() & "\backup.xml")
            dttable = ds1.Tables("lab_conf")
            proctoupdate_labconftable(dttable)
            ' Emptied after use so the rows are not held while the next table is restored.
            dttable.Rows.Clear()

            dttable = ds1.Tables("lab_profconfig")
            proctoupdate_labprofconftable(dttable)
            dttable.Rows.Clear()

            dttable = ds1.Tables("labcpex_answers")
            proctoupdate_labcpextable(dttable)
            dttable.Rows.Clear()

            dttable = ds1.Tables("labex_expln")
            proctoupdate_labex_explntable(dttable)

            procto_restorefiles()

            MsgBox("Lab configuration restored successfuly")
        Else
            ' Without backup.xml nothing is changed, not even the files.
            MsgBox("Could not restore ,backup files not exists")
        End If
    End Sub
    ''' <summary>
    ''' Writes each backed-up lab_conf row over the live row with the same labind and profind. Rows
    ''' missing from the database are not created. The three flags go into the SQL as Boolean
    ''' literals, and the file name is bound.
    ''' </summary>
    Private Sub proctoupdate_labconftable(dttable As DataTable)
        Dim tmpprofind As Integer
        Dim tmplabind As Integer
        Dim tmplattemtedattr As Boolean
        Dim tmplabbookmark As Boolean
        Dim tmplabcompleted As Boolean
        Dim tmplabconffilename As String
        Dim tmplabreset As Boolean
        Dim cmd As OleDb.OleDbCommand
        For Each row As DataRow In dttable.Rows
            tmpprofind = row("profind")
            tmplabind = row("labind")
            tmplattemtedattr = row("last_attempted")
            tmplabbookmark = row("lab_bookmarked")
            tmplabcompleted = row("lab_completed")
            tmplabconffilename = row("lab_conf_filename")
            tmplabreset = row("lab_reset")
            cmd = New OleDb.OleDbCommand("update lab_conf set last_attempted=" & tmplattemtedattr & ",lab_completed = " & tmplabcompleted & ",lab_bookmarked=" & tmplabbookmark & _
                                                ",lab_conf_filename=? where labind=" & tmplabind & " and profind=" & tmpprofind, con)
            addtextparams(cmd, tmplabconffilename)
            cmd.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Restores only user profiles (userprof True). A name not yet in lab_profconfig is inserted
    ''' with its flags, and an existing one has its three flags updated. Built-in profiles are left
    ''' untouched. The backed-up profind is not part of the insert.
    ''' </summary>
    Private Sub proctoupdate_labprofconftable(dttable As DataTable)
        Dim tmpprofind As Integer
        Dim tmpprofname As String
        Dim tmpshowans, tmpverifyans, tmpviewlab, tmpuserprof As Boolean
        Dim cmd As OleDb.OleDbCommand
        For Each row As DataRow In dttable.Rows
            tmpprofind = row("profind")
            tmpprofname = row("profname")
            tmpshowans = row("showanswer")
            tmpverifyans = row("verifyans")
            tmpviewlab = row("viewlab")
            tmpuserprof = row("userprof")
            If tmpuserprof = True Then
                If check_userprofnameexists(tmpprofname) = False Then
                    cmd = New OleDb.OleDbCommand("insert into lab_profconfig(profname,showanswer,verifyans,viewlab,userprof) values(?," & tmpshowans & "," & _
                                                  tmpverifyans & "," & tmpviewlab & "," & tmpuserprof & ")", con)
                    addtextparams(cmd, tmpprofname)
                    cmd.ExecuteNonQuery()
                Else
                    cmd = New OleDb.OleDbCommand("update lab_profconfig set showanswer=" & tmpshowans & ",verifyans=" & tmpverifyans & ",viewlab=" & tmpviewlab & " where profname=?", con)
                    addtextparams(cmd, tmpprofname)
                    cmd.ExecuteNonQuery()
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' True when at least one lab_profconfig row has this exact name; the match itself is done by
    ''' the database.
    ''' </summary>
    Private Function check_userprofnameexists(strprfname As String) As Boolean
        Dim blnexists As Boolean
        Dim cmdp As New OleDb.OleDbCommand("Select * from lab_profconfig where profname=?", con)
        addtextparams(cmdp, strprfname)
        Dim readerp As OleDb.OleDbDataReader = cmdp.ExecuteReader
        If readerp.HasRows Then
            blnexists = True
        Else
            blnexists = False
        End If
        readerp.Close()
        Return blnexists
    End Function
    ''' <summary>
    ''' Writes each lab's user answer string back into labcpex_answers; a labind with no live row is
    ''' skipped by the update. A null labuseranswers in the backup throws InvalidCastException when
    ''' assigned to the String.
    ''' </summary>
    Private Sub proctoupdate_labcpextable(dttable As DataTable)
        Dim tmplabind As Integer
        Dim tmplabuseransvalue As String
        Dim cmd As OleDb.OleDbCommand
        For Each row As DataRow In dttable.Rows
            tmplabind = row("labind")
            tmplabuseransvalue = row("labuseranswers")
            cmd = New OleDb.OleDbCommand("update labcpex_answers set labuseranswers=? where labind=" & tmplabind, con)
            addtextparams(cmd, tmplabuseransvalue)
            cmd.ExecuteNonQuery()

        Next
    End Sub
    ''' <summary>
    ''' Writes back each lab's attempt, completion and bookmark flags and its answer file name,
    ''' matched on labind only; rows absent from labex_expln are not created.
    ''' </summary>
    Private Sub proctoupdate_labex_explntable(dttable As DataTable)
        Dim tmplabind As Integer
        Dim tmplabattempted, tmplabcompleted, tmplabbookmark As Boolean
        Dim tmplabconffile As String
        Dim cmd As OleDb.OleDbCommand
        For Each row As DataRow In dttable.Rows
            tmplabind = row("labind")
            tmplabattempted = row("last_attempted")
            tmplabbookmark = row("lab_bookmarked")
            tmplabcompleted = row("lab_completed")
            tmplabconffile = row("lab_conf_filename")
            cmd = New OleDb.OleDbCommand("update labex_expln set last_attempted=" & tmplabattempted & ",lab_completed=" & tmplabcompleted & ",lab_bookmarked=" & _
                                         tmplabbookmark & ",lab_conf_filename=? where labind=" & tmplabind, con)
            addtextparams(cmd, tmplabconffile)
            cmd.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Upserts each backed-up pcipv4prop row by host name and qid, restoring its userstatus as
    ''' well. Update and insert bind text values in the order of their own column lists.
    ''' </summary>
    Private Sub proctoupdate_pcipv4proptable(dttable As DataTable)
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim tmpqid As Integer
        Dim tmpinterfacetype, tmphostname, tmpipadd, tmpmaskadd, tmpdefgateway, tmppref_dns, tmpalt_dns As String
        Dim tmpipautomatic, tmpdnsautomatic As Boolean
        Dim strmacaddr As String
        Dim tmpuserstatus As Boolean
        For Each row As DataRow In dttable.Rows
            tmpqid = row("qid")
            tmpinterfacetype = row("interfacetype")
            tmphostname = row("hostname")
            tmpipadd = row("ipadd")
            tmpmaskadd = row("maskadd")
            tmpdefgateway = row("defgateway")
            tmppref_dns = row("pref_dns")
            tmpalt_dns = row("alt_dns")
            tmpipautomatic = row("ipautomatic")
            tmpdnsautomatic = row("dnsautomatic")
            strmacaddr = row("macaddr")
            tmpuserstatus = row("userstatus")

            cmd = New OleDb.OleDbCommand("select * from pcipv4prop where hostname=? and qid=" & tmpqid, con)
            addtextparams(cmd, tmphostname)
            reader = cmd.ExecuteReader
            If reader.HasRows Then
                cmd = New OleDb.OleDbCommand("update pcipv4prop set interfacetype=?,ipadd=?,maskadd=?,defgateway=?" & _
                                             ",macaddr=?,ipautomatic=" & tmpipautomatic & ",pref_dns=?,alt_dns=?,dnsautomatic=" & _
                                             tmpdnsautomatic & ",userstatus=" & tmpuserstatus & " where hostname=? and qid=" & tmpqid, con)
                addtextparams(cmd, tmpinterfacetype, tmpipadd, tmpmaskadd, tmpdefgateway, strmacaddr, tmppref_dns, tmpalt_dns, tmphostname)
                cmd.ExecuteNonQuery()
            Else
                cmd = New OleDb.OleDbCommand("insert into pcipv4prop(interfacetype,ipadd,maskadd,defgateway,hostname,macaddr,ipautomatic,pref_dns,alt_dns,dnsautomatic,qid,userstatus) values(" & _
                                             "?,?,?,?,?,?," & tmpipautomatic & ",?,?," & tmpdnsautomatic & "," & tmpqid & "," & tmpuserstatus & ")", con)
                addtextparams(cmd, tmpinterfacetype, tmpipadd, tmpmaskadd, tmpdefgateway, tmphostname, strmacaddr, tmppref_dns, tmpalt_dns)
                cmd.ExecuteNonQuery()
            End If
            reader.Close()
        Next
    End Sub
    ''' <summary>
    ''' Upserts by host and qid. The existence check sees only rows with userstatus yes, so a host
    ''' whose only row has userstatus no gets a second row inserted.
    ''' </summary>
    Private Sub proctoupdate_pcwirelessconftable(dttable As DataTable)
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim tmpqid As Integer
        Dim tmpinterfacetype, tmphostname, tmpnetname, tmpnettype, tmppasswd, tmpencrtype As String
        Dim tmpuserstatus As Boolean
        For Each row As DataRow In dttable.Rows
            tmpinterfacetype = row("interfacetype")
            tmphostname = row("hostname")
            tmpnetname = row("netname")
            tmpnettype = row("nettype")
            tmppasswd = row("passwd")
            tmpencrtype = row("encrtype")
            tmpqid = row("qid")
            tmpuserstatus = row("userstatus")
            cmd = New OleDb.OleDbCommand("select * from pcwirelessconf where hostname=? and qid=" & tmpqid & " and userstatus=yes", con)
            addtextparams(cmd, tmphostname)
            reader = cmd.ExecuteReader
            If reader.HasRows Then
                cmd = New OleDb.OleDbCommand("update pcwirelessconf set interfacetype=?,netname=?,nettype=?" & _
                                             ",passwd=?,encrtype=? where hostname=? and qid=" & tmpqid, con)
                addtextparams(cmd, tmpinterfacetype, tmpnetname, tmpnettype, tmppasswd, tmpencrtype, tmphostname)
                cmd.ExecuteNonQuery()
            Else
                cmd = New OleDb.OleDbCommand("insert into pcwirelessconf(interfacetype,hostname,netname,nettype,passwd,encrtype,qid,userstatus) values(" & _
                                             "?,?,?,?,?,?," & _
                                             tmpqid & "," & tmpuserstatus & ")", con)
                addtextparams(cmd, tmpinterfacetype, tmphostname, tmpnetname, tmpnettype, tmppasswd, tmpencrtype)
                cmd.ExecuteNonQuery()
            End If
            reader.Close()
        Next
    End Sub
    ''' <summary>
    ''' Upserts by host name and qid. The update changes only rows with userstatus yes and does not
    ''' write dhcpmacadd or router_macadd; the insert writes both. tmproutername carries
    ''' router_macadd and tmprouterhostname carries router_name.
    ''' </summary>
    Private Sub proctoupdate_accpoint_setup_autoconfdhcptable(dttable As DataTable)
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim tmpqid, tmpmaxdhcpusers, tmpclientleasetime As Integer
        Dim tmplocalip_add, tmplocal_subnetmask, tmpdhcp_startadd, _
            tmpstaticdns1, tmpstaticdns2, _
            tmpdhcpmacadd, tmphostname, tmproutername, tmprouterhostname, tmpdomainname As String

        Dim tmpinterfacetype, tmphost_name As String
        Dim tmpuserstatus As Boolean
        For Each row As DataRow In dttable.Rows
            tmplocalip_add = row("localip_add")
            tmplocal_subnetmask = row("local_subnetmask")
            tmpdhcp_startadd = row("dhcp_startadd")
            tmpmaxdhcpusers = row("max_dhcpusers")
            tmpclientleasetime = row("client_leasetime")
            tmpstaticdns1 = row("staticdns1")
            tmpstaticdns2 = row("staticdns2")
            tmpdhcpmacadd = row("dhcpmacadd")
            tmphostname = row("hostname")
            tmpinterfacetype = row("interfacetype")
            tmproutername = row("router_macadd")
            tmprouterhostname = row("router_name")
            tmphost_name = row("host_name")
            tmpdomainname = row("domain_name")

            tmpqid = row("qid")
            tmpuserstatus = row("userstatus")
            cmd = New OleDb.OleDbCommand("select * from accpoint_setup_autoconfdhcp where hostname=? and qid=" & tmpqid, con)
            addtextparams(cmd, tmphostname)
            reader = cmd.ExecuteReader
            If reader.HasRows Then
                cmd = New OleDb.OleDbCommand("update accpoint_setup_autoconfdhcp set localip_add=?,local_subnetmask=?" & _
                          ",dhcp_startadd=?,max_dhcpusers=" & tmpmaxdhcpusers & _
                          ",client_leasetime=" & tmpclientleasetime & ",staticdns1=?" & _
                          ",staticdns2=?,interfacetype=?,router_name=?,host_name=?,domain_name=? where hostname=? and qid=" & tmpqid & " and userstatus=yes", con)
                addtextparams(cmd, tmplocalip_add, tmplocal_subnetmask, tmpdhcp_startadd, tmpstaticdns1, tmpstaticdns2, tmpinterfacetype, _
                              tmprouterhostname, tmphost_name, tmpdomainname, tmphostname)
                cmd.ExecuteNonQuery()
            Else
                cmd = New OleDb.OleDbCommand("insert into accpoint_setup_autoconfdhcp(localip_add,local_subnetmask,dhcp_startadd,max_dhcpusers,client_leasetime,staticdns1,staticdns2,hostname,interfacetype,dhcpmacadd,router_macadd,router_name,host_name,domain_name,qid,userstatus) values (" & _
                    "?,?,?," & _
                                            tmpmaxdhcpusers & "," & tmpclientleasetime & ",?,?,?,?,?,?,?,?,?," & tmpqid & "," & tmpuserstatus & ")", con)
                addtextparams(cmd, tmplocalip_add, tmplocal_subnetmask, tmpdhcp_startadd, tmpstaticdns1, tmpstaticdns2, deviceused, tmpinterfacetype, _
                              tmpdhcpmacadd, tmproutername, tmprouterhostname, tmphostname, tmpdomainname)
                cmd.ExecuteNonQuery()
            End If
            reader.Close()
        Next
    End Sub
    Private Sub proctoupdate_accpoint_setup_staticiptable(dttable As DataTable)
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim tmpqid As Integer

        Dim tmpdns_add1, tmpdns_add2, tmpinterfacetype As String
        Dim tmplanipadd As String = ""
        Dim tmplannetmask, tmpdhcp_startadd, tmphost_name As String
        Dim tmplandefgateway, tmpmaxdhcpnumusers, tmpclientleasetime As Integer
        Dim tmphostname As String = ""
        Dim tmpdhcpmacadd, tmprouterdevmacaddress As String
        Dim tmprouterhostname As String = ""
        Dim tmpdomainname As String = ""

        Dim tmpuserstatus As Boolean


        For Each row As DataRow In dttable.Rows

            cmd = New OleDb.OleDbCommand("select * from accpoint_setup_staticip where hostname=? and qid=" & tmpqid, con)
            addtextparams(cmd, tmphostname)
            reader = cmd.ExecuteReader

            If reader.HasRows Then

                cmd = New OleDb.OleDbCommand("update accpoint_setup_staticip set localip_add=?,local_subnetmask=?" & _
                                         ",def_gateway='" & tmplandefgateway & "', dhcp_startadd=?" & _
                                         ",max_dhcpusers=" & tmpmaxdhcpnumusers & ",client_leasetime=" & _
                                         tmpclientleasetime & _
                                         ",staticdns1=?,staticdns2=?,interfacetype=?,dhcpmacadd=?,router_macadd=?" & _
                                         ",router_name=?,host_name=?,domain_name=? where hostname=? and qid=" & tmpqid, con)
                addtextparams(cmd, tmplanipadd, tmplannetmask, tmpdhcp_startadd, tmpdns_add1, tmpdns_add2, tmpinterfacetype, tmpdhcpmacadd, _
                              tmprouterdevmacaddress, tmprouterhostname, tmphost_name, tmpdomainname, tmphostname)
                cmd.ExecuteNonQuery()


            Else
                cmd = New OleDb.OleDbCommand("insert into accpoint_setup_staticip(localip_add,local_subnetmask,def_gateway,dhcp_startadd,max_dhcpusers,client_leasetime,staticdns1,staticdns2,hostname,interfacetype,dhcpmacadd,router_macadd,router_name,host_name,domain_name,qid,userstatus) values (" & _
                    "?,?,'" & tmplandefgateway & "',?," & _
                                        tmpmaxdhcpnumusers & "," & tmpclientleasetime & ",?,?,?,?,?,?,?,?,?," & lab_ind & "," & tmpuserstatus & ")", con)
                addtextparams(cmd, tmplanipadd, tmplannetmask, tmpdhcp_startadd, tmpdns_add1, tmpdns_add2, tmphostname, tmpinterfacetype, _
                              tmpdhcpmacadd, tmprouterdevmacaddress, tmprouterhostname, tmphost_name, tmpdomainname)
                cmd.ExecuteNonQuery()

            End If
            reader.Close()
        Next
    End Sub
    ''' <summary>
    ''' Upserts accpoint_wireless rows by host and qid, checking only user rows (userstatus yes).
    ''' Inserted rows take their qid from lab_ind, not from the backup row.
    ''' </summary>
    Private Sub proctoupdate_accpoint_wirelesstable(dttable As DataTable)
        Dim tmpwireless_conf, tmpwireless_netmode, tmpwireless_netname, tmpwireless_channel, tmpwireless_broadcast, _
            tmpwireless_secmode, tmpwireless_macfilter, tmpwireless_secpass, tmphostname As String
        Dim tmpqid As Integer
        Dim tmpuserstatus As Boolean
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        For Each row As DataRow In dttable.Rows
            tmpwireless_conf = row("wireless_conf")
            tmpwireless_netmode = row("wireless_netmode")
            tmpwireless_netname = row("wireless_netname")
            tmpwireless_channel = row("wireless_channel")
            tmpwireless_broadcast = row("wireless_broadcast")
            tmpwireless_secmode = row("wireless_secmode")
            tmpwireless_macfilter = row("wireless_macfilter")
            tmpwireless_secpass = row("wireless_secpass")
            tmphostname = row("hostname")
            tmpqid = row("qid")
            tmpuserstatus = row("userstatus")
            cmd = New OleDb.OleDbCommand("select * from accpoint_wireless where hostname=? and qid=" & tmpqid & " and userstatus=yes", con)
            addtextparams(cmd, tmphostname)
            reader = cmd.ExecuteReader
            If reader.HasRows Then
                cmd = New OleDb.OleDbCommand("update accpoint_wireless set wireless_conf=?,wireless_netmode=?,wireless_netname=?" & _
                                             ",wireless_channel=?,wireless_broadcast=?,wireless_secmode=?" & _
                                             ",wireless_macfilter=?,wireless_secpass=? where hostname=? and qid=" & tmpqid, con)
                addtextparams(cmd, tmpwireless_conf, tmpwireless_netmode, tmpwireless_netname, tmpwireless_channel, tmpwireless_broadcast, _
                              tmpwireless_secmode, tmpwireless_macfilter, tmpwireless_secpass, tmphostname)

                cmd.ExecuteNonQuery()
            Else
                cmd = New OleDb.OleDbCommand("insert into accpoint_wireless(wireless_conf,wireless_netmode,wireless_netname,wireless_channel,wireless_broadcast,wireless_secmode,wireless_macfilter,hostname,wireless_secpass,qid,userstatus) values(" & _
                                                "?,?,?,?,?,?,?,?,?," & lab_ind & "," & tmpuserstatus & ")", con)
                addtextparams(cmd, tmpwireless_conf, tmpwireless_netmode, tmpwireless_netname, tmpwireless_channel, tmpwireless_broadcast, _
                              tmpwireless_secmode, tmpwireless_macfilter, tmphostname, tmpwireless_secpass)
                cmd.ExecuteNonQuery()
            End If
            reader.Close()
        Next
    End Sub
    ''' <summary>
    ''' Upserts by host and qid; macaddr is written only when a row is inserted.
    ''' </summary>
    Private Sub proctoupdate_dhcpserver_tbl(dttable As DataTable)
        Dim tmpservipadd, tmpservsubnetmask, tmpserverdefgateway, tmpdhcpstartadd, tmpdhcpendadd, tmpdhcpsubnetmask, tmpdhcpdefgateway, tmpdhcpdns1add, tmpdhcpdns2add, tmphostname As String
        Dim tmpdhcpmacadd As String
        Dim tmpqid As Integer
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        For Each row As DataRow In dttable.Rows
            tmpservipadd = row("servipadd")
            tmpservsubnetmask = row("servsubnetmask")
            tmpserverdefgateway = row("serverdefgateway")
            tmpdhcpstartadd = row("dhcpstartadd")
            tmpdhcpendadd = row("dhcpendadd")
            tmpdhcpsubnetmask = row("dhcpsubnetmask")
            tmpdhcpdefgateway = row("dhcpdefgateway")
            tmpdhcpdns1add = row("dhcpdns1add")
            tmpdhcpdns2add = row("dhcpdns2add")
            tmphostname = row("hostname")
            tmpdhcpmacadd = row("macaddr")
            tmpqid = row("qid")
            cmd = New OleDb.OleDbCommand("select * from dhcpserver_tbl where hostname=? and qid=" & tmpqid, con)
            addtextparams(cmd, tmphostname)
            reader = cmd.ExecuteReader
            If reader.HasRows Then
                cmd = New OleDb.OleDbCommand("update dhcpserver_tbl set servipadd=?,servsubnetmask=?" & _
                                             ",serverdefgateway=?,dhcpstartadd=?" & _
                                             ",dhcpendadd=?,dhcpsubnetmask=?,dhcpdefgateway=?" & _
                                             ",dhcpdns1add=?,dhcpdns2add=? where qid=" & tmpqid & " and hostname=?", con)
                addtextparams(cmd, tmpservipadd, tmpservsubnetmask, tmpserverdefgateway, tmpdhcpstartadd, tmpdhcpendadd, tmpdhcpsubnetmask, _
                              tmpdhcpdefgateway, tmpdhcpdns1add, tmpdhcpdns2add, tmphostname)
                cmd.ExecuteNonQuery()
            Else
                cmd = New OleDb.OleDbCommand("insert into dhcpserver_tbl(servipadd,servsubnetmask,serverdefgateway,dhcpstartadd,dhcpendadd,dhcpsubnetmask,dhcpdefgateway,dhcpdns1add,dhcpdns2add,hostname,macaddr,qid) values(" & _
                                             "?,?,?,?,?,?,?,?,?,?,?," & tmpqid & ")", con)
                addtextparams(cmd, tmpservipadd, tmpservsubnetmask, tmpserverdefgateway, tmpdhcpstartadd, tmpdhcpendadd, tmpdhcpsubnetmask, _
                              tmpdhcpdefgateway, tmpdhcpdns1add, tmpdhcpdns2add, tmphostname, tmpdhcpmacadd)
                cmd.ExecuteNonQuery()
            End If
            reader.Close()
        Next
    End Sub
    ''' <summary>
    ''' Matches on qid, useransind and userstatus, then updates or inserts; permit, deny and
    ''' userstatus go into the SQL as Boolean literals.
    ''' </summary>
    Private Sub proctoupdate_accpoint_macfilte(dttable As DataTable)
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim tmpqid, tmpuseransindex As Integer
        Dim tmpuserstatus As Boolean
        Dim tmpdevnames, tmpclientmacaddr, tmpclienthostname As String
        Dim tmppermit, tmpdeny As Boolean
        For Each row As DataRow In dttable.Rows
            tmpdevnames = row("devname")
            tmpclientmacaddr = row("clientmacaddr")
            tmpclienthostname = row("clienthostname")
            tmppermit = row("permit")
            tmpdeny = row("deny")
            tmpqid = row("qid")
            tmpuserstatus = row("userstatus")
            tmpuseransindex = row("useransind")
            cmd = New OleDb.OleDbCommand("select * from accpoint_macfilter where Qid=" & tmpqid & " and useransind=" & tmpuseransindex & " and userstatus=" & tmpuserstatus, con)
            reader = cmd.ExecuteReader
            If reader.HasRows Then
                cmd = New OleDb.OleDbCommand("update accpoint_macfilter set devname=?,clientmacaddr=?,clienthostname=?" & _
                                             ",permit=" & tmppermit & ",deny=" & tmpdeny & " where qid=" & lab_ind & " and useransind=" & tmpuseransindex & " and userstatus=" & tmpuserstatus, con)
                addtextparams(cmd, tmpdevnames, tmpclientmacaddr, tmpclienthostname)
                cmd.ExecuteNonQuery()
            Else
                cmd = New OleDb.OleDbCommand("insert into accpoint_macfilter(devname,clientmacaddr,clienthostname,permit,deny,qid,userstatus,useransind) values(" & _
                                             "?,?,?," & tmppermit & "," & tmpdeny & "," & tmpqid & "," & tmpuserstatus & "," & tmpuseransindex & ")", con)
                addtextparams(cmd, tmpdevnames, tmpclientmacaddr, tmpclienthostname)
                cmd.ExecuteNonQuery()
            End If
            reader.Close()
        Next
    End Sub
    ''' <summary>
    ''' Adds each backed-up login whose username is not empty and whose (sername, username) pair is
    ''' not already present. Existing logins keep their current password.
    ''' </summary>
    Private Sub proctoupdate_dhcp_userlogin(dttable As DataTable)
        Dim tmpusername, tmpsername, tmppassword As String
        Dim cmd As OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        For Each row As DataRow In dttable.Rows

            tmpusername = row("username")
            tmpsername = row("sername")
            tmppassword = row("password")
            If tmpusername <> "" Then

                cmd = New OleDb.OleDbCommand("select username,password from dhcp_userlogin where sername=? and username=?", con)
                addtextparams(cmd, tmpsername, tmpusername)
                reader = cmd.ExecuteReader
                If reader.HasRows Then

                Else
                    cmd = New OleDb.OleDbCommand("insert into dhcp_userlogin(sername,username,password) values(?,?,?)", con)
                    addtextparams(cmd, tmpsername, tmpusername, tmppassword)
                    cmd.ExecuteNonQuery()

                End If

            End If

        Next
    End Sub
    ''' <summary>
    ''' Writes AnsSel and AnsRand back for each row, matched on Qid and AnsSrno; the numbers go into
    ''' the SQL text directly.
    ''' </summary>
    Private Sub proctoupdate_DragNDrop_matchtype(dttable As DataTable)
        Dim cmd As OleDb.OleDbCommand
        Dim tmpansrno, tmpqid, tmpansselected, tmpansrandno As Integer
        For Each row As DataRow In dttable.Rows
            tmpansselected = row("AnsSel")
            tmpqid = row("Qid")
            tmpansrno = row("AnsSrno")
            tmpansrandno = row("AnsRand")

            cmd = New OleDb.OleDbCommand("update DragNDrop_matchtype set AnsSel=" & tmpansselected & ",AnsRand=" & tmpansrandno & " where Qid=" & tmpqid & _
                                         " and AnsSrno=" & tmpansrno, con)
            cmd.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' A null AnsSel is restored as an empty string, not Null; checkansfor_matchtype1ques and
    ''' save_matchtype1anstofile treat both the same way.
    ''' </summary>
    Private Sub proctoupdate_DragNDrop_matchtype1(dttabe As DataTable)
        Dim cmd As OleDb.OleDbCommand
        Dim tmpansselected As String
        Dim tmpqid As Integer
        Dim tmpansind As Integer
        For Each row As DataRow In dttabe.Rows
            tmpansselected = IIf(IsDBNull(row("AnsSel")), "", row("AnsSel"))
            tmpqid = row("Qid")
            tmpansind = row("AnsInd")
            cmd = New OleDb.OleDbCommand("update DragNDrop_matchtype1 set AnsSel=? where Qid=" & tmpqid & " and AnsInd=" & tmpansind, con)
            addtextparams(cmd, tmpansselected)
            cmd.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Writes AnsSel and AnsRnd by AnsSrNo, always into the current lab_ind, whatever Qid the
    ''' backup row carries.
    ''' </summary>
    Private Sub proctoupdate_DragNDrop_ImageType(dttabe As DataTable)
        Dim cmd As OleDb.OleDbCommand
        Dim tmpansselected, tmpqid, tmpansrno, tmpansrandno As Integer
        For Each row As DataRow In dttabe.Rows
            tmpansselected = row("AnsSel")
            tmpqid = row("Qid")
            tmpansrno = row("AnsSrNo")
            tmpansrandno = row("AnsRnd")

            cmd = New OleDb.OleDbCommand("update DragNDrop_ImageType set AnsSel=" & tmpansselected & ",AnsRnd=" & tmpansrandno & " where Qid=" & lab_ind & _
                                         " and AnsSrNo=" & tmpansrno, con)
            cmd.ExecuteNonQuery()
        Next

    End Sub
    ''' <summary>
    ''' Inserts each backed-up click row without checking for an existing one. Restoring into a
    ''' table that still holds rows for a Qid gives duplicates, and check_hotspotques then reads
    ''' whichever row comes first.
    ''' </summary>
    Private Sub proctoupdate_HsIconCoord(dttabe As DataTable)
        Dim tmpctlname As String = ""
        Dim tmpctlpath As String = ""
        Dim tmpctltop, tmpctlleft, tmpctlwidth, tmpctlheight As Single
        Dim strdevctlvalue As String = ""
        Dim tmpqid As Integer
        Dim tmpanscor As Boolean
        Dim cmd As OleDb.OleDbCommand
        For Each row As DataRow In dttabe.Rows
            tmpctlname = row("Ctlname")
            tmpctlpath = row("CtlPath")
            strdevctlvalue = row("CtlType")
            tmpctltop = row("Ctltop")
            tmpctlleft = row("CtlLeft")
            tmpctlwidth = row("CtlWidth")
            tmpctlheight = row("CtlHeight")
            tmpqid = row("Qid")
            tmpanscor = row("AnsCor")
            cmd = New OleDb.OleDbCommand("insert into HsIconCoord(CtlName,CtlType,Ctltop,CtlLeft,CtlWidth,CtlHeight,QID,CtlPath,AnsCor)values(?,?," & _
                                         tmpctltop & "," & tmpctlleft & "," & tmpctlwidth & "," & tmpctlheight & "," & tmpqid & ",?," & tmpanscor & ")", con)
            addtextparams(cmd, tmpctlname, strdevctlvalue, tmpctlpath)

            cmd.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Restores Anssel by Qid and ImgInd. A null AnsSel in the backup throws InvalidCastException
    ''' when assigned to the String.
    ''' </summary>
    Private Sub proctoupdate_DragNDrop_imagematchtype(dttabe As DataTable)
        Dim tmpanssel As String
        Dim tmpqid, tmpimgind As Integer
        Dim cmd As OleDb.OleDbCommand
        For Each row As DataRow In dttabe.Rows
            tmpanssel = row("AnsSel")
            tmpqid = row("Qid")

            tmpimgind = row("ImgInd")

            cmd = New OleDb.OleDbCommand("update DragNDrop_imagematchtype set Anssel=? where Qid=" & tmpqid & " and ImgInd=" & tmpimgind, con)
            addtextparams(cmd, tmpanssel)

            cmd.ExecuteNonQuery()
        Next

    End Sub
    ''' <summary>
    ''' Sets userans on every row of the backed-up qid.
    ''' </summary>
    Private Sub proctoupdate_DragNDrop_Imagetype1qus(dttabe As DataTable)
        Dim tmpqid As Integer
        Dim tmpuserans As Boolean
        Dim cmd As OleDb.OleDbCommand
        For Each row As DataRow In dttabe.Rows

            tmpqid = row("Qid")
            tmpuserans = row("userans")

            cmd = New OleDb.OleDbCommand("update DragNDrop_Imagetype1qus set userans = " & tmpuserans & " where qid=" & tmpqid, con)

            cmd.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Updates userans by SubQID within the current lab_ind.
    ''' </summary>
    Private Sub proctoupdate_DragNDrop_Imagetype2qus(dttabe As DataTable)
        Dim tmpqid, tmpsubqid As Integer
        Dim tmpuserans As Boolean
        Dim cmd As OleDb.OleDbCommand
        For Each row As DataRow In dttabe.Rows

            tmpqid = row("Qid")
            tmpuserans = row("userans")
            tmpsubqid = row("SubQID")


            cmd = New OleDb.OleDbCommand("update DragNDrop_Imagetype2qus set userans = " & tmpuserans & " where qid=" & lab_ind & " and SubQID=" & tmpsubqid, con)

            cmd.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Inserts every backed-up DTI2 placement; numbers are concatenated into the SQL, so the
    ''' Singles are formatted by the current culture.
    ''' </summary>
    Private Sub proctoupdate_DragNDrop_Imagetype2userans(dttabe As DataTable)
        Dim tmpqid, tmpimgind, tmpctlind, tmpsubqid As Integer
        Dim sngtop, sngleft, sngwidth, sngheight As Single
        Dim cmd As OleDb.OleDbCommand

        For Each row As DataRow In dttabe.Rows
            tmpqid = row("Qid")
            sngtop = row("Ctltop")
            sngleft = row("Ctlleft")
            sngwidth = row("Ctlwidth")
            sngheight = row("Ctlheight")
            tmpimgind = row("imgind")
            tmpctlind = row("ctlind")
            tmpsubqid = row("SubQID")
            cmd = New OleDb.OleDbCommand("insert into DragNDrop_Imagetype2userans(Ctltop,Ctlleft,Ctlwidth,Ctlheight,imgind,ctlind,Qid,subqid) values(" & sngtop & "," & _
                                         sngleft & "," & sngwidth & "," & sngheight & "," & tmpimgind & "," & tmpctlind & "," & tmpqid & "," & tmpsubqid & ")", con)
            cmd.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Inserts every backed-up DTI1 placement without checking for an existing one.
    ''' </summary>
    Private Sub proctoupdate_DragNDrop_Imagetype1userans(dttabe As DataTable)
        Dim tmpqid, tmpimgind As Integer

        Dim sngtop, sngleft, sngwidth, sngheight As Single

        Dim cmd As OleDb.OleDbCommand

        For Each row As DataRow In dttabe.Rows

            tmpqid = row("Qid")
            sngtop = row("Ctltop")
            sngleft = row("Ctlleft")
            sngwidth = row("Ctlwidth")
            sngheight = row("Ctlheight")
            tmpimgind = row("imgind")

            cmd = New OleDb.OleDbCommand("insert into DragNDrop_Imagetype1userans(Ctltop,Ctlleft,Ctlwidth,Ctlheight,imgind,Qid) values(" & sngtop & "," & _
                                         sngleft & "," & sngwidth & "," & sngheight & "," & tmpimgind & "," & tmpqid & ")", con)
            cmd.ExecuteNonQuery()
        Next

    End Sub
    ''' <summary>
    ''' Sets labsuccess true for every backed-up row, whatever its stored labsuccess was, matching
    ''' on labind, devname and devvalue.
    ''' </summary>
    Private Sub proctoupdate_waptypeques(dttabe As DataTable)
        Dim tmplabind As Integer
        Dim strdevname, strdevvalue As String
        Dim cmd As OleDb.OleDbCommand
        For Each row As DataRow In dttabe.Rows

            tmplabind = row("labind")
            strdevname = row("devname")
            strdevvalue = row("devvalue")
            cmd = New OleDb.OleDbCommand("update waptypeques set labsuccess= true where labind=" & tmplabind & " and devname=? and devvalue=?", con)
            addtextparams(cmd, strdevname, strdevvalue)
            cmd.ExecuteNonQuery()
        Next
    End Sub
    ''' <summary>
    ''' Copies every non-.xml file from the backup folder into lab_conf, replacing files of the same
    ''' name; backup.xml stays in the backup folder. Files in lab_conf that are not in the backup
    ''' are kept.
    ''' </summary>
    Private Sub procto_restorefiles()
        Dim destinationFolder As String
        Dim sourceFolder As String
        sourceFolder = app_progdatapath()
        destinationFolder = App_path() & "\lab_conf\"

        Dim sourceFile As String
        Dim destFile As String
        Dim extension As String
        For Each sourceFile In Directory.GetFiles(sourceFolder)
            destFile = Path.Combine(destinationFolder, Path.GetFileName(sourceFile))

            extension = Path.GetExtension(sourceFile)
            Select Case extension
                Case ".xml"

                Case Else
                    If File.Exists(destFile) = False Then
                        File.Copy(sourceFile, destFile)
                    ElseIf File.Exists(destFile) = True Then
                        File.Delete(destFile)
                        File.Copy(sourceFile, destFile)
                    End If
            End Select
        Next

    End Sub

    ''' <summary>Sets lab_ind from labs-sim.txt for the lab named lab_name.</summary>
    Public Sub fetchlabindexfromfile()
        lab_ind = frmlabs.fetch_labindexfor_labname(Trim(lab_name))
    End Sub
    ''' <summary>
    ''' Empties the device tables of every network lab and marks every waptypeques row unanswered;
    ''' a lab's own answer file refills them when it loads.
    ''' </summary>
    Public Sub delete_wirelesstabledet()
        Dim cmd As OleDb.OleDbCommand
        For Each strtable As String In {"pcipv4prop", "pcwirelessconf", "accpoint_setup_autoconfdhcp", "accpoint_setup_staticip",
                                        "accpoint_wireless", "dhcpserver_tbl", "accpoint_macfilter", "dhcp_userlogin"}
            cmd = New OleDb.OleDbCommand("delete * from " & strtable, con)
            cmd.ExecuteNonQuery()
        Next
        ' No WHERE clause: every lab's rows get labsuccess No and the same 'UA' userans that the
        ' w7 reset writes for a single lab.
        cmd = New OleDb.OleDbCommand("update waptypeques set labsuccess = No , userans='UA'", con)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>Clears the user's answers of every control-panel lab.</summary>
    Public Sub del_cptable_entry()
        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand("update labcpex_answers set labuseranswers='NA'", con)
        cmd.ExecuteNonQuery()
        ' Resets the source table too, because check_ansfor_controlpanellabs copies
        ' tbl_sim1quesans into labuseranswers; clearing only labcpex_answers would bring the old
        ' answer back at the next grading.
        cmd = New OleDb.OleDbCommand("update tbl_sim1quesans set userans='NA' where qid in (select labind from labcpex_answers)", con)
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>Clears the answers of every lab, by its type.</summary>
    Public Sub delete_tableentry()
        ' Lab indexes are collected into a list, and the reader is closed before
        ' delete_labtype_entries runs its own queries on con.
        Dim cmd As New OleDb.OleDbCommand("select labind from labex_expln", con)
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        Dim labinds As New List(Of Integer)
        While reader.Read()
            labinds.Add(CInt(reader(0)))
        End While
        reader.Close()
        ' WAP and CP labs clear every lab of their kind, so those resets run once per such lab,
        ' with the same result each time.
        For Each intlabind As Integer In labinds
            delete_labtype_entries(intlabind)
        Next
    End Sub
End Module
