Imports System.Data.OleDb
Imports System.IO
''' <summary>
''' Lab Configuration, opened by frmuserlogin after sign-in. Mode "a" adds a profile, mode "e"
''' edits or deletes one. A profile is a lab_profconfig row (showanswer, verifyans, viewlab,
''' userprof=yes) and one lab_conf row for each lab enabled for it: a lab without a row is
''' disabled under that profile. The window is not modal; while it is open blnconfiglabopen
''' keeps frmlabs from loading labs.
''' </summary>
Public Class frmlabconfiguration
    ''' <summary>
    ''' strmode is the "a" or "e" passed to the constructor. intprofind is the profind of the
    ''' profile selected in cmbprofiles; it is set on selection and used as the key by Save and
    ''' Delete.
    ''' </summary>
    Private strmode As String
    Private intprofind As Integer

    Public Sub New(ByVal mode As String)
        InitializeComponent()
        strmode = mode
    End Sub

    Private Sub frmlabconfiguration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnconfiglabopen = True
        ' The tree starts with every lab checked. In add mode that is the new profile's starting
        ' state. In edit mode, selecting the first profile below replaces the checks with that
        ' profile's lab_conf rows.
        proctoadd_labstotreeview()
        trlabs.ExpandAll()
        If strmode = "a" Then
            lblprofiles.Visible = False
            cmbprofiles.Visible = False
            butsave.Visible = False
            butdelete.Visible = False
        Else
            butadd.Visible = False
            ' DefaultProfile (userprof=no) keeps its state in labex_expln; only user profiles are
            ' listed.
            Dim cmd As New OleDbCommand("select profname from lab_profconfig where userprof=yes order by profind", con)
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            While dr.Read()
                cmbprofiles.Items.Add(dr("profname").ToString)
            End While
            dr.Close()
            ' Setting SelectedIndex raises SelectedIndexChanged, which loads the profile. With no
            ' user profiles the fields stay empty, and Save and Delete exit at their SelectedIndex
            ' check.
            If cmbprofiles.Items.Count > 0 Then
                cmbprofiles.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub frmlabconfiguration_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        blnconfiglabopen = False
    End Sub

    ''' <summary>
    ''' The labs as frmlabs lists them (labs-sim.txt, NumberOfLabs per section); each lab node's
    ''' Tag is its labindex.
    ''' </summary>
    Private Sub proctoadd_labstotreeview()
        ' Each line is split at "=", with the key before the first "=" and the value after it. If
        ' the file is missing, the tree stays empty and saving a profile writes no lab rows.
        Dim fname As String = App_path() & "\" & "labs-sim.txt"
        Dim field() As String
        Dim intnumberoflabs, intcountfornumlabs, intlabindex As Integer
        Dim tmpnode As TreeNode = Nothing
        If File.Exists(fname) Then
            Dim sr As New StreamReader(New FileStream(fname, FileMode.Open, FileAccess.Read))
            Do While sr.Peek <> -1
                field = Split(Trim(sr.ReadLine), "=")
                field(0) = Trim(field(0))
                ' sectionname starts a new top node and resets the count. NumberOfLabs caps how
                ' many labname lines are added under the current section. For example, with
                ' NumberOfLabs=2 and three labname lines, the third is skipped.
                If field(0) = "sectionname" Then
                    intcountfornumlabs = 0
                    tmpnode = trlabs.Nodes.Add(Trim(field(1)))
                    ' Section checks are never stored; only lab nodes get lab_conf rows.
                    tmpnode.Checked = True
                ElseIf field(0) = "NumberOfLabs" Then
                    intnumberoflabs = CInt(field(1))
                ElseIf field(0) = "labindex" Then
                    ' labindex is only remembered here; it becomes the Tag of the next labname
                    ' node, so it must come before its labname.
                    intlabindex = CInt(field(1))
                ElseIf field(0) = "labname" Then
                    If intcountfornumlabs < intnumberoflabs Then
                        Dim labnode As TreeNode = tmpnode.Nodes.Add(Trim(field(1)))
                        labnode.Tag = intlabindex
                        labnode.Checked = True
                        intcountfornumlabs = intcountfornumlabs + 1
                    End If
                End If
            Loop
            sr.Close()
        End If
    End Sub

    Private Sub trlabs_AfterCheck(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trlabs.AfterCheck
        ' A section checked or cleared by the user does the same to every lab under it.
        If e.Action <> TreeViewAction.Unknown Then
            For Each nnode As TreeNode In e.Node.Nodes
                nnode.Checked = e.Node.Checked
            Next
        End If
    End Sub

    ''' <summary>0 when no profile has this name.</summary>
    Private Function fetch_profindexfor_profname(ByVal strprofname As String) As Integer
        Dim tmpprofindex As Integer = 0
        Dim cmd As New OleDbCommand("select profind from lab_profconfig where profname=?", con)
        ' OLE DB binds "?" parameters by position and ignores their names, so the order of
        ' AddWithValue calls must match the order of the placeholders.
        cmd.Parameters.AddWithValue("@profname", strprofname)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        If dr.Read() Then
            tmpprofindex = CInt(dr("profind"))
        End If
        dr.Close()
        Return tmpprofindex
    End Function

    ''' <summary>The lab's lab_conf_filename under the profile, Nothing when it has no row.</summary>
    Private Function fetch_labconffilename(ByVal intprofindex As Integer, ByVal intlabind As Integer) As String
        ' A lab that has a row but no saved answer file returns "UA", not Nothing. Callers
        ' therefore test for the row with IsNot Nothing.
        Dim strfilename As String = Nothing
        Dim cmd As New OleDbCommand("select lab_conf_filename from lab_conf where profind=? and labind=?", con)
        cmd.Parameters.AddWithValue("@profind", intprofindex)
        cmd.Parameters.AddWithValue("@labind", intlabind)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        If dr.Read() Then
            strfilename = dr("lab_conf_filename").ToString
        End If
        dr.Close()
        Return strfilename
    End Function

    ''' <summary>
    ''' A checked lab without a row gets a fresh one (not attempted, no file); an unchecked lab
    ''' loses its row and its answer file.
    ''' </summary>
    Private Sub save_labsenabled(ByVal intprofindex As Integer)
        Dim cmd As OleDbCommand
        ' Each lab's check is compared with whether it has a row. Labs that already match are left
        ' alone, so a lab that stays checked keeps its progress flags and answer file.
        For Each ntreenode1 As TreeNode In trlabs.Nodes
            For Each nnode As TreeNode In ntreenode1.Nodes
                Dim strfilename As String = fetch_labconffilename(intprofindex, nnode.Tag)
                If nnode.Checked And strfilename Is Nothing Then
                    ' A new row starts with every flag set to no and the file name "UA".
                    cmd = New OleDbCommand("insert into lab_conf(profind,labind,last_attempted,lab_completed,lab_bookmarked,lab_reset,lab_conf_filename) values(?,?,no,no,no,no,'UA')", con)
                    cmd.Parameters.AddWithValue("@profind", intprofindex)
                    cmd.Parameters.AddWithValue("@labind", nnode.Tag)
                    cmd.ExecuteNonQuery()
                ElseIf Not nnode.Checked And strfilename IsNot Nothing Then
                    ' The file goes first, while its name is still known from the row that is
                    ' about to be deleted.
                    delete_labconffile(strfilename)
                    cmd = New OleDbCommand("delete from lab_conf where profind=? and labind=?", con)
                    cmd.Parameters.AddWithValue("@profind", intprofindex)
                    cmd.Parameters.AddWithValue("@labind", nnode.Tag)
                    cmd.ExecuteNonQuery()
                End If
            Next
        Next
    End Sub

    Private Sub delete_labconffile(ByVal strfilename As String)
        ' "UA" names no file. Any other name is looked up in the lab_conf folder beside the
        ' programs, and a missing file is skipped.
        If strfilename <> "UA" And File.Exists(App_path() & "\lab_conf\" & strfilename) Then
            File.Delete(App_path() & "\lab_conf\" & strfilename)
        End If
    End Sub

    Private Sub butadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butadd.Click
        Dim strprofname As String = Trim(txtprofname.Text)
        If strprofname = "" Then
            MsgBox("Please enter profile name")
            Exit Sub
        End If
        ' The name must be unique. After the insert, the same lookup returns the profind the
        ' database assigned, and the lab rows are written under that profind.
        If fetch_profindexfor_profname(strprofname) <> 0 Then
            MsgBox("Profile name already exists")
            Exit Sub
        End If
        Dim cmd As New OleDbCommand("insert into lab_profconfig(profname,showanswer,verifyans,viewlab,userprof) values(?,?,?,?,yes)", con)
        cmd.Parameters.AddWithValue("@profname", strprofname)
        cmd.Parameters.AddWithValue("@showanswer", chkshowanswer.Checked)
        cmd.Parameters.AddWithValue("@verifyans", chkverifyans.Checked)
        cmd.Parameters.AddWithValue("@viewlab", chkviewlab.Checked)
        cmd.ExecuteNonQuery()
        save_labsenabled(fetch_profindexfor_profname(strprofname))
        MsgBox("Profile has been added")
        Me.Close()
    End Sub

    Private Sub cmbprofiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbprofiles.SelectedIndexChanged
        If cmbprofiles.SelectedIndex < 0 Then Exit Sub
        ' The profile is found by name, but the profind stored here is what Save and Delete use,
        ' so a rename in butsave_Click keeps the same key.
        Dim cmd As New OleDbCommand("select * from lab_profconfig where profname=?", con)
        cmd.Parameters.AddWithValue("@profname", cmbprofiles.SelectedItem.ToString)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        If dr.Read() Then
            intprofind = CInt(dr("profind"))
            txtprofname.Text = dr("profname").ToString
            chkshowanswer.Checked = CBool(dr("showanswer"))
            chkverifyans.Checked = CBool(dr("verifyans"))
            chkviewlab.Checked = CBool(dr("viewlab"))
        End If
        dr.Close()
        For Each ntreenode1 As TreeNode In trlabs.Nodes
            For Each nnode As TreeNode In ntreenode1.Nodes
                ' A lab is checked exactly when it has a row under this profile. Section nodes
                ' keep whatever checks they had.
                nnode.Checked = fetch_labconffilename(intprofind, nnode.Tag) IsNot Nothing
            Next
        Next
    End Sub

    Private Sub butsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butsave.Click
        If cmbprofiles.SelectedIndex < 0 Then Exit Sub
        Dim stroldname As String = cmbprofiles.SelectedItem.ToString
        Dim strprofname As String = Trim(txtprofname.Text)
        If strprofname = "" Then
            MsgBox("Please enter profile name")
            Exit Sub
        End If
        ' The duplicate test is skipped when the name is unchanged, because the profile would
        ' otherwise match itself.
        If strprofname <> stroldname And fetch_profindexfor_profname(strprofname) <> 0 Then
            MsgBox("Profile name already exists")
            Exit Sub
        End If
        Dim cmd As New OleDbCommand("update lab_profconfig set profname=?,showanswer=?,verifyans=?,viewlab=? where profind=?", con)
        cmd.Parameters.AddWithValue("@profname", strprofname)
        cmd.Parameters.AddWithValue("@showanswer", chkshowanswer.Checked)
        cmd.Parameters.AddWithValue("@verifyans", chkverifyans.Checked)
        cmd.Parameters.AddWithValue("@viewlab", chkviewlab.Checked)
        cmd.Parameters.AddWithValue("@profind", intprofind)
        cmd.ExecuteNonQuery()
        save_labsenabled(intprofind)
        ' The profile in use is recoloured in frmlabs when it is next activated.
        If gstrlabprofile = stroldname Then
            gstrlabprofile = strprofname
            gblnloadprof = True
        End If
        ' The list entry is replaced in place, so SelectedItem holds the new name on the next save
        ' or delete.
        cmbprofiles.Items(cmbprofiles.SelectedIndex) = strprofname
        MsgBox("Profile has been updated")
    End Sub

    Private Sub butdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butdelete.Click
        If cmbprofiles.SelectedIndex < 0 Then Exit Sub
        Dim strprofname As String = cmbprofiles.SelectedItem.ToString
        If MsgBox("Do you want to delete the profile " & strprofname & "?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' All file names are read and the reader is closed before any file or row is deleted. The
        ' lab_conf rows are removed before the profile row they refer to.
        Dim cmd As New OleDbCommand("select lab_conf_filename from lab_conf where profind=?", con)
        cmd.Parameters.AddWithValue("@profind", intprofind)
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        Dim strfilenames As New List(Of String)
        While dr.Read()
            strfilenames.Add(dr("lab_conf_filename").ToString)
        End While
        dr.Close()
        For Each strfilename As String In strfilenames
            delete_labconffile(strfilename)
        Next
        cmd = New OleDbCommand("delete from lab_conf where profind=?", con)
        cmd.Parameters.AddWithValue("@profind", intprofind)
        cmd.ExecuteNonQuery()
        cmd = New OleDbCommand("delete from lab_profconfig where profind=?", con)
        cmd.Parameters.AddWithValue("@profind", intprofind)
        cmd.ExecuteNonQuery()
        ' With the profile in use gone, frmlabs goes back to the default one.
        If gstrlabprofile = strprofname Then
            gstrlabprofile = "DefaultProfile"
            gblnloadprof = True
        End If
        ' Selecting index 0 loads the next remaining profile. When none is left, only the name box
        ' is cleared, and Save and Delete then exit at their SelectedIndex check.
        cmbprofiles.Items.Remove(strprofname)
        If cmbprofiles.Items.Count > 0 Then
            cmbprofiles.SelectedIndex = 0
        Else
            txtprofname.Text = ""
        End If
        MsgBox("Profile has been deleted")
    End Sub

    Private Sub butclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butclose.Click
        ' Closing raises FormClosed, which clears blnconfiglabopen so frmlabs can load labs again.
        Me.Close()
    End Sub
End Class
