' Lets the user set a lockout threshold between 0 and 999 with up and down buttons, and saves it
' as a lab answer in the database. On load, every answer row for lab_ind is first reset to 'NA',
' then filled from the last line of a lab config file chosen by the current profile, and the 'alc'
' row's value is shown in lblthreshold. OK writes the label text back to the 'alc' row; Cancel
' only closes the form.
Imports System.Data.OleDb
Imports System.IO
Public Class frmlockoutthreshold
    ''' <summary>
    ''' Scratch value for the up button; both buttons re-read lblthreshold each click, so the label
    ''' holds the real state.
    ''' </summary>
    Dim intthreshold As Int32
    Dim intprevthreshold As Int32
    Private Sub butup_Click(sender As Object, e As EventArgs) Handles butup.Click
        butapply.Enabled = True
        intthreshold = CInt(lblthreshold.Text)
        intthreshold = intthreshold + 1
        lblthreshold.Text = CStr(intthreshold)
        ' Wraps at the top: 999 becomes 1000, and the label then shows 0.
        If (intthreshold > 999) Then
            lblthreshold.Text = CStr(0)
        End If
    End Sub


    Private Sub butdown_Click(sender As Object, e As EventArgs) Handles butdown.Click
        butapply.Enabled = True
        intprevthreshold = CInt(lblthreshold.Text)
        intprevthreshold = intprevthreshold - 1
        ' Clamps at the bottom: at 0 a click leaves the label at 0.
        If (intprevthreshold < 0) Then
            intprevthreshold = 0
        End If
        lblthreshold.Text = CStr(intprevthreshold)

    End Sub

    Private Sub frmlockoutthreshold_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        butapply.Enabled = False
        fetch_ans_selected()
    End Sub
    Private Sub fetch_ans_selected()
        Dim strans As String = ""
        Dim cmd As OleDbCommand
        ' Must run before the select below, because it rewrites the answer rows this query reads.
        fetch_ansfromfile_forcplabs()
        cmd = New OleDbCommand("select * from labcpex_answers where labind=" & lab_ind & " and labsubtype='alc'", con)
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        If reader.HasRows Then
            reader.Read()
            ' Takes the third column by position, not by name.
            strans = reader(2)
        End If
        reader.Close()
        ' 'NA' means no file value was stored, so the label keeps its existing text.
        If Not (strans = "NA") Then
            lblthreshold.Text = strans
        End If
    End Sub

    Private Sub fetch_ansfromfile_forcplabs()
        Dim strlabcpconfigfilehdd As String = ""
        Dim intprofind As Integer
        Dim strfilename As String = ""
        Dim strlabcpconfigfile As String = ""
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        ' Resets every row of the lab, of any subtype, so an earlier answer cannot survive when no
        ' file value is found.
        cmd = New OleDbCommand("update labcpex_answers set labuseranswers='NA' where labind=" & lab_ind, con)
        cmd.ExecuteNonQuery()
        ' An empty or "DefaultProfile" profile takes the file name from labex_expln; any other
        ' profile looks it up in lab_conf by profile index.
        If (Modsavelabs.gstrlabprofile = "") Then
            cmd = New OleDbCommand("select lab_conf_filename from labex_expln where labind=" & lab_ind, con)
            reader = cmd.ExecuteReader()
            If reader.HasRows Then
                reader.Read()
                strfilename = reader(0)
            End If
            reader.Close()
        ElseIf (Modsavelabs.gstrlabprofile = "DefaultProfile") Then
            cmd = New OleDbCommand("select lab_conf_filename from labex_expln where labind=" & lab_ind, con)
            reader = cmd.ExecuteReader()
            If reader.HasRows Then
                reader.Read()
                strfilename = reader(0)
            End If
            reader.Close()
        ElseIf Not (Modsavelabs.gstrlabprofile = "") Then
            intprofind = fetch_profindex()
            cmd = New OleDbCommand("select lab_conf_filename from lab_conf where labind=" & lab_ind & " and profind=" & intprofind, con)
            reader = cmd.ExecuteReader()
            If reader.HasRows Then
                reader.Read()
                strfilename = reader(0)
            End If
            reader.Close()
        End If
        ' "UA" leaves the path empty, so File.Exists is false and nothing is read.
        If (Not (strfilename = "UA")) Then
            strlabcpconfigfilehdd = App_path() & "\lab_conf\" & strfilename
        End If
        If File.Exists(strlabcpconfigfilehdd) Then
            Dim fs1 As System.IO.FileStream
            fs1 = New System.IO.FileStream(strlabcpconfigfilehdd, IO.FileMode.Open, IO.FileAccess.Read)
            Dim readstring As StreamReader
            readstring = New StreamReader(fs1)
            ' Each line overwrites the previous one, so only the last trimmed line is kept; a
            ' blank last line leaves it empty and skips the update.
            While (readstring.Peek <> -1)
                strlabcpconfigfile = readstring.ReadLine
                strlabcpconfigfile = Trim(strlabcpconfigfile)
                If Not (strlabcpconfigfile = "") Then
                    strlabcpconfigfile = Trim(strlabcpconfigfile)
                End If
            End While
            readstring.Close()
        End If
        If Not (strlabcpconfigfile = "") Then
            ' Writes the file value to all rows of the lab, not only the 'alc' one.
            cmd = New OleDbCommand("update labcpex_answers set labuseranswers=? where labind=" & lab_ind, con)
            cmd.Parameters.AddWithValue("@labuseranswers", strlabcpconfigfile)
            cmd.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' Returns 0 when no lab_profconfig row matches the profile name.
    ''' </summary>
    Private Function fetch_profindex()
        Dim cmd As OleDbCommand
        Dim reader As OleDbDataReader
        Dim intprofind As Integer
        cmd = New OleDbCommand("select * from lab_profconfig where profname=?", con)
        cmd.Parameters.AddWithValue("@profname", gstrlabprofile)
        reader = cmd.ExecuteReader
        If reader.HasRows Then
            reader.Read()
            intprofind = reader("profind")
        End If
        reader.Close()
        Return intprofind
    End Function

    ''' <summary>
    ''' Only disables itself; nothing is saved until OK is pressed.
    ''' </summary>
    Private Sub butapply_Click(sender As Object, e As EventArgs) Handles butapply.Click
        butapply.Enabled = False
    End Sub

    Private Sub butok_Click(sender As Object, e As EventArgs) Handles butok.Click
        Dim strthreshold As String
        strthreshold = lblthreshold.Text
        update_anstable(strthreshold)
        Me.Close()
    End Sub
    Private Sub update_anstable(ByVal strans As String)
        Dim cmd As OleDbCommand
        cmd = New OleDbCommand("update labcpex_answers set labuseranswers=? where labind=" & lab_ind & " and labsubtype='alc'", con)
        cmd.Parameters.AddWithValue("@labuseranswers", strans)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Writes nothing, but the rows still hold what the load step wrote.
    ''' </summary>
    Private Sub butcancel_Click(sender As Object, e As EventArgs) Handles butcancel.Click
        Me.Close()
    End Sub
End Class
