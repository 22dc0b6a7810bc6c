''' <summary>
''' Lets the user choose enabled or disabled for the current lab (lab_ind) and saves that choice as
''' the 'alc' row of labcpex_answers, using the shared connection con. On load, fetch_ans_selected
''' first calls fetch_ansfromfile_forcplabs, which resets the lab's answers to 'NA', picks a config
''' file according to gstrlabprofile and copies that file's last line into the answers. It then
''' reads the 'alc' row back to set the radio buttons. Clicking either radio button enables Apply,
''' and OK writes the choice through update_anstable before closing.
''' </summary>
Public Class frmpasswordpolicy

    Private Sub butapply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butapply.Click
        ' Apply saves nothing; it only greys itself out again until a radio button is clicked.
        butapply.Enabled = False

    End Sub
    Private Sub frmpasswordpolicy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        butapply.Enabled = False
        ' Disabled is the default shown until the stored answer is read just below.
        rdppassdisabled.Checked = True
        fetch_ans_selected()
    End Sub
    Private Sub fetch_ans_selected()
        Dim cmdselect As OleDb.OleDbCommand
        Dim rdselect As OleDb.OleDbDataReader
        Dim strans As String
        strans = ""

        ' Must run before the select, because it rewrites labuseranswers on every row of this lab,
        ' including the 'alc' row read next.
        fetch_ansfromfile_forcplabs()
        cmdselect = New OleDb.OleDbCommand("select * from labcpex_answers where labind=" & lab_ind & " and labsubtype='alc'", con)
        rdselect = cmdselect.ExecuteReader
        If rdselect.HasRows = True Then
            rdselect.Read()

            ' Takes the third column of the first matching row; any value other than exactly
            ' "enabled", or no row at all, leaves disabled selected.
            strans = rdselect(2)

        End If
        rdselect.Close()

        If strans = "enabled" Then
            rdopassenabled.Checked = True
    
        Else
            rdppassdisabled.Checked = True

               End If

    End Sub
    Private Sub fetch_ansfromfile_forcplabs()
        Dim rdselect As OleDb.OleDbDataReader
        Dim cmdselect As OleDb.OleDbCommand
        Dim confname As String
        confname = ""
        Dim profin As Integer
        Dim confinerline As String
        confinerline = ""
        Dim concatline As String
        concatline = ""
        ' Every answer row for the lab becomes 'NA' first, so the rows stay 'NA' when no file is
        ' found or its last line is blank.
        cmdselect = New OleDb.OleDbCommand("update labcpex_answers set labuseranswers='NA' where labind=" & lab_ind, con)
        cmdselect.ExecuteNonQuery()
        ' An empty profile and "DefaultProfile" both take the filename from labex_expln; any other
        ' profile name looks it up in lab_conf by its profile index.
        If gstrlabprofile = "" Then
            cmdselect = New OleDb.OleDbCommand("select lab_conf_filename from labex_expln where labind=" & lab_ind, con)
            rdselect = cmdselect.ExecuteReader
            If rdselect.HasRows = True Then
                rdselect.Read()

                confname = rdselect(0)

            End If
            rdselect.Close()

        ElseIf gstrlabprofile = "DefaultProfile" Then
            cmdselect = New OleDb.OleDbCommand("select lab_conf_filename from labex_expln where labind=" & lab_ind, con)
            rdselect = cmdselect.ExecuteReader
            If rdselect.HasRows = True Then
                rdselect.Read()

                confname = rdselect(0)

            End If
            rdselect.Close()

        ElseIf gstrlabprofile <> "" Then

            profin = fetch_profindex()
            cmdselect = New OleDb.OleDbCommand("select lab_conf_filename from lab_conf where labind=" & lab_ind & " and profind=" & profin, con)
            rdselect = cmdselect.ExecuteReader
            If rdselect.HasRows = True Then
                rdselect.Read()

                confname = rdselect(0)

            End If
            rdselect.Close()

        End If
        ' With "UA" no path is built, so concatline stays empty and the File.Exists check below
        ' fails.
        If confname <> "UA" Then
            concatline = App_path() & "\lab_conf\" & confname
        End If

        If System.IO.File.Exists(concatline) Then
            Dim fs1 As New System.IO.FileStream(concatline, IO.FileMode.Open, IO.FileAccess.Read)
            Dim s1 As New System.IO.StreamReader(fs1)
            ' Each line read overwrites confinerline, so after the loop it holds the trimmed last
            ' line; lines "a", "enabled", "" end with "".
            Do While s1.Peek <> -1
                confinerline = s1.ReadLine()
                confinerline = Trim(confinerline)

                If confinerline <> "" Then
                    confinerline = Trim(confinerline)

                End If


            Loop
            s1.Close()


        End If

        If confinerline <> "" Then
            ' Writes the line to all of this lab's rows, not only the 'alc' row.
            cmdselect = New OleDb.OleDbCommand("update labcpex_answers set labuseranswers=? where labind=" & lab_ind, con)
            cmdselect.Parameters.AddWithValue("?", confinerline)
            cmdselect.ExecuteNonQuery()
        End If

    End Sub
    Private Function fetch_profindex() 'this function is used to fetch the index of the profile which was selected when the lab was opened
        Dim cmdselect As OleDb.OleDbCommand
        Dim rdselect As OleDb.OleDbDataReader
        Dim profin As Integer
        cmdselect = New OleDb.OleDbCommand("select * from lab_profconfig where profname=?", con)
        cmdselect.Parameters.AddWithValue("?", gstrlabprofile)
        rdselect = cmdselect.ExecuteReader
        If rdselect.HasRows = True Then
            rdselect.Read()

            ' If no profile row matches, profin keeps its default of 0.
            profin = rdselect("profind")
        End If
        rdselect.Close()
        Return profin
    End Function

    Private Sub rdopassenabled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdopassenabled.Click
        butapply.Enabled = True
    End Sub

    Private Sub rdppassdisabled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdppassdisabled.Click
        butapply.Enabled = True

    End Sub

    Private Sub butok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butok.Click

        Dim strans As String
        If rdopassenabled.Checked = True Then
            strans = "enabled"
            

            ' Saved only to the 'alc' row, which fetch_ans_selected reads on the next load.
            update_anstable(strans)
        Else
            strans = "disabled"
            update_anstable(strans)
        End If
        Me.Close()
    End Sub
    Private Sub update_anstable(ByVal strans As String)
        Dim cmdupt As OleDb.OleDbCommand
        cmdupt = New OleDb.OleDbCommand("update labcpex_answers set labuseranswers='" & strans & "' where labind=" & lab_ind & " and labsubtype='alc'", con)
        cmdupt.ExecuteNonQuery()
    End Sub

    Private Sub butcancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butcancel.Click
        ' Closes without saving, but the rows were already overwritten from the config file during
        ' load.
        Me.Close()
    End Sub
End Class
