' Presents one lab exercise, named by the shared lab_name, and lets the user load it into a
' simulator window or leave through the view or cancel buttons. On load, the lab's index is looked
' up in labs-sim.txt in the application folder, and the active lab profile in gstrlabprofile
' decides, through the lab_conf and lab_profconfig tables, which buttons are enabled. Loading
' either saves or discards the previous lab's answers depending on its reset flag, closes any
' simulator form still open, reads the lab type from labex_expln and opens the matching simulator
' form. All queries run on the shared connection con and close their readers before returning.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.IO
Imports AxAcroPDFLib
Public Class frmviewandloadlab
   
    ''' <summary>
    ''' Clears the label first so a failed concatenation never leaves a previous lab's title
    ''' showing.
    ''' </summary>
    Private Sub frmviewandloadlab_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbllabname.Text = ""
        lbllabname.Text = "Lab Exercise- " + lab_name
        Dim intlabind As Integer
        intlabind = fetch_labindexfor_labname(lab_name)

        ' Loading is allowed only when the profile permits this lab; viewing additionally needs
        ' the profile's viewlab flag, so view can be off while load is on, but never the reverse.
        If check_labenabled(intlabind) Then
            butloadlab.Enabled = True
            butviewlab.Enabled = True
            If check_viewlabenabled(intlabind) = True Then
                butviewlab.Enabled = True
            Else
                butviewlab.Enabled = False
            End If
        Else
            butloadlab.Enabled = False
            butviewlab.Enabled = False
        End If


    End Sub
    ''' <summary>
    ''' The lab index argument plays no part in the query, so the result depends only on the active
    ''' profile name. An empty profile, the default profile, or a profile with no row in
    ''' lab_profconfig all allow viewing.
    ''' </summary>
    Private Function check_viewlabenabled(ByVal intlabind As Integer) As Boolean
        Dim blnviewlab As Boolean
        If gstrlabprofile <> "" Then
            If gstrlabprofile <> "DefaultProfile" Then
                Dim comm As New OleDb.OleDbCommand("select * from lab_profconfig where profname=?", con)
                ' OleDb binds parameters by position to the "?" placeholder, so the name given
                ' here does not matter. A Nothing profile is sent as an empty string.
                comm.Parameters.AddWithValue("@profname", If(gstrlabprofile, ""))
                Dim dr As OleDbDataReader
                dr = comm.ExecuteReader()
                If dr.HasRows Then
                    dr.Read()
                    ' Only the first matching row is read. The column value is converted
                    ' implicitly to Boolean.
                    blnviewlab = dr("viewlab")

                Else
                    blnviewlab = True
                End If
                dr.Close()
            Else
                blnviewlab = True
            End If
        Else
            blnviewlab = True
        End If
        Return blnviewlab

    End Function
    ''' <summary>
    ''' Scans labs-sim.txt as key=value lines, where a labindex line comes before the labname line
    ''' it belongs to. The most recent labindex is kept until a matching labname is found. For
    ''' example, the lines labindex=3, labname=A, labindex=4, labname=B return 4 when asked for B.
    ''' If no name matches, the last index in the file is returned. If the file is missing, the
    ''' function falls through and VB returns the default value 0.
    ''' </summary>
    Private Function fetch_labindexfor_labname(ByVal strlabname As String) As Integer
        Dim filepath_new As String = ""
        Dim filename As String = "labs-sim.txt"
        Dim tmp_lines_new As String = ""
        Dim tmp_ele_new() As String
        Dim flaglabname As String = ""
        Dim strlabname_new As String = ""
        filepath_new = App_path() + "\" + filename
        Dim labind As Integer
        Dim prevlabind As Integer = 0
        If System.IO.File.Exists(filepath_new) = True Then
            Dim fs_new As New FileStream(filepath_new, FileMode.Open, FileAccess.Read)
            Dim sr_new As New StreamReader(fs_new)

            While sr_new.Peek <> -1
                tmp_lines_new = sr_new.ReadLine()
                tmp_lines_new = Trim(tmp_lines_new)
                ' A line without "=" yields a one-element array. Only the keys checked below read
                ' element 1, so other lines are skipped harmlessly.
                tmp_ele_new = Split(tmp_lines_new, "=")
                tmp_ele_new(0) = Trim(tmp_ele_new(0))

                If tmp_ele_new(0) = "labindex" Then
                    ' Implicit String-to-Integer conversion; a non-numeric value here raises a
                    ' conversion exception.
                    labind = tmp_ele_new(1)
                ElseIf tmp_ele_new(0) = "labname" Then
                    flaglabname = tmp_ele_new(1)
                    flaglabname = Trim(flaglabname)

                    If flaglabname = strlabname Then ' if labname found
                        Exit While
                    End If
                End If


            End While

            sr_new.Close()
            Return labind
        End If
    End Function
    ''' <summary>
    ''' Resets the shared lab state so the next form opened does not act on this lab.
    ''' </summary>
    Private Sub butcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butcancel.Click
        blnlabmanual = False
        lab_ind = 0
        lab_name = ""
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Saves the current answers before clearing lab_ind, because the save presumably needs the
    ''' index while it is still set.
    ''' </summary>
    Private Sub butviewlab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butviewlab.Click
        save_labanswers()
        lab_ind = 0
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Reads labs-sim.txt to find the named destination for the current lab, then opens the lab
    ''' viewer form on that spot. Unlike the index lookup, it writes every labindex it passes into
    ''' the shared lab_ind, so afterwards lab_ind holds the index preceding the matching labpath.
    ''' </summary>
    Private Sub view_labmanual1()
        Dim filepath_new As String = ""
        Dim filename As String = "labs-sim.txt"
        Dim tmp_lines_new As String = ""
        Dim tmp_ele_new(), arrpage() As String
        Dim flaglabname As Boolean = False
        Dim strlabname_new As String = ""
        Dim strlabpath As String = ""
        Dim labd As String = ""
        Dim pgno As String = ""
        filepath_new = App_path() + "\" + filename
        Dim labind As Integer = 0
        If System.IO.File.Exists(filepath_new) = True Then
            Dim fs_new As New FileStream(filepath_new, FileMode.Open, FileAccess.Read)
            Dim sr_new As New StreamReader(fs_new)

            While sr_new.Peek <> -1
                tmp_lines_new = sr_new.ReadLine()
                tmp_lines_new = Trim(tmp_lines_new)
                tmp_ele_new = Split(tmp_lines_new, "=")
                tmp_ele_new(0) = Trim(tmp_ele_new(0))

                If tmp_ele_new(0) = "labindex" Then
                    lab_ind = tmp_ele_new(1)

                ElseIf tmp_ele_new(0) = "labname" Then
                    strlabname_new = tmp_ele_new(1)
                    ' Unlike fetch_labindexfor_labname, the name is compared untrimmed, so
                    ' surrounding spaces around the value prevent a match.
                    If strlabname_new = lab_name Then ' if labname found
                        flaglabname = True

                    End If

                ElseIf tmp_ele_new(0) = "labpath" Then

                    ' Only the first labpath line after the matching labname is used.
                    If flaglabname = True Then

                        strlabpath = Trim(tmp_ele_new(1))
                        ' The path value is split on spaces and its second token is taken with its
                        ' first character dropped. For example, "x.pdf #dest" gives "#dest" and
                        ' then "dest". A value with no space makes arrpage(1) out of range.
                        arrpage = Split(strlabpath, " ")
                        labd = Trim(arrpage(1))
                        pgno = Mid(labd, 2)
                        Exit While
                    End If

                End If

            End While

            sr_new.Close()

        End If

        Dim frmlab1 As New frmlabs
        frmlab1.Show()
        Dim trn1 As New TreeNode
        ' Selects and expands the top-level tree node whose text equals strparentnode, so the
        ' viewer's tree shows the lab's group.
        For Each trn1 In frmlab1.trlabexercise.Nodes
            If trn1.Text = strparentnode Then
                frmlab1.trlabexercise.SelectedNode = trn1
                frmlab1.trlabexercise.SelectedNode.Expand()
                Exit For
            End If
        Next


        ' Jumps the embedded PDF control to the named destination. If the lab was not found, pgno
        ' is empty.
        frmlab1.adobereader.setNamedDest(pgno)
        Me.Dispose(False)
    End Sub
    Private Sub butloadlab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butloadlab.Click
      
        Dim frm As Object
        ' Loading is refused while the lab configuration window is open; in that case the form
        ' just closes.
        If blnconfiglabopen = False Then
            If lab_ind <> 0 Then
                ' A lab that is already loaded (lab_ind not 0) keeps its answers unless its reset
                ' flag is set. When the flag is set, the previous-lab memory is cleared instead.
                If checkfor_labreset() = False Then
                    save_labanswers()
                    gintprevlabind = lab_ind
                Else
                    gintprevlabind = 0
                    gstrprevlabname = ""

                    ' The update has no WHERE clause, so it clears lab_reset on every row of
                    ' labex_expln.
                    Dim comm3 As New OleDbCommand("update labex_expln set lab_reset=no", con)
                    comm3.ExecuteNonQuery()
                End If
                
            End If

            Try
                ' OpenForms is copied into an ArrayList first, because closing a form removes it
                ' from OpenForms, and changing a collection while enumerating it throws.
                For Each frm In New ArrayList(System.Windows.Forms.Application.OpenForms)
                    ' frm is declared As Object, so Name, Close and Dispose are resolved late
                    ' bound at run time. These names match the forms procto_loadform can open.
                    If frm.name = "frmlabsimulator" Then
                        frm.close()
                        frm.dispose()
                    End If

                    If frm.name = "frmlabsimulator1" Then
                        frm.close()
                        frm.dispose()
                    End If
                    If frm.name = "frmaccesspoint" Then
                        frm.close()
                        frm.dispose()
                    End If
                    If frm.name = "frmwindows7features" Then
                        frm.close()
                        frm.dispose()
                    End If
                    If frm.name = "frmconsole1" Then
                        frm.close()
                        frm.dispose()
                    End If
                    If frm.name = "frmntfs1" Then
                        frm.close()
                        frm.dispose()
                    End If
                    If frm.name = "frmntfs2" Then
                        frm.close()
                        frm.dispose()
                    End If
                    If frm.name = "frmntfs3" Then
                        frm.close()
                        frm.dispose()
                    End If
                    If frm.name = "frmntfs4" Then
                        frm.close()
                        frm.dispose()
                    End If
                    If frm.name = "frmwindowsupdates" Then
                        frm.close()
                        frm.dispose()
                    End If
                    If frm.name = "frmremotedesktop" Then
                        frm.close()
                        frm.dispose()
                    End If
                    If frm.name = "frmuseraccountsettings" Then
                        frm.close()
                        frm.dispose()
                    End If
                    If frm.name = "frmaccountlockoutpolicy" Then
                        frm.close()
                        frm.dispose()
                    End If
                    If frm.name = "Frmcmdprompt" Then
                        frm.close()
                        frm.dispose()
                    End If
                    If frm.name = "frmmobiledevicelab" Then
                        frm.close()
                        frm.dispose()
                    End If
                    If frm.name = "frmwindows10labs" Then
                        frm.close()
                        frm.dispose()
                    End If
                Next

            Catch ex As Exception
            End Try


            btnForceGarbageCollection()

            ' functoret_labtype queries by lab_ind, so lab_ind must hold the chosen lab's index by
            ' the time it runs.
            fetchlabindexfromfile()
            lab_type = functoret_labtype()
            MsgBox("Lab has been loaded to the simulator")
            Me.Cursor = Cursors.WaitCursor
            ' The wait cursor covers the creation of the simulator form, which can take a while.
            procto_loadform()
            Me.Cursor = Cursors.Default
            Me.Close()
            Me.Dispose()
        Else
            MsgBox("Please close Lab Configuration window")
            Me.Cursor = Cursors.Default
            Me.Close()
            Me.Dispose()

        End If
    End Sub
    ''' <summary>
    ''' With a real profile, a lab is enabled only if lab_conf has a row pairing the lab index with
    ''' the profile's index. An empty or default profile enables every lab.
    ''' </summary>
    Private Function check_labenabled(ByVal intlabind As Integer) As Boolean
        Dim blnenabled As Boolean
        If gstrlabprofile <> "" Then
            If gstrlabprofile <> "DefaultProfile" Then
                Dim intprofind As Integer = fetch_profindex()
                ' Both values are integers converted with CStr, so the concatenated SQL contains
                ' only digits.
                Dim comm As New OleDbCommand("select * from lab_conf where labind=" + CStr(intlabind) + " and profind=" + CStr(intprofind), con)
                Dim dr As OleDbDataReader
                dr = comm.ExecuteReader()
                If dr.HasRows Then
                    blnenabled = True
                Else
                    blnenabled = False
                End If
                dr.Close()
            Else
                blnenabled = True
            End If
        Else
            blnenabled = True
        End If
        Return blnenabled

    End Function
    ''' <summary>
    ''' Returns the profind of the first lab_profconfig row for the active profile, or 0 if none
    ''' exists. The function has no declared return type, so it returns Object, which the caller
    ''' converts to Integer.
    ''' </summary>
    Private Function fetch_profindex()
        Dim comm As New OleDbCommand("select * from lab_profconfig where profname=?", con)
        comm.Parameters.AddWithValue("@profname", If(gstrlabprofile, ""))
        Dim dr As OleDbDataReader
        dr = comm.ExecuteReader()
        Dim intprofind As Integer
        If dr.HasRows = True Then
            dr.Read()
            intprofind = dr("profind")
        End If
        dr.Close()
        Return intprofind

    End Function
    Private Sub btnForceGarbageCollection()
        GC.Collect()


    End Sub

    ''' <summary>
    ''' Column 9 of the lab's labex_expln row is read as the reset flag. If no row exists, the flag
    ''' keeps its default of False.
    ''' </summary>
    Private Function checkfor_labreset() As Boolean
        Dim lab_reset As Boolean
        Dim comm As New OleDbCommand("select * from labex_expln where labind=" + CStr(lab_ind), con)
        Dim dr As OleDbDataReader
        dr = comm.ExecuteReader()
        If dr.HasRows Then
            dr.Read()
            lab_reset = dr(9)
        End If
        dr.Close()
        If lab_reset = True Then
            Return True
        Else
            Return False
        End If


    End Function
    ''' <summary>
    ''' Opens one simulator form chosen by lab_type and sets frm_load_labs only when a form is
    ''' shown. A type not listed opens nothing and leaves frm_load_labs unchanged.
    ''' </summary>
    Private Sub procto_loadform()
        Dim labtyp, labsubtyp As String
        labtyp = lab_type
        Select Case labtyp


            ' Six types share the same simulator form.
            Case "DTM", "DTM1", "DTI", "DTI1", "HS", "DTMI"
                Dim frmlabsimulator1 As New frmlabsimulator
                frmlabsimulator1.Show()
                frm_load_labs = True

            Case "DTI2"
                Dim frmlabsimulator2 As New frmlabsimulator1
                frmlabsimulator2.Show()
                frm_load_labs = True

            Case "w7"
                Dim frmwin71 As New frmwindows7features
                frmwin71.Show()
                frm_load_labs = True
            Case "WAP"
                deviceused = ""
                Dim frmap As New frmaccesspoint
                frmap.Show()
                frm_load_labs = True
            Case "WAP1"
                Dim frmconsole2 As New frmconsole1
                frmconsole2.Show()
                frm_load_labs = True
            Case "WAP2"
                Dim frmcommandprompt As New Frmcmdprompt
                frmcommandprompt.Show()
                frm_load_labs = True
            Case "CP"
                ' MiveMex's sim forms (alc, wu1, w10 and its sub-labs) key on gintqid.
                gintqid = lab_ind
                labsubtyp = functoret_labsubtype()
                ' Labs of type CP are further split by their entry in labex_subtype.
                Select Case labsubtyp
                    Case "RD"

                        Dim frmremotedesktop1 As New frmremotedesktop
                        frmremotedesktop1.Show()
                        frm_load_labs = True
                    Case "ntfs"

                        Dim frmntfslab1 As New frmntfs1
                        frmntfslab1.Show()
                        frm_load_labs = True
                    Case "uac"

                        Dim frmuseraccountsettings As New frmuseraccountsettings
                        frmuseraccountsettings.Show()
                        frm_load_labs = True
                    Case "wu"

                        Dim frmwindowsupdates As New frmwindowsupdates
                        frmwindowsupdates.Show()
                        frm_load_labs = True
                    Case "alc"
                        Dim frmaccountlockoutpolicy As New frmaccountlockoutpolicy
                        frmaccountlockoutpolicy.Show()
                        frm_load_labs = True
                    Case "wu1"
                        Dim fmrmobiledevicelab1 As New frmmobiledevicelab
                        fmrmobiledevicelab1.Show()
                        frm_load_labs = True
                    Case "w10"
                        Dim frmwind10lab As New frmwindows10labs
                        frmwind10lab.Show()
                        frm_load_labs = True

                End Select
        End Select


    End Sub
    ''' <summary>
    ''' Returns Nothing when the lab has no labex_expln row; the Select Case in procto_loadform then
    ''' matches no case.
    ''' </summary>
    Private Function functoret_labtype() As String
        Dim strtyp As String
        Dim comm As New OleDbCommand("select labtype from labex_expln where labind=" + CStr(lab_ind), con)
        Dim dr As OleDbDataReader
        dr = comm.ExecuteReader()
        If dr.HasRows Then
            dr.Read()
            strtyp = dr(0)
        End If
        dr.Close()
        Return strtyp

    End Function
   
    ''' <summary>
    ''' Returns Nothing when labex_subtype has no row for lab_ind, so no CP form is opened.
    ''' </summary>
    Private Function functoret_labsubtype() As String
        Dim strsubtyp As String
        Dim comm As New OleDbCommand("select labsubtype from labex_subtype where labind=" + CStr(lab_ind), con)
        Dim dr As OleDbDataReader
        dr = comm.ExecuteReader()
        If dr.HasRows Then
            dr.Read()
            strsubtyp = dr(0)

        End If
        dr.Close()
        Return strsubtyp
    End Function
    Private Sub checkfor_labtype(ByVal strlabtyp As String)

    End Sub
End Class
