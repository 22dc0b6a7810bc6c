' Positions overlay controls on the Windows 10 lab screens and fills them with placeholder or
' stored answer text. Each layout method reads one panel row from netdgm_devcoord by devname and
' copies its Left and Top, and sometimes its Width and Height, onto a text box, button or label.
' It then calls an answer loader, which reads the first tbl_sim1quesans row for question gintqid
' and may overwrite the placeholders. Event handlers clear placeholders on the first key, mask the
' password, enable the OK button, flip the on/off switch and save its state through
' update_anstable, and step the threshold counter. Every query runs on the shared connection con,
' which must be open, and each reader is closed before the next query starts.
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class frmwindows10labs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Places the search box and the OK button for the disk-management and graphics sub-types from
    ''' two panel rows, one per control. Only Left and Top are applied, so both controls keep their
    ''' designed size. Any sub-type other than "ntfs" or "ugraphic" leaves devname empty, so both
    ''' queries then run with an empty name.
    ''' </summary>
    Private Sub fetch_coordinates_for_ntfsandgraphiccard(ByVal strlabsubtype As String)
        Dim dr As OleDbDataReader
        Dim controllerLeft As Single
        Dim controllerTop As Single
        Dim controllerHeight As Single
        Dim controllerWidth As Single

        Dim devname As String = ""

        If strlabsubtype = "ntfs" Then
            devname = "diskmanage1"
        ElseIf strlabsubtype = "ugraphic" Then
            devname = "ugraphic1"
        End If

        ' OleDb uses positional '?' placeholders, so the name "@devname" is ignored and only the
        ' order in which parameters are added matters.
        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname=?", con)
        cmd1.Parameters.AddWithValue("@devname", devname)
        dr = cmd1.ExecuteReader

        ' Only the first matching row is read. When no row matches, the Single locals keep their
        ' default 0 and the control moves to the form's top-left corner.
        If dr.HasRows Then
            dr.Read()
            controllerLeft = CSng(dr("CtlLeft"))
            controllerTop = CSng(dr("CtlTop"))
            controllerHeight = CSng(dr("CtlHeight"))
            controllerWidth = CSng(dr("CtlWidth"))
        End If

        ' The reader must be closed before the next command runs, because an OleDb connection
        ' allows only one open reader at a time.
        dr.Close()

        txtsearch.Left = controllerLeft
        txtsearch.Top = controllerTop
        ' The search box starts empty and OK starts disabled, so the learner must enter something
        ' before confirming.
        txtsearch.Text = ""

        If strlabsubtype = "ntfs" Then
            devname = "diskmanage2"
        ElseIf strlabsubtype = "ugraphic" Then
            devname = "ugraphic2"
        End If

        Dim cmd2 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname=?", con)
        cmd2.Parameters.AddWithValue("@devname", devname)
        dr = cmd2.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            controllerLeft = CSng(dr("CtlLeft"))
            controllerTop = CSng(dr("CtlTop"))
            controllerHeight = CSng(dr("CtlHeight"))
            controllerWidth = CSng(dr("CtlWidth"))
        End If

        dr.Close()

        butok.Left = controllerLeft
        butok.Top = controllerTop
        butok.Enabled = False
    End Sub

    ''' <summary>
    ''' Lays out the Teams sign-in screen. The username box and its width come from "mtcreateteam1"
    ''' and the OK button from "mtcreateteam2", and both get placeholder text before any stored
    ''' answer is loaded. The same rows serve both the create and the join sub-types.
    ''' </summary>
    Private Sub fetch_coordinates_for_mtcreatejointeam(ByVal strlabsubtype As String)
        Dim dr As OleDbDataReader
        Dim controllerLeft As Single
        Dim controllerTop As Single
        Dim controllerHeight As Single
        Dim controllerWidth As Single

        Dim devname As String = ""

        devname = "mtcreateteam1"
        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname=?", con)
        cmd1.Parameters.AddWithValue("@devname", devname)
        dr = cmd1.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            controllerLeft = CSng(dr("CtlLeft"))
            controllerTop = CSng(dr("CtlTop"))
            controllerHeight = CSng(dr("CtlHeight"))
            controllerWidth = CSng(dr("CtlWidth"))
        End If

        dr.Close()

        txtusername.Left = controllerLeft
        txtusername.Top = controllerTop
        ' Assigning the grey placeholder raises TextChanged, which for the Teams sub-types enables
        ' OK because the box is no longer empty. The later Enabled = False overrides that.
        txtusername.Text = "Sign-in address"
        txtusername.Width = controllerWidth
        txtusername.ForeColor = Color.FromKnownColor(KnownColor.ControlDark)

        devname = "mtcreateteam2"
        Dim cmd2 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname=?", con)
        cmd2.Parameters.AddWithValue("@devname", devname)
        dr = cmd2.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            controllerLeft = CSng(dr("CtlLeft"))
            controllerTop = CSng(dr("CtlTop"))
            controllerHeight = CSng(dr("CtlHeight"))
            controllerWidth = CSng(dr("CtlWidth"))
        End If

        dr.Close()
        butok.Left = controllerLeft
        butok.Top = controllerTop
        butok.Enabled = False
        butok.Text = "Sign-in"

        ' If the stored answer has three '#'-separated parts, it replaces the placeholders. The
        ' new username text raises TextChanged again, so OK ends up enabled whenever that username
        ' is not empty.
        fetch_ans_selected_formt()

    End Sub

    ''' <summary>
    ''' Advances the lab step index by one, then runs the three refresh calls in this order. The
    ''' paste handler repeats exactly this sequence.
    ''' </summary>
    Private Sub mnuupdatedriver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuupdatedriver.Click
        intsublabind = intsublabind + 1

        fetch_formsize()

        fetchimage()

        procto_loadimage()
    End Sub

    ''' <summary>
    ''' Only sets the copy flag. Unlike paste, it does not advance the step or reload the screen
    ''' image.
    ''' </summary>
    Private Sub mnuonedrivecopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuonedrivecopy.Click
        blncopy = True
    End Sub


    ''' <summary>
    ''' Shows the username box at the "onedrive2" panel, sized to the full stored rectangle, with a
    ''' grey placeholder that the KeyDown handler clears on the first key.
    ''' </summary>
    Private Sub fetch_coordinates_for_usernametxt()
        Dim dr As OleDbDataReader
        Dim controllerLeft As Single
        Dim controllerTop As Single
        Dim controllerHeight As Single
        Dim controllerWidth As Single

        ' The device name is fixed in the SQL text here, so no parameter is needed.
        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='onedrive2'", con)
        dr = cmd1.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            controllerLeft = CSng(dr("CtlLeft"))
            controllerTop = CSng(dr("CtlTop"))
            controllerHeight = CSng(dr("CtlHeight"))
            controllerWidth = CSng(dr("CtlWidth"))
        End If

        dr.Close()

        txtusername.Visible = True
        txtusername.Left = controllerLeft
        txtusername.Top = controllerTop
        txtusername.Width = controllerWidth
        txtusername.Height = controllerHeight

        txtusername.Text = "Enter your email address"
        txtusername.ForeColor = Color.FromKnownColor(KnownColor.ControlDark)

        ' The loader may replace the placeholder with the stored username, and it also fills the
        ' password box even though this method positions only the username box.
        fetch_ans_selected_onedriveaccount()

    End Sub

    ''' <summary>
    ''' Works like the username layout but for the password box at the "onedrive5" panel.
    ''' </summary>
    Private Sub fetch_coordinates_for_passwordtxt()
        Dim dr As OleDbDataReader
        Dim controllerLeft As Single
        Dim controllerTop As Single
        Dim controllerHeight As Single
        Dim controllerWidth As Single

        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='onedrive5'", con)
        dr = cmd1.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            controllerLeft = CSng(dr("CtlLeft"))
            controllerTop = CSng(dr("CtlTop"))
            controllerHeight = CSng(dr("CtlHeight"))
            controllerWidth = CSng(dr("CtlWidth"))
        End If

        dr.Close()

        txtpassword.Visible = True
        txtpassword.Left = controllerLeft
        txtpassword.Top = controllerTop
        txtpassword.Width = controllerWidth
        txtpassword.Height = controllerHeight

        txtpassword.Text = "Password"
        ' vbNullChar turns masking off so the word "Password" reads as plain text. Masking comes
        ' back through the answer loader or the first key press.
        txtpassword.PasswordChar = vbNullChar
        txtpassword.ForeColor = Color.FromKnownColor(KnownColor.ControlDark)

        fetch_ans_selected_onedriveaccount()

    End Sub

    ''' <summary>
    ''' Shows the new-volume name box at the "diskmanage10" panel with its whole default text
    ''' selected, so typing replaces it. It then lets the stored answer override the name.
    ''' </summary>
    Private Sub fetch_coordinatesfor_newvolumecontrol()
        Dim dr As OleDbDataReader
        Dim controllerLeft As Single
        Dim controllerTop As Single
        Dim controllerHeight As Single
        Dim controllerWidth As Single

        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='diskmanage10'", con)
        dr = cmd1.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            controllerLeft = CSng(dr("CtlLeft"))
            controllerTop = CSng(dr("CtlTop"))
            controllerHeight = CSng(dr("CtlHeight"))
            controllerWidth = CSng(dr("CtlWidth"))
        End If

        dr.Close()

        txtnewvlume.Visible = True
        txtnewvlume.Left = controllerLeft
        txtnewvlume.Top = controllerTop
        txtnewvlume.Width = controllerWidth
        txtnewvlume.Height = controllerHeight

        txtnewvlume.Text = "New Volume"
        txtnewvlume.SelectionStart = 0
        txtnewvlume.SelectionLength = txtnewvlume.Text.Length

        fetch_ans_selected_newvolume()
    End Sub

    ''' <summary>
    ''' Reads the fifth column (ordinal 4) of the question's first row. An empty or "NA" value
    ''' restores the default name: a stored "Data" shows "Data", while "NA" shows "New Volume".
    ''' </summary>
    Private Sub fetch_ans_selected_newvolume()
        Dim labans As String = ""

        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from tbl_sim1quesans where qid=? and subqtype='w10'", con)
        cmd1.Parameters.AddWithValue("@qid", CInt(gintqid))
        Dim dr As OleDbDataReader = cmd1.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            labans = dr(4)
        End If

        dr.Close()

        If labans <> "" And labans <> "NA" Then
            txtnewvlume.Text = labans
        Else
            txtnewvlume.Text = "New Volume"
        End If

    End Sub

    Private Sub mnuonedrivepaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuonedrivepaste.Click
        intsublabind = intsublabind + 1

        fetch_formsize()

        fetchimage()

        procto_loadimage()
    End Sub

    ''' <summary>
    ''' Splits the stored answer on '#' and fills username and password only when there are exactly
    ''' three parts. For example, "user#secret#team" gives UBound 2 and fills both boxes. "a#b"
    ''' (UBound 1), four parts, or text with no '#' (UBound 0) leave the boxes as they were.
    ''' </summary>
    Private Sub fetch_ans_selected_onedriveaccount()
        Dim labans As String = ""
        Dim str() As String

        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from tbl_sim1quesans where qid=? and subqtype='w10'", con)
        cmd1.Parameters.AddWithValue("@qid", CInt(gintqid))
        Dim dr As OleDbDataReader = cmd1.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            labans = dr(4)
        End If

        dr.Close()

        str = Split(labans, "#")

        If UBound(str) > 0 Then
            If UBound(str) = 2 Then
                txtusername.Text = str(0)
                txtpassword.Text = str(1)

                ' Switching to WindowText and masking the password mark the restored values as
                ' real input rather than grey placeholders.
                txtusername.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
                txtpassword.ForeColor = Color.FromKnownColor(KnownColor.WindowText)

                txtpassword.PasswordChar = "*"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same three-part rule as the OneDrive loader, but also sends the third part to
    ''' the search box. For example, "user#secret#Sales" fills username "user", password "secret"
    ''' and search "Sales".
    ''' </summary>
    Private Sub fetch_ans_selected_formt()
        Dim labans As String = ""
        Dim str() As String

        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from tbl_sim1quesans where qid=? and subqtype='w10'", con)
        cmd1.Parameters.AddWithValue("@qid", CInt(gintqid))
        Dim dr As OleDbDataReader = cmd1.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            labans = dr(4)
        End If

        dr.Close()

        str = Split(labans, "#")

        If UBound(str) > 0 Then
            If UBound(str) = 2 Then
                txtusername.Text = str(0)
                txtpassword.Text = str(1)

                txtusername.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
                txtpassword.ForeColor = Color.FromKnownColor(KnownColor.WindowText)

                txtpassword.PasswordChar = "*"

                txtsearch.Text = str(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears either placeholder on the first KeyDown, whatever the sub-type. KeyDown fires before
    ''' the character is inserted, so the typed key lands in the emptied box. Non-character keys
    ''' such as Shift clear it too.
    ''' </summary>
    Private Sub txtusername_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtusername.KeyDown
        If txtusername.Text = "Enter your email address" Then
            txtusername.Text = ""
            txtusername.ForeColor = Color.FromKnownColor(KnownColor.WindowText)

        ElseIf txtusername.Text = "Sign-in address" Then
            txtusername.Text = ""
            txtusername.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
        End If
    End Sub

    ''' <summary>
    ''' Clears the "Password" placeholder only for the OneDrive and Teams sub-types, so other labs
    ''' keep whatever text the box holds.
    ''' </summary>
    Private Sub txtpassword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpassword.KeyDown
        Dim labsubtype As String = fetch_labsubtype_text()

        If labsubtype = "onedrive" Or labsubtype = "mtcreateteam" Or labsubtype = "mtjointeam" Then
            If txtpassword.Text = "Password" Then
                txtpassword.Text = ""
                txtpassword.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyPress follows KeyDown, so by now the placeholder is gone and masking starts with the
    ''' first real character.
    ''' </summary>
    Private Sub txtpassword_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpassword.KeyPress
        Dim labsubtype As String = fetch_labsubtype_text()

        If labsubtype = "onedrive" Or labsubtype = "mtcreateteam" Or labsubtype = "mtjointeam" Then
            txtpassword.PasswordChar = "*"
        End If
    End Sub

    ''' <summary>
    ''' Places the Teams password box at "mtcreateteam4" with the unmasked grey placeholder, then
    ''' lets the stored three-part answer replace it.
    ''' </summary>
    Private Sub fetchcoordinatesfor_mtcreateandjoinpassword()
        Dim dr As OleDbDataReader
        Dim controllerLeft As Single
        Dim controllerTop As Single
        Dim controllerHeight As Single
        Dim controllerWidth As Single

        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='mtcreateteam4'", con)
        dr = cmd1.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            controllerLeft = CSng(dr("CtlLeft"))
            controllerTop = CSng(dr("CtlTop"))
            controllerHeight = CSng(dr("CtlHeight"))
            controllerWidth = CSng(dr("CtlWidth"))
        End If

        dr.Close()

        txtpassword.Visible = True
        txtpassword.Left = controllerLeft
        txtpassword.Top = controllerTop
        txtpassword.Width = controllerWidth
        txtpassword.Height = controllerHeight

        txtpassword.Text = "Password"
        txtpassword.PasswordChar = vbNullChar
        txtpassword.ForeColor = Color.FromKnownColor(KnownColor.ControlDark)

        fetch_ans_selected_formt()
    End Sub

    ''' <summary>
    ''' Shows the search box at "mtcreateteam15", sized to its panel and empty. The Teams loader may
    ''' then put the third answer part into it.
    ''' </summary>
    Private Sub fetch_coordinatesfor_mtcreateteam()
        Dim dr As OleDbDataReader
        Dim controllerLeft As Single
        Dim controllerTop As Single
        Dim controllerHeight As Single
        Dim controllerWidth As Single

        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='mtcreateteam15'", con)
        dr = cmd1.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            controllerLeft = CSng(dr("CtlLeft"))
            controllerTop = CSng(dr("CtlTop"))
            controllerHeight = CSng(dr("CtlHeight"))
            controllerWidth = CSng(dr("CtlWidth"))
        End If

        dr.Close()

        txtsearch.Visible = True
        txtsearch.Left = controllerLeft
        txtsearch.Top = controllerTop
        txtsearch.Width = controllerWidth
        txtsearch.Height = controllerHeight

        txtsearch.Text = ""

        fetch_ans_selected_formt()

    End Sub

    ''' <summary>
    ''' Shows two team labels from rows "mtcreateteam19" and "mtcreateteam20". The first gets an
    ''' uppercase two-letter badge from strteamname and the second the full name. The command
    ''' variable is reused for the second query once the first reader is closed.
    ''' </summary>
    Private Sub fetch_coordinatesfor_mtcreateteam1()
        Dim dr As OleDbDataReader
        Dim controllerLeft As Single
        Dim controllerTop As Single
        Dim controllerHeight As Single
        Dim controllerWidth As Single

        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='mtcreateteam19'", con)
        dr = cmd1.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            controllerLeft = CSng(dr("CtlLeft"))
            controllerTop = CSng(dr("CtlTop"))
            controllerHeight = CSng(dr("CtlHeight"))
            controllerWidth = CSng(dr("CtlWidth"))
        End If

        dr.Close()

        lblteam1.Visible = True
        lblteam1.Left = controllerLeft
        lblteam1.Top = controllerTop
        lblteam1.Text = ""

        If strteamname <> "" Then
            ' Mid from position 1 for two characters copes with short names: "sales" gives "SA"
            ' and "x" gives "X". An empty name leaves both labels blank.
            lblteam1.Text = Mid(strteamname, 1, 2)
            lblteam1.Text = UCase(lblteam1.Text)
        End If

        cmd1 = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='mtcreateteam20'", con)
        dr = cmd1.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            controllerLeft = CSng(dr("CtlLeft"))
            controllerTop = CSng(dr("CtlTop"))
            controllerHeight = CSng(dr("CtlHeight"))
            controllerWidth = CSng(dr("CtlWidth"))
        End If

        dr.Close()

        lblteam2.Visible = True
        lblteam2.Left = controllerLeft
        lblteam2.Top = controllerTop
        lblteam2.Text = ""

        If strteamname <> "" Then
            lblteam2.Text = strteamname
        End If

    End Sub

    ''' <summary>
    ''' Places the status label at the "locserv7" panel on a white background with no text, and lets
    ''' the answer loader write its wording.
    ''' </summary>
    Private Sub fetch_coordinatesfor_locationservice()
        Dim dr As OleDbDataReader
        Dim controllerLeft As Single
        Dim controllerTop As Single
        Dim controllerHeight As Single
        Dim controllerWidth As Single

        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='locserv7'", con)
        dr = cmd1.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            controllerLeft = CSng(dr("CtlLeft"))
            controllerTop = CSng(dr("CtlTop"))
            controllerHeight = CSng(dr("CtlHeight"))
            controllerWidth = CSng(dr("CtlWidth"))
        End If

        dr.Close()

        lbllocationservice.Visible = True
        lbllocationservice.BackColor = Color.White
        lbllocationservice.Left = controllerLeft
        lbllocationservice.Top = controllerTop
        lbllocationservice.Text = ""

        fetch_ansfor_locationservice()

    End Sub

    ''' <summary>
    ''' Uses the same status label as the location screen but positions it at "camacc4". The loader
    ''' picks the camera wording from the stored sub-type column, not from this method.
    ''' </summary>
    Private Sub fetch_coordinatesfor_cameraservice()
        Dim dr As OleDbDataReader
        Dim controllerLeft As Single
        Dim controllerTop As Single
        Dim controllerHeight As Single
        Dim controllerWidth As Single

        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from netdgm_devcoord where CtlType='Panel' and devname='camacc4'", con)
        dr = cmd1.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            controllerLeft = CSng(dr("CtlLeft"))
            controllerTop = CSng(dr("CtlTop"))
            controllerHeight = CSng(dr("CtlHeight"))
            controllerWidth = CSng(dr("CtlWidth"))
        End If

        dr.Close()

        lbllocationservice.Visible = True
        lbllocationservice.BackColor = Color.White
        lbllocationservice.Left = controllerLeft
        lbllocationservice.Top = controllerTop
        lbllocationservice.Text = ""

        fetch_ansfor_locationservice()

    End Sub

    ''' <summary>
    ''' Reads the answer (ordinal 4) and the sub-type (ordinal 6) of the question's first row. From
    ''' these it sets the status label, the toggle caption and the switch picture to match.
    ''' </summary>
    Private Sub fetch_ansfor_locationservice()
        Dim dr As OleDbDataReader
        Dim labans As String = ""
        Dim locexsubtype As String = ""

        Dim cmd1 As OleDbCommand = New OleDbCommand("select * from tbl_sim1quesans where qid=? and subqtype='w10'", con)
        cmd1.Parameters.AddWithValue("@qid", CInt(gintqid))
        dr = cmd1.ExecuteReader

        If dr.HasRows Then
            dr.Read()
            labans = dr(4)
            locexsubtype = dr(6)
        End If

        dr.Close()

        ' "ON" or "OFF" sets all three. "NA" writes only the off wording to the status label and
        ' leaves the picture and captions untouched. Any other value changes nothing.
        If labans <> "NA" Then
            If labans = "ON" Then
                If locexsubtype = "locservice" Then
                    lbllocationservice.Text = "Location for this device is on"
                    lbllocserv1.Text = "Location access for this device"
                ElseIf locexsubtype = "cameraaccess" Then
                    lbllocationservice.Text = "Camera access for this device is on"
                    lbllocserv1.Text = "Camera access for this device"
                End If
                ' The Tag holds the exact path string that the click handler compares against.
                ' Both places must build it the same way: DirectoryPath, a backslash, then the
                ' file name.
                piclocserv.Tag = My.Application.Info.DirectoryPath & "\img1_locserv.jpg"
                piclocserv.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "img1_locserv.jpg"))
                lbllocserv2.Text = "ON"
            ElseIf labans = "OFF" Then
                If locexsubtype = "locservice" Then
                    lbllocationservice.Text = "Location for this device is off"
                    lbllocserv1.Text = "Location access for this device"
                ElseIf locexsubtype = "cameraaccess" Then
                    lbllocationservice.Text = "Camera access for this device is off"
                    lbllocserv1.Text = "Camera access for this device"
                End If
                piclocserv.Tag = My.Application.Info.DirectoryPath & "\img2_locserv.jpg"
                piclocserv.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "img2_locserv.jpg"))
                lbllocserv2.Text = "OFF"
            End If
        Else
            If locexsubtype = "locservice" Then
                lbllocationservice.Text = "Location for this device is off"
            ElseIf locexsubtype = "cameraaccess" Then
                lbllocationservice.Text = "Camera access for this device is off"
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs on every text change, including assignments from the layout and answer methods, so
    ''' setting any text can change whether OK is enabled.
    ''' </summary>
    Private Sub txtusername_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtusername.TextChanged
        Dim labsubtype As String = fetch_labsubtype_text()

        If labsubtype = "mtcreateteam" Or labsubtype = "mtjointeam" Then
            ' For these subtypes the button is enabled whenever the username box is non-empty, and
            ' that includes while the placeholder is showing; an emptied box disables it.
            If txtusername.Text <> "" Then
                butok.Enabled = True
            Else
                butok.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Flips the switch by comparing the Tag with the two known paths. A Tag holding neither path
    ''' makes a click do nothing. The new state is saved through update_anstable only while
    ''' gblnrevbutclk and gblnResOpen are both False; otherwise the screen changes but the stored
    ''' answer does not.
    ''' </summary>
    Private Sub piclocserv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles piclocserv.Click
        Dim labsubtype As String = fetch_labsubtype_text()

        If piclocserv.Tag = (My.Application.Info.DirectoryPath & "\img1_locserv.jpg") Then
            piclocserv.Tag = My.Application.Info.DirectoryPath & "\img2_locserv.jpg"
            piclocserv.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "img2_locserv.jpg"))
            lbllocserv2.Text = "OFF"
            If gblnrevbutclk = False And gblnResOpen = False Then
                update_anstable("OFF")
            End If

            ' Here the wording follows the current lab sub-type from fetch_labsubtype_text,
            ' whereas the loader uses the stored sub-type column.
            If labsubtype = "locservice" Then
                lbllocserv1.Text = "Location access for this device"
                lbllocationservice.Text = "Location for this device is off"
            ElseIf labsubtype = "cameraaccess" Then
                lbllocserv1.Text = "Camera access for this device"
                lbllocationservice.Text = "Camera access for this device is off"
            End If

            ' The status panel is hidden after either flip.
            panellocationservice.Visible = False
        ElseIf piclocserv.Tag = (My.Application.Info.DirectoryPath & "\img2_locserv.jpg") Then
            piclocserv.Tag = My.Application.Info.DirectoryPath & "\img1_locserv.jpg"
            piclocserv.Load(IO.Path.Combine(My.Application.Info.DirectoryPath, "img1_locserv.jpg"))
            lbllocserv2.Text = "ON"
            If gblnrevbutclk = False And gblnResOpen = False Then
                update_anstable("ON")
            End If

            If labsubtype = "locservice" Then
                lbllocserv1.Text = "Location access for this device"
                lbllocationservice.Text = "Location for this device is on"
            ElseIf labsubtype = "cameraaccess" Then
                lbllocserv1.Text = "Camera access for this device"
                lbllocationservice.Text = "Camera access for this device is on"
            End If

            panellocationservice.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the counter back from the label on every click. Past 999 the label wraps to "0" while
    ''' intthreshold stays 1000, so the next click reads "0" and shows 1. CInt raises an error if
    ''' the label text is not numeric.
    ''' </summary>
    Private Sub butup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butup.Click
        intthreshold = CInt(lblthreshold.Text)
        intthreshold = intthreshold + 1
        lblthreshold.Text = CStr(intthreshold)

        If intthreshold > 999 Then
            lblthreshold.Text = CStr(0)
        End If
    End Sub

    ''' <summary>
    ''' The decrement clamps at zero: from "0" the value goes to -1, is raised back to 0, and "0" is
    ''' shown again. The result is kept in intprevthreshold, not intthreshold.
    ''' </summary>
    Private Sub butdown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butdown.Click
        intprevthreshold = CInt(lblthreshold.Text)
        intprevthreshold = intprevthreshold - 1
        If intprevthreshold < 0 Then
            intprevthreshold = 0
        End If
        lblthreshold.Text = CStr(intprevthreshold)
    End Sub

    ''' <summary>
    ''' Enables the wait labels, the lock panel and Apply only while the box is checked. An
    ''' Indeterminate state matches neither branch and leaves them as they were.
    ''' </summary>
    Private Sub chkscrsaver_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkscrsaver.CheckedChanged
        If chkscrsaver.CheckState = CheckState.Checked Then
            lblminutes.Enabled = True
            lblwait.Enabled = True

            panelscreenlock.Enabled = True
            butapply.Enabled = True
        ElseIf chkscrsaver.CheckState = CheckState.Unchecked Then
            lblminutes.Enabled = False
            lblwait.Enabled = False

            panelscreenlock.Enabled = False
            butapply.Enabled = False
        End If
    End Sub


End Class
